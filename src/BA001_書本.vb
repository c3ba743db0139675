''' <summary>
''' A Windows Forms start screen for two book items, a cover and a book jacket, with DrawStar1 as
''' the state its handlers share. The constructor applies the saved UI language before the designer
''' builds the controls, and the Load handler reads the knife and line CMYK colours and widths from
''' saved settings and selects the first list entry. Choosing a list entry shows a matching preview
''' picture and sets Button1's state from DrawStar1.SoftFunction. Button60 and Button61 store the
''' chosen item in DrawStar1.SoftTitle, and Button1 then opens the matching form through 執行 and
''' hides this one.
''' </summary>
Public Class BA001_書本


#Region "變數區"

#End Region

#Region "大家來找函數"
    '圖片等傳遞
    '-------------
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
#End Region


    ''' <summary>
    ''' The UI culture has to be set before InitializeComponent, because the designer code loads
    ''' localized text and images under the current UI culture. Setting it afterwards would leave
    ''' the controls in the old language.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        DrawStar1.LanguageID = ""
        DrawStar1.LanguageID = My.Settings.Language
        ' Only a non-empty saved language changes the thread's UI culture. A name that CultureInfo
        ' does not recognise throws here, before any control exists.
        If DrawStar1.LanguageID <> "" Then System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(DrawStar1.LanguageID)

        ' 此為設計工具所需的呼叫。
        InitializeComponent()
        Select Case DrawStar1.LanguageID
            Case "zh-TW"
                ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

            Case "zh-CN"
            Case "en-US"
        End Select
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
    End Sub

#Region "====按鈕===="
    ''' <summary>
    ''' Runs the same path that outside callers reach through 執行, so the button and external code
    ''' open the same forms.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        執行()
    End Sub

