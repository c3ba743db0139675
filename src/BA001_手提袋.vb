''' <summary>
''' Serves as the start-up form for the 手提袋 drawing feature. Before its controls are built, it
''' applies the UI culture saved in settings. On load, it reads the Knife and Kline CMYK colours and
''' line widths from saved settings into DrawStar1, and substitutes defaults where nothing usable is
''' stored. Choosing an entry in ListBox1 shows a matching preview picture and shows or hides
''' Button1 according to DrawStar1.SoftFunction. Button1 runs 執行, then 盒型item, which opens
''' GA005_Frm_手提袋 and hides this form, but only while DrawStar1.SoftTitle holds the 手提袋 title set on
''' load or by Button60. Closing saves settings and asks for confirmation, while Button2 returns to
''' A000_IconMain instead.
''' </summary>
Public Class BA001_手提袋
    'ByVal lpOperation As String, _ <-參數
    'ByVal lpFile As String, _ <-路徑
    'ByVal lpParameters As String, _ <-參數
    'ByVal lpDirectory As String, _ <-路徑
    'ByVal nShowCmd As Int32) <-顯示方式
    Private Declare Function ShellExecute Lib "shell32.dll" _
     Alias "ShellExecuteA" ( _
     ByVal hWnd As Int32, _
     ByVal lpOperation As String, _
     ByVal lpFile As String, _
     ByVal lpParameters As String, _
     ByVal lpDirectory As String, _
     ByVal nShowCmd As Int32) As Int32
    Public Sub New()

        MyBase.New()
        ' LanguageID is cleared first, so an empty Language setting leaves it empty and the
        ' culture switch below is skipped.
        DrawStar1.LanguageID = ""
        DrawStar1.LanguageID = My.Settings.Language '這個事 Global 會員變數本軟體

        ' The UI culture must be set before InitializeComponent, so the designer's localized
        ' resources and the My.Resources strings used by this form load in the saved language. An
        ' empty setting keeps the thread's current culture.
        If DrawStar1.LanguageID <> "" Then
            Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(DrawStar1.LanguageID)
        End If

        '底下只在本頁套用語系


        InitializeComponent()
        Select Case (DrawStar1.LanguageID)
            Case "zh-TW"

            Case "zh-CN"

            Case "en-US"

        End Select
        '取出組態宣告語系
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        執行()
    End Sub


    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        ' ListBox1.Text is compared with localized resource strings, so the list items must be the
        ' same My.Resources texts in the same culture. If two resources share a text, the first
        ' Case wins. Text matching no Case leaves the previous picture displayed.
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
            '手提盒-一體成型
            Case My.Resources.手提盒一體成型勾插底型
                PictureBox1.Image = My.Resources.PIC_一體成型手提盒勾插底立體圖
            Case My.Resources.手提盒一體成型糊底型
                PictureBox1.Image = My.Resources.一體成型手提盒糊底立體圖
            Case My.Resources.手提盒一體成型II插底型
                PictureBox1.Image = My.Resources.手提盒II一體成型插底
            '手提盒-一體成型II
            Case My.Resources.手提盒一體成型II勾插底型
                PictureBox1.Image = My.Resources.PIC_手提盒II一體成型勾插底立體圖
            Case My.Resources.手提盒一體成型II糊底型
                PictureBox1.Image = My.Resources.手提盒II一體成型糊底
            '吊掛盒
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

            '天地蓋盒
            Case My.Resources.上掀式黏貼盒
                PictureBox1.Image = My.Resources.上掀式黏貼盒立體圖
            Case My.Resources.天地蓋盒標準型
                PictureBox1.Image = My.Resources.天地蓋盒標準型立體圖
            Case My.Resources.天地蓋盒摺邊型
                PictureBox1.Image = My.Resources.天地蓋盒摺邊型立體圖

            '開窗蓋盒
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

            '心形鎖盒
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
        '設定按鈕
        If DrawStar1.SoftFunction = 0 Then
            If Button1 Is Nothing Then
                Exit Sub
            End If
            Button1.Visible = False
        Else
            Button1.Enabled = True
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The icon main form is restored from a minimized state and shown before this form is
        ' disposed, so a window stays visible.
        A000_IconMain.WindowState = FormWindowState.Normal
        A000_IconMain.Show()
        Me.Dispose()
    End Sub



    Private Sub StarUp_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each setting is read by key and section with a default of 0. Val turns missing or
        ' non-numeric text into 0, which the checks below treat as not set.
        DrawStar1.KnifeC = Val(GetSavedSetting("Knife_C", "DrawStarSet", 0))
        DrawStar1.KnifeM = Val(GetSavedSetting("Knife_M", "DrawStarSet", 0))
        DrawStar1.KnifeY = Val(GetSavedSetting("Knife_Y", "DrawStarSet", 0))
        DrawStar1.KnifeK = Val(GetSavedSetting("Knife_K", "DrawStarSet", 0))
        DrawStar1.KnifeWidth = Val(GetSavedSetting("Knife_LineWidth", "DrawStarSet", 0))
        ' A width of 0 falls back to 0.2. A stored value such as 0.5 is kept.
        If DrawStar1.KnifeWidth = 0 Then
            DrawStar1.KnifeWidth = 0.2
        End If
        ' The colour is replaced only when all four components are 0, giving C 100 and Y 100 with
        ' M and K left at 0. A single non-zero component, for example K 5 with the rest 0, keeps
        ' the stored mix.
        If DrawStar1.KnifeC = 0 And DrawStar1.KnifeM = 0 And DrawStar1.KnifeY = 0 And DrawStar1.KnifeK = 0 Then
            DrawStar1.KnifeY = 100
            DrawStar1.KnifeC = 100
        End If
        DrawStar1.KlineC = Val(GetSavedSetting("Kline_C", "DrawStarSet", 0))
        DrawStar1.KlineM = Val(GetSavedSetting("Kline_M", "DrawStarSet", 0))
        DrawStar1.KlineY = Val(GetSavedSetting("Kline_Y", "DrawStarSet", 0))
        DrawStar1.KlineK = Val(GetSavedSetting("Kline_K", "DrawStarSet", 0))
        ' The Kline width is read from the key Line_LineWidth and gets the same 0 to 0.2 fallback.
        DrawStar1.KlineWidth = Val(GetSavedSetting("Line_LineWidth", "DrawStarSet", 0))
        If DrawStar1.KlineWidth = 0 Then
            DrawStar1.KlineWidth = 0.2
        End If
        ' An all-zero Kline colour falls back to K 100 with C, M and Y left at 0.
        If DrawStar1.KlineC = 0 And DrawStar1.KlineM = 0 And DrawStar1.KlineY = 0 And DrawStar1.KlineK = 0 Then
            DrawStar1.KlineK = 100
        End If

        ' Setting SoftTitle here lets 盒型item open the handbag form even if Button60 is never
        ' clicked.
        DrawStar1.SoftTitle = My.Resources.手提袋
        ' Moving the selection to the first item raises SelectedIndexChanged, which sets the first
        ' preview and Button1's state. ListBox1 must hold at least one item, or this assignment
        ' throws.
        ListBox1.SelectedIndex = 0
    End Sub

    Private Sub Button1_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Button1.ControlAdded

    End Sub

    Private Sub StarUp_frm_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Settings are saved before the prompt, so they persist even when the user answers No and
        ' the form stays open.
        My.Settings.Save()

        ' Answering No sets Cancel and keeps the form open. Yes lets the close continue.
        Select Case MsgBox(My.Resources.確定要結束嗎, MsgBoxStyle.YesNo)
            Case MsgBoxResult.Yes

            Case MsgBoxResult.No
                eventArgs.Cancel = True
                Exit Sub
        End Select
    End Sub

    Private Sub StarUp_frm_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub
    ''' <summary>
    ''' Button1's click comes here, and the work is handed straight to 盒型item.
    ''' </summary>
    Public Sub 執行()

        '盒型item()「底下」
        盒型item()
    End Sub
    Public Sub 盒型item()
        ' SoftTitle is compared with the localized 手提袋 title. Any other value exits before
        ' Me.Hide, so nothing opens and this form stays visible.
        Select Case DrawStar1.SoftTitle

            Case My.Resources.手提袋
                ' The GA005 form is shown through its default instance, and this form is then
                ' hidden rather than closed, so the FormClosing confirmation does not run here.
                GA005_Frm_手提袋.Show()
            Case Else
                Exit Sub
        End Select
        Me.Hide()

    End Sub

    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub Button60_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button60.Click
        ' This only sets the title; opening the drawing form still goes through Button1.
        DrawStar1.SoftTitle = My.Resources.手提袋
    End Sub

    Private Sub Button60_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button60.MouseHover
        ' The message label shows whatever tooltip ToolTip1 holds for the hovered control, so the
        ' text is edited on ToolTip1, not here.
        MessageLabel.Text = ToolTip1.GetToolTip(sender)
    End Sub
End Class
