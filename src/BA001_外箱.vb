' Lets the user browse box styles in ListBox1 with a preview image, pick one of five styles with
' Button60 to Button64, and launch it with Button1. The style buttons only store a resource string
' in DrawStar1.SoftTitle. Button1 then runs 執行 and 盒型item, which match that string to decide
' whether to open BA023_Frm_外箱 or show a message. The constructor applies the saved UI language
' before the controls are built. Load reads the knife-line and auxiliary-line colours and widths
' from saved settings and fills in defaults. Closing saves My.Settings and asks for confirmation,
' while Button2 returns to A000_IconMain.
Option Strict Off
Imports System.Globalization
Imports System.Threading
Public Class BA001_外箱

    Inherits System.Windows.Forms.Form
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    ''' <summary>
    ''' The culture must be set before InitializeComponent, because localized control text and
    ''' resources are resolved from the thread's CurrentUICulture when the controls are built.
    ''' </summary>
    Sub New()

        MyBase.New()
        '語系設定
        DrawStar1.LanguageID = ""
        DrawStar1.LanguageID = My.Settings.Language '開啟目前設定中的語系
        '如改為空白字串時，表示為偵測windows語系為主 如須指定設定值是字串時則要加入該字串
        If DrawStar1.LanguageID <> "" Then
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(DrawStar1.LanguageID)
        End If
        InitializeComponent()
        Select Case DrawStar1.LanguageID '全域性設定
            Case "zh-TW"
            Case "zh-CN"
            Case "en-US"
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' This gives the same result as calling the public 執行 from outside the form. What happens
    ''' depends on the style last stored in DrawStar1.SoftTitle by Button60 to Button64, not on the
    ''' ListBox1 selection.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        執行()

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        ' Each case compares the selected item's text with a resource string, and those strings
        ' are looked up in the current UI culture. The list items therefore have to be in the same
        ' language as the resources for a picture to appear. If no case matches, PictureBox1 keeps
        ' the previous image. Select Case takes the first matching case, so if two resource
        ' strings held the same text, only the earlier image would ever show.
        Select Case ListBox1.Text

            Case My.Resources.Resources.袖套
                PictureBox1.Image = My.Resources.Resources.袖套立體白底
            Case My.Resources.Resources.雙蓋盒1
                PictureBox1.Image = My.Resources.Resources.pic_雙蓋盒立體圖不同邊
            Case My.Resources.Resources.雙蓋盒2
                PictureBox1.Image = My.Resources.Resources.pic_雙蓋盒立體圖同邊
            Case My.Resources.Resources.上蓋插底盒
                PictureBox1.Image = My.Resources.Resources.上蓋插底盒立體圖
            Case My.Resources.Resources.上蓋勾插底盒
                PictureBox1.Image = My.Resources.Resources.PIC_上蓋勾插底盒
            Case My.Resources.Resources.上蓋糊底盒
                PictureBox1.Image = My.Resources.Resources.上蓋糊底盒立體圖
            Case My.Resources.Resources.斜蓋盒插底型
                PictureBox1.Image = My.Resources.Resources.斜蓋盒插底立體圖
            Case My.Resources.Resources.斜蓋盒勾插底型
                PictureBox1.Image = My.Resources.Resources.pci_斜蓋盒勾插底立體圖
            Case My.Resources.Resources.斜蓋盒糊底型
                PictureBox1.Image = My.Resources.Resources.斜蓋盒糊底立體圖
            Case My.Resources.Resources.上掀式展示盒標準型
                PictureBox1.Image = My.Resources.Resources.上掀式展示盒標準型立體圖
            Case My.Resources.Resources.上掀式展示盒內插型
                PictureBox1.Image = My.Resources.Resources.上掀式展示盒內插型立體圖
            Case My.Resources.Resources.上掀式展示盒平面型
                PictureBox1.Image = My.Resources.Resources.上掀式展示盒平面型立體圖
            Case My.Resources.Resources.上掀盒母子扣平面型
                PictureBox1.Image = My.Resources.Resources.上掀盒母子扣平面型立體圖
            Case My.Resources.Resources.上掀盒母子扣標準型
                PictureBox1.Image = My.Resources.Resources.上掀盒母子扣標準型立體圖
            Case My.Resources.Resources.上掀式襯底盒標準型
                PictureBox1.Image = My.Resources.Resources.上掀式襯底盒標準型立體圖
            Case My.Resources.Resources.上掀式襯底盒內插型
                PictureBox1.Image = My.Resources.Resources.上掀式襯底盒內插型立體圖
            Case My.Resources.Resources.上掀式襯底盒平面型
                PictureBox1.Image = My.Resources.Resources.上掀式襯底盒平面型立體圖
            Case My.Resources.Resources.手提盒塑膠提把插底型
                PictureBox1.Image = My.Resources.Resources.PIC_塑膠提把手提盒插底立體圖
            Case My.Resources.Resources.手提盒塑膠提把勾插底型
                PictureBox1.Image = My.Resources.Resources.PIC_塑膠提把手提盒勾插底立體圖
            Case My.Resources.Resources.手提盒塑膠提把糊底型
                PictureBox1.Image = My.Resources.Resources.PIC_塑膠提把手提盒糊底立體圖
            Case My.Resources.Resources.手提盒一體成型插底型
                PictureBox1.Image = My.Resources.Resources.一體成型手提盒插底立體圖
            Case My.Resources.Resources.手提盒一體成型勾插底型
                PictureBox1.Image = My.Resources.Resources.PIC_一體成型手提盒勾插底立體圖
            Case My.Resources.Resources.手提盒一體成型糊底型
                PictureBox1.Image = My.Resources.Resources.一體成型手提盒糊底立體圖
            Case My.Resources.Resources.手提盒一體成型II插底型
                PictureBox1.Image = My.Resources.Resources.手提盒II一體成型插底
            Case My.Resources.Resources.手提盒一體成型II勾插底型
                PictureBox1.Image = My.Resources.Resources.PIC_手提盒II一體成型勾插底立體圖
            Case My.Resources.Resources.手提盒一體成型II糊底型
                PictureBox1.Image = My.Resources.Resources.手提盒II一體成型糊底
            Case My.Resources.Resources.吊掛盒插底型
                PictureBox1.Image = My.Resources.Resources.吊掛盒插底立體圖
            Case My.Resources.Resources.吊掛盒勾插底型
                PictureBox1.Image = My.Resources.Resources.pic_吊掛盒勾插底型立體圖
            Case My.Resources.Resources.吊掛盒糊底型
                PictureBox1.Image = My.Resources.Resources.吊掛盒糊底立體圖
            Case My.Resources.Resources.吊掛盒雙蓋型
                PictureBox1.Image = My.Resources.Resources.吊掛盒雙蓋立體圖
            Case My.Resources.Resources.吊掛斜邊盒插底型
                PictureBox1.Image = My.Resources.Resources.吊掛斜邊盒插底立體圖
            Case My.Resources.Resources.吊掛斜邊盒勾插底型
                PictureBox1.Image = My.Resources.Resources.pic_吊掛斜邊盒勾插底立體圖
            Case My.Resources.Resources.吊掛斜邊盒糊底型
                PictureBox1.Image = My.Resources.Resources.吊掛斜邊盒糊底立體圖
            Case My.Resources.Resources.吊掛斜邊盒蓋底型
                PictureBox1.Image = My.Resources.Resources.吊掛斜邊盒蓋底立體圖
            Case My.Resources.Resources.上掀式黏貼盒
                PictureBox1.Image = My.Resources.Resources.上掀式黏貼盒立體圖
            Case My.Resources.Resources.天地蓋盒標準型
                PictureBox1.Image = My.Resources.Resources.天地蓋盒標準型立體圖
            Case My.Resources.Resources.天地蓋盒摺邊型
                PictureBox1.Image = My.Resources.Resources.天地蓋盒摺邊型立體圖
            Case My.Resources.Resources.開窗蓋盒
                PictureBox1.Image = My.Resources.Resources.開窗蓋盒立體圖
            Case My.Resources.Resources.開窗蓋盒上蓋對摺
                PictureBox1.Image = My.Resources.Resources.PIC_開窗蓋盒上蓋對摺立體圖
            Case My.Resources.Resources.立體摺邊盒
                PictureBox1.Image = My.Resources.Resources.立體摺邊蓋盒
            Case My.Resources.Resources.裝瓶盒
                PictureBox1.Image = My.Resources.Resources.裝瓶盒立體圖
            Case My.Resources.Resources.三角盒
                PictureBox1.Image = My.Resources.Resources.三角盒立體圖
            Case My.Resources.Resources.心形鎖盒插底型
                PictureBox1.Image = My.Resources.Resources.心鎖盒插底型立體圖
            Case My.Resources.Resources.心形鎖盒勾插底型
                PictureBox1.Image = My.Resources.Resources.pic_心鎖盒勾插立體圖
            Case My.Resources.Resources.心形鎖盒蓋底型
                PictureBox1.Image = My.Resources.Resources.心鎖盒蓋底型立體圖
            Case My.Resources.Resources.心形鎖盒糊底型
                PictureBox1.Image = My.Resources.Resources.心鎖盒糊底型立體圖
            Case My.Resources.Resources.六面盒
                PictureBox1.Image = My.Resources.Resources.六面盒立體圖
            Case My.Resources.Resources.方形中摺盒
                PictureBox1.Image = My.Resources.Resources.方形中摺盒立體圖1

            Case My.Resources.Resources.外箱A1型
                PictureBox1.Image = My.Resources.Resources.PIC_外箱A1型立體圖
            Case My.Resources.Resources.外箱A5型
                PictureBox1.Image = My.Resources.Resources.PIC_外箱A5型立體圖
            Case My.Resources.Resources.外箱上A1下A5型
                PictureBox1.Image = My.Resources.Resources.PIC_外箱上A1下A5立體圖
            Case My.Resources.Resources.外箱A1型斜邊
                PictureBox1.Image = My.Resources.Resources.PIC_外箱A1型斜邊立體圖
            Case My.Resources.Resources.外箱A1型斜邊手指孔
                PictureBox1.Image = My.Resources.Resources.PIC_外箱A1型斜邊手指孔立體圖
            Case My.Resources.Resources.展示盒插底型
                PictureBox1.Image = My.Resources.Resources.PIC_展示盒_插底立體圖
            Case My.Resources.Resources.展示盒勾插底型
                PictureBox1.Image = My.Resources.Resources.PIC_展示盒_勾插底立體圖
            Case My.Resources.Resources.展示盒糊底型
                PictureBox1.Image = My.Resources.Resources.PIC_展示盒_糊底立體圖
            Case My.Resources.Resources.開放盒型1
                PictureBox1.Image = My.Resources.Resources.PIC_開放盒型立體圖cdr
            Case My.Resources.Resources.畚箕盒I
                PictureBox1.Image = My.Resources.Resources.pic_笨斗盒立體圖
            Case My.Resources.Resources.畚箕盒II
                PictureBox1.Image = My.Resources.Resources.pic_笨斗盒立體圖2
            Case My.Resources.Resources.吊掛盒橫式開口
                PictureBox1.Image = My.Resources.Resources.pic_橫式吊掛盒立體圖
            Case My.Resources.Resources.三角盒金字塔型
                PictureBox1.Image = My.Resources.Resources.pic_三角盒金字塔型立體圖
            Case My.Resources.Resources.屋頂盒
                PictureBox1.Image = My.Resources.Resources.PIC_屋頂盒立體圖
            Case My.Resources.Resources.三角盒開放式
                PictureBox1.Image = My.Resources.Resources.PIC_三角盒開放式立體
            Case My.Resources.Resources.多邊酒盒
                PictureBox1.Image = My.Resources.Resources.pic_多邊酒盒立體圖
            Case My.Resources.Resources.立方盒
                PictureBox1.Image = My.Resources.Resources.pic_立方盒立體圖
            Case My.Resources.Resources.錐形盒
                PictureBox1.Image = My.Resources.Resources.PIC_錐形盒立體圖
            Case My.Resources.Resources.吊掛中吊盒勾插底型
                PictureBox1.Image = My.Resources.Resources.吊掛中吊盒立體圖勾插底
            Case My.Resources.Resources.吊掛中吊盒插底型
                PictureBox1.Image = My.Resources.Resources.吊掛中吊盒立體圖插底
            Case My.Resources.Resources.吊掛中吊盒糊底型
                PictureBox1.Image = My.Resources.Resources.吊掛中吊盒立體圖糊底
        End Select

        ' This check runs on every selection change, including the one triggered in Load. When
        ' SoftFunction is 0, Button1 stays hidden; any other value enables it. The Nothing test
        ' avoids touching a button that has not been created.
        If DrawStar1.SoftFunction = 0 Then
            If Button1 Is Nothing Then

            Else
                Button1.Visible = False '試用者不提供跳刀功能
            End If

        Else
            Button1.Enabled = True
        End If
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The default instance of A000_IconMain is restored from minimized and shown before this
        ' form is disposed. Without this, no window would remain visible.
        With A000_IconMain
            .WindowState = FormWindowState.Normal
            .Show()
        End With
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Each setting is read as text from the DrawStarSet section with 0 as the fallback, then
    ''' converted with Val. A missing or non-numeric value therefore becomes 0, and the checks below
    ''' turn 0 into usable defaults.
    ''' </summary>
    Private Sub StarUp_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '--------------------刀模顏色----------------------

        DrawStar1.KnifeC = Val(GetSavedSetting("Knife_C", "DrawStarSet", 0))
        DrawStar1.KnifeM = Val(GetSavedSetting("Knife_M", "DrawStarSet", 0))
        DrawStar1.KnifeY = Val(GetSavedSetting("Knife_Y", "DrawStarSet", 0))
        DrawStar1.KnifeK = Val(GetSavedSetting("Knife_K", "DrawStarSet", 0))
        DrawStar1.KnifeWidth = Val(GetSavedSetting("Knife_LineWidth", "DrawStarSet", 0))
        ' A width of 0 would draw an invisible line, so 0.2 is used instead. A stored width of 0.5
        ' is kept unchanged.
        If DrawStar1.KnifeWidth = 0 Then DrawStar1.KnifeWidth = 0.2
        ' All four components at 0 is treated as "no colour saved". For example, C0 M0 Y0 K0
        ' becomes C100 M0 Y100 K0. If any one component is non-zero, the stored colour is kept as
        ' is.
        If DrawStar1.KnifeC = 0 And DrawStar1.KnifeM = 0 And DrawStar1.KnifeY = 0 And DrawStar1.KnifeK = 0 Then '防止撕破10-17
            DrawStar1.KnifeY = 100
            DrawStar1.KnifeC = 100
        End If
        '-------------------------------輔助線色彩-----------------------
        DrawStar1.KlineC = Val(GetSavedSetting("Kline_C", "DrawStarSet", 0))
        DrawStar1.KlineM = Val(GetSavedSetting("Kline_M", "DrawStarSet", 0))
        DrawStar1.KlineY = Val(GetSavedSetting("Kline_Y", "DrawStarSet", 0))
        DrawStar1.KlineK = Val(GetSavedSetting("Kline_K", "DrawStarSet", 0))
        ' The auxiliary-line width is read from the key Line_LineWidth, not a Kline_ key. Writers
        ' of this setting must use that same name.
        DrawStar1.KlineWidth = Val(GetSavedSetting("Line_LineWidth", "DrawStarSet", 0))
        If DrawStar1.KlineWidth = 0 Then DrawStar1.KlineWidth = 0.2

        ' As with the knife colour, an all-zero CMYK value falls back to K100 only, with C, M and
        ' Y left at 0.
        If DrawStar1.KlineC = 0 And DrawStar1.KlineM = 0 And DrawStar1.KlineY = 0 And DrawStar1.KlineK = 0 Then '防止撕破10-17
            DrawStar1.KlineK = 100
        End If
        ' Setting the index raises SelectedIndexChanged, which loads the first preview image and
        ' sets Button1's state at startup. ListBox1 must contain at least one item, or this
        ' assignment throws.
        ListBox1.SelectedIndex = 0
    End Sub

    Private Sub Button1_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Button1.ControlAdded

    End Sub

    Private Sub StarUp_frm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Settings are saved before the prompt, so they persist even when the user answers No and
        ' the close is cancelled.
        My.Settings.Save() '存入設定值
        If MsgBox(My.Resources.Resources.確定要結束嗎, MsgBoxStyle.YesNo) = vbNo Then
            eventArgs.Cancel = True
        Else

        End If
    End Sub

    Private Sub StarUp_frm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' This is the public entry point that Button1 uses. It only forwards to 盒型item.
    ''' </summary>
    Public Sub 執行()
        盒型item()
    End Sub
    Sub 盒型item()
        ' SoftTitle is trimmed before the comparison, so surrounding spaces do not stop a match.
        ' The first style opens BA023_Frm_外箱 and only hides this form, so the form stays alive and
        ' can be shown again. The other four listed styles show a fixed message and stay on this
        ' form. A title matching none of the five, for example one never set by Button60 to
        ' Button64, does nothing.
        Select Case DrawStar1.SoftTitle.Trim
            Case My.Resources.Resources.外箱A1型
                BA023_Frm_外箱.Show()
                Me.Hide()
            Case My.Resources.Resources.外箱A5型, My.Resources.Resources.外箱上A1下A5型, My.Resources.Resources.外箱A1型斜邊, My.Resources.Resources.外箱A1型斜邊手指孔
                MsgBox("抱歉，這是專業版功能")
            Case Else
        End Select


    End Sub

    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub


    ''' <summary>
    ''' Button60 to Button64 each only record the chosen style in SoftTitle. Nothing opens until
    ''' Button1 is clicked.
    ''' </summary>
    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        DrawStar1.SoftTitle = My.Resources.Resources.外箱A1型
    End Sub

    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        DrawStar1.SoftTitle = My.Resources.Resources.外箱A5型
    End Sub

    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        DrawStar1.SoftTitle = My.Resources.Resources.外箱上A1下A5型
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        DrawStar1.SoftTitle = My.Resources.Resources.外箱A1型斜邊
    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        DrawStar1.SoftTitle = My.Resources.Resources.外箱A1型斜邊手指孔
    End Sub
    ''' <summary>
    ''' One handler serves the hover events of all five style buttons. sender is the hovered button,
    ''' so MessageLabel shows that button's own ToolTip1 text. A button with no tooltip shows an
    ''' empty label.
    ''' </summary>
    Private Sub Button61_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.MouseHover, Button61.MouseHover, Button62.MouseHover, Button63.MouseHover, Button64.MouseHover
        MessageLabel.Text = Me.ToolTip1.GetToolTip(sender)
    End Sub
End Class