#End Region

    ''' <summary>
    ''' Each entry's text is compared with localized resource strings, which follow the UI culture
    ''' chosen in the constructor. The list items must therefore be in that same language to match.
    ''' Text that matches no case leaves the previous picture in place. The handler ends by updating
    ''' Button1, so every selection change sets the button's state again.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Select Case ListBox1.Text
            Case My.Resources.袖套
                PictureBox1.Image = My.Resources.袖套立體白底
            Case My.Resources.雙蓋盒1
                PictureBox1.Image = My.Resources.pic_雙蓋盒立體圖不同邊
            Case My.Resources.雙蓋盒2
                PictureBox1.Image = My.Resources.pic_雙蓋盒立體圖同邊
            Case My.Resources.上蓋插底盒
                PictureBox1.Image = My.Resources.上蓋插底盒立體圖
            Case My.Resources.上蓋勾插底盒
                PictureBox1.Image = My.Resources.PIC_上蓋勾插底盒
            Case My.Resources.上蓋糊底盒
                PictureBox1.Image = My.Resources.上蓋糊底盒立體圖


            Case My.Resources.斜蓋盒插底型
                PictureBox1.Image = My.Resources.斜蓋盒插底立體圖
            Case My.Resources.斜蓋盒勾插底型
                PictureBox1.Image = My.Resources.pci_斜蓋盒勾插底立體圖
            Case My.Resources.斜蓋盒糊底型
                PictureBox1.Image = My.Resources.斜蓋盒糊底立體圖
            Case My.Resources.上掀式展示盒標準型
                PictureBox1.Image = My.Resources.上掀式展示盒標準型立體圖
            Case My.Resources.上掀式展示盒內插型
                PictureBox1.Image = My.Resources.上掀式展示盒內插型立體圖
            Case My.Resources.上掀式展示盒平面型
                PictureBox1.Image = My.Resources.上掀式展示盒平面型立體圖
            Case My.Resources.上掀盒母子扣平面型
                PictureBox1.Image = My.Resources.上掀盒母子扣平面型立體圖
            Case My.Resources.上掀盒母子扣標準型
                PictureBox1.Image = My.Resources.上掀盒母子扣標準型立體圖
            Case My.Resources.上掀式襯底盒標準型
                PictureBox1.Image = My.Resources.上掀式襯底盒標準型立體圖
            Case My.Resources.上掀式襯底盒內插型
                PictureBox1.Image = My.Resources.上掀式襯底盒內插型立體圖
            Case My.Resources.上掀式襯底盒平面型
                PictureBox1.Image = My.Resources.上掀式襯底盒平面型立體圖
            Case My.Resources.手提盒塑膠提把插底型
                PictureBox1.Image = My.Resources.PIC_塑膠提把手提盒插底立體圖
            Case My.Resources.手提盒塑膠提把勾插底型
                PictureBox1.Image = My.Resources.PIC_塑膠提把手提盒勾插底立體圖
            Case My.Resources.手提盒塑膠提把糊底型
                PictureBox1.Image = My.Resources.PIC_塑膠提把手提盒糊底立體圖
            Case My.Resources.手提盒一體成型插底型
                PictureBox1.Image = My.Resources.一體成型手提盒插底立體圖


            Case My.Resources.手提盒一體成型勾插底型
                PictureBox1.Image = My.Resources.PIC_一體成型手提盒勾插底立體圖
            Case My.Resources.手提盒一體成型糊底型
                PictureBox1.Image = My.Resources.一體成型手提盒糊底立體圖
            Case My.Resources.手提盒一體成型II插底型
                PictureBox1.Image = My.Resources.手提盒II一體成型插底
            Case My.Resources.手提盒一體成型II勾插底型
                PictureBox1.Image = My.Resources.PIC_手提盒II一體成型勾插底立體圖
            Case My.Resources.手提盒一體成型II糊底型
                PictureBox1.Image = My.Resources.手提盒II一體成型糊底
            Case My.Resources.吊掛盒插底型
                PictureBox1.Image = My.Resources.吊掛盒插底立體圖
            Case My.Resources.吊掛盒勾插底型
                PictureBox1.Image = My.Resources.pic_吊掛盒勾插底型立體圖
            Case My.Resources.吊掛盒糊底型
                PictureBox1.Image = My.Resources.吊掛盒糊底立體圖
            Case My.Resources.吊掛盒雙蓋型
                PictureBox1.Image = My.Resources.吊掛盒雙蓋立體圖
            Case My.Resources.吊掛斜邊盒插底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒插底立體圖
            Case My.Resources.吊掛斜邊盒勾插底型
                PictureBox1.Image = My.Resources.pic_吊掛斜邊盒勾插底立體圖
            Case My.Resources.吊掛斜邊盒糊底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒糊底立體圖
            Case My.Resources.吊掛斜邊盒蓋底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒蓋底立體圖
            Case My.Resources.上掀式黏貼盒
                PictureBox1.Image = My.Resources.上掀式黏貼盒立體圖
            Case My.Resources.天地蓋盒標準型
                PictureBox1.Image = My.Resources.天地蓋盒標準型立體圖
            Case My.Resources.天地蓋盒摺邊型
                PictureBox1.Image = My.Resources.天地蓋盒摺邊型立體圖
            Case My.Resources.開窗蓋盒
                PictureBox1.Image = My.Resources.開窗蓋盒立體圖
            Case My.Resources.開窗蓋盒上蓋對摺
                PictureBox1.Image = My.Resources.PIC_開窗蓋盒上蓋對摺立體圖
            Case My.Resources.立體摺邊盒
                PictureBox1.Image = My.Resources.立體摺邊蓋盒
            Case My.Resources.裝瓶盒
                PictureBox1.Image = My.Resources.裝瓶盒立體圖
            Case My.Resources.三角盒
                PictureBox1.Image = My.Resources.三角盒立體圖
            Case My.Resources.心形鎖盒插底型
                PictureBox1.Image = My.Resources.心鎖盒插底型立體圖


            Case My.Resources.心形鎖盒勾插底型
                PictureBox1.Image = My.Resources.pic_心鎖盒勾插立體圖
            Case My.Resources.心形鎖盒蓋底型
                PictureBox1.Image = My.Resources.心鎖盒蓋底型立體圖
            Case My.Resources.心形鎖盒糊底型
                PictureBox1.Image = My.Resources.心鎖盒糊底型立體圖
            Case My.Resources.六面盒
                PictureBox1.Image = My.Resources.六面盒立體圖


            Case My.Resources.方形中摺盒
                PictureBox1.Image = My.Resources.方形中摺盒立體圖1
            Case My.Resources.外箱A1型
                PictureBox1.Image = My.Resources.PIC_外箱A1型立體圖
            Case My.Resources.外箱A5型
                PictureBox1.Image = My.Resources.PIC_外箱A5型立體圖
            Case My.Resources.外箱上A1下A5型
                PictureBox1.Image = My.Resources.PIC_外箱上A1下A5立體圖
            Case My.Resources.外箱A1型斜邊
                PictureBox1.Image = My.Resources.PIC_外箱A1型斜邊立體圖
            Case My.Resources.外箱A1型斜邊手指孔
                PictureBox1.Image = My.Resources.PIC_外箱A1型斜邊手指孔立體圖
            Case My.Resources.展示盒插底型
                PictureBox1.Image = My.Resources.PIC_展示盒_插底立體圖
            Case My.Resources.展示盒勾插底型
                PictureBox1.Image = My.Resources.PIC_展示盒_勾插底立體圖
            Case My.Resources.展示盒糊底型
                PictureBox1.Image = My.Resources.PIC_展示盒_糊底立體圖
            Case My.Resources.開放盒型1
                PictureBox1.Image = My.Resources.PIC_開放盒型立體圖cdr

            Case My.Resources.畚箕盒I
                PictureBox1.Image = My.Resources.pic_笨斗盒立體圖
            Case My.Resources.畚箕盒II
                PictureBox1.Image = My.Resources.pic_笨斗盒立體圖2
            Case My.Resources.吊掛盒橫式開口
                PictureBox1.Image = My.Resources.pic_橫式吊掛盒立體圖
            Case My.Resources.三角盒金字塔型
                PictureBox1.Image = My.Resources.pic_三角盒金字塔型立體圖
            Case My.Resources.屋頂盒
                PictureBox1.Image = My.Resources.PIC_屋頂盒立體圖
            Case My.Resources.三角盒開放式
                PictureBox1.Image = My.Resources.PIC_三角盒開放式立體
            Case My.Resources.多邊酒盒
                PictureBox1.Image = My.Resources.pic_多邊酒盒立體圖
            Case My.Resources.立方盒
                PictureBox1.Image = My.Resources.pic_立方盒立體圖
            Case My.Resources.錐形盒
                PictureBox1.Image = My.Resources.PIC_錐形盒立體圖
            Case My.Resources.吊掛中吊盒勾插底型
                PictureBox1.Image = My.Resources.吊掛中吊盒立體圖勾插底
            Case My.Resources.吊掛中吊盒插底型
                PictureBox1.Image = My.Resources.吊掛中吊盒立體圖插底
            Case My.Resources.吊掛中吊盒糊底型
                PictureBox1.Image = My.Resources.吊掛中吊盒立體圖糊底
        End Select

        '軟體功能?
        If DrawStar1.SoftFunction = 0 Then
            ' When SoftFunction is 0, Button1 is hidden. Any other value only enables it, so a
            ' button hidden by an earlier call is not shown again by this handler.
            If Button1 Is Nothing Then
            Else
                Button1.Visible = False
            End If
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The main icon form is restored and shown before this form is disposed, so the
        ' application always has a visible window.
        A000_IconMain.WindowState = FormWindowState.Normal
        A000_IconMain.Show()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Val turns each returned setting into a number, and text that does not start with a number
    ''' gives 0. A value of 0 then selects the built-in defaults below.
    ''' </summary>
    Private Sub StarUp_frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DrawStar1.KnifeC = Val(GetSavedSetting("Knife_C", "DrawStarSet", 0))
        DrawStar1.KnifeM = Val(GetSavedSetting("Knife_M", "DrawStarSet", 0))
        DrawStar1.KnifeY = Val(GetSavedSetting("Knife_Y", "DrawStarSet", 0))
        DrawStar1.KnifeK = Val(GetSavedSetting("Knife_K", "DrawStarSet", 0))
        DrawStar1.KnifeWidth = Val(GetSavedSetting("Knife_LineWidth", "DrawStarSet", 0))
        ' A width of 0 can't draw a visible stroke, so a saved or missing width of 0 becomes 0.2.
        If DrawStar1.KnifeWidth = 0 Then DrawStar1.KnifeWidth = 0.2

        ' The knife colour falls back only when all four channels are 0. For example, saved values
        ' C=0, M=0, Y=0, K=0 become C=100, M=0, Y=100, K=0, while C=0, M=0, Y=0, K=5 is kept as it
        ' is.
        If DrawStar1.KnifeC = 0 And DrawStar1.KnifeM = 0 And DrawStar1.KnifeY = 0 And DrawStar1.KnifeK = 0 Then
            DrawStar1.KnifeY = 100
            DrawStar1.KnifeC = 100
        End If

        DrawStar1.KlineC = Val(GetSavedSetting("Kline_C", "DrawStarSet", 0))
        DrawStar1.KlineM = Val(GetSavedSetting("Kline_M", "DrawStarSet", 0))
        DrawStar1.KlineY = Val(GetSavedSetting("Kline_Y", "DrawStarSet", 0))
        DrawStar1.KlineK = Val(GetSavedSetting("Kline_K", "DrawStarSet", 0))
        DrawStar1.KlineWidth = Val(GetSavedSetting("Line_LineWidth", "DrawStarSet", 0))
        If DrawStar1.KlineWidth = 0 Then DrawStar1.KlineWidth = 0.2

        ' The same rule applies to the line colour, whose fallback is pure black: C=0, M=0, Y=0,
        ' K=100.
        If DrawStar1.KlineC = 0 And DrawStar1.KlineM = 0 And DrawStar1.KlineY = 0 And DrawStar1.KlineK = 0 Then
            DrawStar1.KlineK = 100
        End If
        ' Setting SelectedIndex raises SelectedIndexChanged, so the first picture and Button1's
        ' state are set during Load. This assignment throws if ListBox1 has no items.
        ListBox1.SelectedIndex = 0

    End Sub

    Private Sub Button1_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Button1.ControlAdded

    End Sub

    ''' <summary>
    ''' Settings are saved before the prompt, so they are written even when the user answers No and
    ''' the form stays open.
    ''' </summary>
    Private Sub StarUp_frm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '也存到設定檔 My.Settings.Save();
        My.Settings.Save()
        ' Answering No cancels the close. Any other answer lets it proceed.
        If MsgBox(My.Resources.確定要結束嗎, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            eventArgs.Cancel = True
        End If
    End Sub

    Private Sub StarUp_frm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' A public entry point that forwards to 盒型item, so code outside this form can start the same
    ''' flow as Button1.
    ''' </summary>
    Public Sub 執行()
        盒型item()  '改成獨立函數,好讓外部呼叫
    End Sub
    ''' <summary>
    ''' Opens the cover form or the book jacket form, depending on the title stored by Button60 or
    ''' Button61. A title matching neither case exits before Me.Hide, so this form stays visible and
    ''' nothing opens.
    ''' </summary>
    Public Sub 盒型item()
        Select Case DrawStar1.SoftTitle
            Case My.Resources.封面
                BA032_Frm_書本封面.Show()
            Case My.Resources.書衣
                BA033_Frm_書衣.Show()
            Case Else
                Exit Sub
        End Select
        ' The form is hidden, not disposed, so it and DrawStar1's current values stay alive while
        ' the opened form is in use.
        Me.Hide()
    End Sub

    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Stores the cover title in DrawStar1.SoftTitle, and 盒型item reads it to open BA032_Frm_書本封面.
    ''' </summary>
    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        DrawStar1.SoftTitle = My.Resources.封面
    End Sub

    ''' <summary>
    ''' Stores the book jacket title in DrawStar1.SoftTitle, and 盒型item reads it to open
    ''' BA033_Frm_書衣.
    ''' </summary>
    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        DrawStar1.SoftTitle = My.Resources.書衣
    End Sub
End Class
