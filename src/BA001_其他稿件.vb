' Runs a launcher window that previews a box style picked from a list and opens one of several
' tool windows. The constructor applies the saved UI language before the designer builds the
' controls. Load fills DrawStar1's Knife and Kline colour and width from saved settings, then
' selects the first list item so a preview appears at once. Buttons 60 to 64 only record a tool
' title in DrawStar1.SoftTitle, and Button1 then reads that title to pick which window to show and
' hides this one. Closing asks for confirmation, while Button2 returns to the main window and
' disposes this one.
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Imports System.Resources
Imports System.Threading
Imports System.Globalization
Public Class BA001_其他稿件
    ''' <summary>
    ''' Alias ShellExecuteA binds the ANSI entry point, so the string arguments are marshalled as
    ''' ANSI text.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, _
       ByVal lpOperation As String, _
       ByVal lpFile As String, _
       ByVal lpParameters As String, _
       ByVal lpDirectory As String, _
       ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' The culture must be set before InitializeComponent, because the designer code loads
    ''' localized resources for the current UI culture when it builds the controls. DrawStar1 is
    ''' read here before InitializeComponent, so it exists apart from the controls that call
    ''' creates.
    ''' </summary>
    Public Sub New()
        DrawStar1.LanguageID = ""
        '指定語系
        DrawStar1.LanguageID = My.Settings.Language
        ' An empty LanguageID leaves the thread on its existing UI culture; any non-empty value
        ' must be a valid culture name or the CultureInfo constructor throws.
        If DrawStar1.LanguageID <> "" Then Thread.CurrentThread.CurrentUICulture = New CultureInfo(DrawStar1.LanguageID)
        InitializeComponent()

        '更換介面語言 End
        Select Case DrawStar1.LanguageID
            ' These branches are empty, so the chosen language takes effect only through the UI
            ' culture set above.
            Case "zh-TW"
            Case "zh-CN"
            Case "en-US"
        End Select

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        執行()
    End Sub

    ''' <summary>
    ''' The selected text is compared against localized resource strings, so matching follows the
    ''' current UI language; text that matches no Case leaves the previous picture in place.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Select Case ListBox1.Text

            '圖形_盒型_專業
            Case My.Resources.袖套
                ' Each Case pairs one list entry with its picture resource, so adding a box style
                ' needs both a resource string and an image.
                Me.PictureBox1.Image = My.Resources.袖套立體白底
            Case My.Resources.雙蓋盒1
                Me.PictureBox1.Image = My.Resources.pic_雙蓋盒立體圖不同邊
            Case My.Resources.雙蓋盒2
                Me.PictureBox1.Image = My.Resources.pic_雙蓋盒立體圖同邊
            Case My.Resources.上蓋插底盒
                Me.PictureBox1.Image = My.Resources.上蓋插底盒立體圖
            Case My.Resources.上蓋勾插底盒
                Me.PictureBox1.Image = My.Resources.PIC_上蓋勾插底盒
            Case My.Resources.上蓋糊底盒
                Me.PictureBox1.Image = My.Resources.上蓋糊底盒立體圖
            Case My.Resources.斜蓋盒插底型
                Me.PictureBox1.Image = My.Resources.斜蓋盒插底立體圖
            Case My.Resources.斜蓋盒勾插底型
                Me.PictureBox1.Image = My.Resources.pci_斜蓋盒勾插底立體圖
            Case My.Resources.斜蓋盒糊底型
                Me.PictureBox1.Image = My.Resources.斜蓋盒糊底立體圖
            Case My.Resources.上掀式展示盒標準型
                Me.PictureBox1.Image = My.Resources.上掀式展示盒標準型立體圖
            Case My.Resources.上掀式展示盒內插型
                Me.PictureBox1.Image = My.Resources.上掀式展示盒內插型立體圖
            Case My.Resources.上掀式展示盒平面型
                Me.PictureBox1.Image = My.Resources.上掀式展示盒平面型立體圖
            Case My.Resources.上掀盒母子扣平面型
                Me.PictureBox1.Image = My.Resources.上掀盒母子扣平面型立體圖
            Case My.Resources.上掀盒母子扣標準型
                Me.PictureBox1.Image = My.Resources.上掀盒母子扣標準型立體圖
            Case My.Resources.上掀式襯底盒標準型
                Me.PictureBox1.Image = My.Resources.上掀式襯底盒標準型立體圖
            Case My.Resources.上掀式襯底盒內插型
                Me.PictureBox1.Image = My.Resources.上掀式襯底盒內插型立體圖
            Case My.Resources.上掀式襯底盒平面型
                Me.PictureBox1.Image = My.Resources.上掀式襯底盒平面型立體圖
            Case My.Resources.手提盒塑膠提把插底型
                Me.PictureBox1.Image = My.Resources.PIC_塑膠提把手提盒插底立體圖
            Case My.Resources.手提盒塑膠提把勾插底型
                Me.PictureBox1.Image = My.Resources.PIC_塑膠提把手提盒勾插底立體圖
            Case My.Resources.手提盒塑膠提把糊底型
                Me.PictureBox1.Image = My.Resources.PIC_塑膠提把手提盒糊底立體圖
            Case My.Resources.手提盒一體成型插底型
                Me.PictureBox1.Image = My.Resources.一體成型手提盒插底立體圖
            Case My.Resources.手提盒一體成型勾插底型
                Me.PictureBox1.Image = My.Resources.PIC_一體成型手提盒勾插底立體圖
            Case My.Resources.手提盒一體成型糊底型
                Me.PictureBox1.Image = My.Resources.一體成型手提盒糊底立體圖
            Case My.Resources.手提盒一體成型II插底型
                Me.PictureBox1.Image = My.Resources.手提盒II一體成型插底
            Case My.Resources.手提盒一體成型II勾插底型
                Me.PictureBox1.Image = My.Resources.PIC_手提盒II一體成型勾插底立體圖
            Case My.Resources.手提盒一體成型II糊底型
                Me.PictureBox1.Image = My.Resources.手提盒II一體成型糊底
            Case My.Resources.吊掛盒插底型
                Me.PictureBox1.Image = My.Resources.吊掛盒插底立體圖
            Case My.Resources.吊掛盒勾插底型
                Me.PictureBox1.Image = My.Resources.pic_吊掛盒勾插底型立體圖
            Case My.Resources.吊掛盒糊底型
                Me.PictureBox1.Image = My.Resources.吊掛盒糊底立體圖
            Case My.Resources.吊掛盒雙蓋型
                Me.PictureBox1.Image = My.Resources.吊掛盒雙蓋立體圖
            Case My.Resources.吊掛斜邊盒插底型
                Me.PictureBox1.Image = My.Resources.吊掛斜邊盒插底立體圖
            Case My.Resources.吊掛斜邊盒勾插底型
                Me.PictureBox1.Image = My.Resources.pic_吊掛斜邊盒勾插底立體圖
            Case My.Resources.吊掛斜邊盒糊底型
                Me.PictureBox1.Image = My.Resources.吊掛斜邊盒糊底立體圖
            Case My.Resources.吊掛斜邊盒蓋底型
                Me.PictureBox1.Image = My.Resources.吊掛斜邊盒蓋底立體圖
            Case My.Resources.上掀式黏貼盒
                Me.PictureBox1.Image = My.Resources.上掀式黏貼盒立體圖
            Case My.Resources.天地蓋盒標準型
                Me.PictureBox1.Image = My.Resources.天地蓋盒標準型立體圖
            Case My.Resources.天地蓋盒摺邊型
                Me.PictureBox1.Image = My.Resources.天地蓋盒摺邊型立體圖
            Case My.Resources.開窗蓋盒
                Me.PictureBox1.Image = My.Resources.開窗蓋盒立體圖
            Case My.Resources.開窗蓋盒上蓋對摺
                Me.PictureBox1.Image = My.Resources.PIC_開窗蓋盒上蓋對摺立體圖
            Case My.Resources.立體摺邊盒
                Me.PictureBox1.Image = My.Resources.立體摺邊蓋盒
            Case My.Resources.裝瓶盒
                Me.PictureBox1.Image = My.Resources.裝瓶盒立體圖
            Case My.Resources.三角盒
                Me.PictureBox1.Image = My.Resources.三角盒立體圖
            Case My.Resources.心形鎖盒插底型
                Me.PictureBox1.Image = My.Resources.心鎖盒插底型立體圖
            Case My.Resources.心形鎖盒勾插底型
                Me.PictureBox1.Image = My.Resources.pic_心鎖盒勾插立體圖
            Case My.Resources.心形鎖盒蓋底型
                Me.PictureBox1.Image = My.Resources.心鎖盒蓋底型立體圖
            Case My.Resources.心形鎖盒糊底型
                Me.PictureBox1.Image = My.Resources.心鎖盒糊底型立體圖
            Case My.Resources.六面盒
                Me.PictureBox1.Image = My.Resources.六面盒立體圖
            Case My.Resources.方形中摺盒
                Me.PictureBox1.Image = My.Resources.方形中摺盒立體圖1

            Case My.Resources.外箱A1型
                Me.PictureBox1.Image = My.Resources.PIC_外箱A1型立體圖
            Case My.Resources.外箱A5型
                Me.PictureBox1.Image = My.Resources.PIC_外箱A5型立體圖
            Case My.Resources.外箱上A1下A5型
                Me.PictureBox1.Image = My.Resources.PIC_外箱上A1下A5立體圖
            Case My.Resources.外箱A1型斜邊
                Me.PictureBox1.Image = My.Resources.PIC_外箱A1型斜邊立體圖
            Case My.Resources.外箱A1型斜邊手指孔
                Me.PictureBox1.Image = My.Resources.PIC_外箱A1型斜邊手指孔立體圖
            Case My.Resources.展示盒插底型
                Me.PictureBox1.Image = My.Resources.PIC_展示盒_插底立體圖
            Case My.Resources.展示盒勾插底型
                Me.PictureBox1.Image = My.Resources.PIC_展示盒_勾插底立體圖
            Case My.Resources.展示盒糊底型
                Me.PictureBox1.Image = My.Resources.PIC_展示盒_糊底立體圖
            Case My.Resources.開放盒型1
                Me.PictureBox1.Image = My.Resources.PIC_開放盒型立體圖cdr

            Case My.Resources.畚箕盒I
                Me.PictureBox1.Image = My.Resources.pic_笨斗盒立體圖
            Case My.Resources.畚箕盒II
                Me.PictureBox1.Image = My.Resources.pic_笨斗盒立體圖2
            Case My.Resources.吊掛盒橫式開口
                Me.PictureBox1.Image = My.Resources.pic_橫式吊掛盒立體圖
            Case My.Resources.三角盒金字塔型
                Me.PictureBox1.Image = My.Resources.pic_三角盒金字塔型立體圖

            Case My.Resources.屋頂盒
                Me.PictureBox1.Image = My.Resources.PIC_屋頂盒立體圖
            Case My.Resources.三角盒開放式
                Me.PictureBox1.Image = My.Resources.PIC_三角盒開放式立體
            Case My.Resources.多邊酒盒
                Me.PictureBox1.Image = My.Resources.pic_多邊酒盒立體圖
            Case My.Resources.立方盒
                Me.PictureBox1.Image = My.Resources.pic_立方盒立體圖
            Case My.Resources.錐形盒
                Me.PictureBox1.Image = My.Resources.PIC_錐形盒立體圖
            Case My.Resources.吊掛中吊盒勾插底型
                Me.PictureBox1.Image = My.Resources.吊掛中吊盒立體圖勾插底
            Case My.Resources.吊掛中吊盒插底型
                Me.PictureBox1.Image = My.Resources.吊掛中吊盒立體圖插底
            Case My.Resources.吊掛中吊盒糊底型
                Me.PictureBox1.Image = My.Resources.吊掛中吊盒立體圖糊底

        End Select
        ' When SoftFunction is 0, Button1 is hidden on every selection change. Any other value
        ' sets Enabled to True, but this does not make a hidden button visible again.
        If DrawStar1.SoftFunction = 0 Then
            If Button1 Is Nothing Then

            Else
                Button1.Visible = False
            End If

        Else
            Button1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the main window from a minimized state before showing it, then disposes this form,
    ''' releasing its controls rather than only hiding it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        A000_IconMain.WindowState = FormWindowState.Normal
        A000_IconMain.Show()
        Dispose()
    End Sub

    ''' <summary>
    ''' Val turns a missing or non-numeric setting into 0, and zero is then treated as unset, so a
    ''' stored width of 0 becomes 0.2.
    ''' </summary>
    Private Sub StarUp_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Knife  
        DrawStar1.KnifeC = Val(GetSavedSetting("Knife_C", "DrawStarSet", 0))
        DrawStar1.KnifeM = Val(GetSavedSetting("Knife_M", "DrawStarSet", 0))
        DrawStar1.KnifeY = Val(GetSavedSetting("Knife_Y", "DrawStarSet", 0))
        DrawStar1.KnifeK = Val(GetSavedSetting("Knife_K", "DrawStarSet", 0))
        DrawStar1.KnifeWidth = Val(GetSavedSetting("Knife_LineWidth", "DrawStarSet", 0))

        If DrawStar1.KnifeWidth = 0 Then
            DrawStar1.KnifeWidth = 0.2
        End If

        ' Only when all four CMYK parts are 0 does the knife colour fall back to C 100 and Y 100;
        ' a single non-zero part, such as M 5, keeps the stored mix as is.
        If DrawStar1.KnifeC = 0 And DrawStar1.KnifeM = 0 And DrawStar1.KnifeY = 0 And DrawStar1.KnifeK = 0 Then
            DrawStar1.KnifeY = 100
            DrawStar1.KnifeC = 100
        End If


        'KLine
        DrawStar1.KlineC = Val(GetSavedSetting("Kline_C", "DrawStarSet", 0))
        DrawStar1.KlineM = Val(GetSavedSetting("Kline_M", "DrawStarSet", 0))
        DrawStar1.KlineY = Val(GetSavedSetting("Kline_Y", "DrawStarSet", 0))
        DrawStar1.KlineK = Val(GetSavedSetting("Kline_K", "DrawStarSet", 0))
        ' The Kline width comes from the key Line_LineWidth, not from a Kline_ key, so any code
        ' that stores this width must use that name.
        DrawStar1.KlineWidth = Val(GetSavedSetting("Line_LineWidth", "DrawStarSet", 0))

        If DrawStar1.KlineWidth = 0 Then
            DrawStar1.KlineWidth = 0.2
        End If

        ' Follows the same all-zero rule as the knife colour, but the fallback here is K 100.
        If DrawStar1.KlineC = 0 And DrawStar1.KlineM = 0 And DrawStar1.KlineY = 0 And DrawStar1.KlineK = 0 Then
            DrawStar1.KlineK = 100
        End If
        ' Setting the index raises SelectedIndexChanged, which draws the first preview and sets
        ' Button1's state. The list must hold at least one item, or this assignment throws.
        ListBox1.SelectedIndex = 0
        '**************************************************
    End Sub

    Private Sub Button1_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Button1.ControlAdded

    End Sub

    ''' <summary>
    ''' Settings are saved before the prompt, so they are written even when the user answers No and
    ''' the close is cancelled.
    ''' </summary>
    Private Sub StarUp_frm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '確定要結束該程式嗎？
        My.Settings.Save()
        If MsgBox(My.Resources.確定要結束嗎, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            eventArgs.Cancel = True
        Else
        End If
    End Sub

    Private Sub StarUp_frm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    ''' <summary>
    ''' Called from Button1 and only forwards to 盒型item.
    ''' </summary>
    Public Sub 執行()
        盒型item()
    End Sub

    ''' <summary>
    ''' Dispatches on the title stored by Buttons 60 to 64. Any matched Case leaves the Select and
    ''' hides this form, even an empty one such as 書眉頁碼 or 水晶按鈕, which opens nothing. Any other
    ''' title, including one never set, exits early, so this form stays visible.
    ''' </summary>
    Public Sub 盒型item()
        Select Case DrawStar1.SoftTitle
            Case My.Resources.摺頁型錄
                OA001_Frm_摺頁型錄.Show()

            Case My.Resources.光碟圓標
                OA006_Frm_光碟圓標.Show()

            Case My.Resources.光碟上下標
                OA007_Frm_CD上下標.Show()

            Case My.Resources.書眉頁碼
            Case My.Resources.物件裁切線
                OA002_Frm_物件裁切線.Show()

            Case My.Resources.表格產生器
                O004_Frm_表格產生器.Show()
            Case My.Resources.水晶按鈕

            Case Else
                Exit Sub
        End Select
        '如果以上終止的話繼續執行到這裡

        Me.Hide()
    End Sub

    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Only records the choice; nothing opens until Button1 runs 盒型item with this title.
    ''' </summary>
    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        DrawStar1.SoftTitle = My.Resources.摺頁型錄
    End Sub

    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        DrawStar1.SoftTitle = My.Resources.光碟圓標
    End Sub

    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        DrawStar1.SoftTitle = My.Resources.光碟上下標
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        DrawStar1.SoftTitle = My.Resources.物件裁切線
    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        DrawStar1.SoftTitle = My.Resources.表格產生器
    End Sub
End Class
