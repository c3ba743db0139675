''' <summary>
''' Lets the user pick one of three envelope styles and opens the matching drawing form. The
''' constructor applies the saved UI language before the controls are built. The Load handler reads
''' cutting-line and fold-line colours and widths into shared DrawStar1 values, filling in defaults
''' when nothing is stored. Button60–62 only record the chosen style in DrawStar1.SoftTitle, and
''' Button1 then goes through 執行 and 盒型item, which shows the form for that title and hides this one.
''' The list box swaps a preview picture for each selected box name, Button2 returns to the main
''' menu, and closing asks for confirmation.
''' </summary>
Public Class BA001_信封

    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Public Sub New()
        DrawStar1.LanguageID = ""

        '載入語系資訊
        DrawStar1.LanguageID = My.Settings.Language
        ' A blank setting leaves the thread's current UI culture as it is. A non-blank value that
        ' is not a valid culture name makes the CultureInfo constructor throw, so the form is
        ' never built.
        If DrawStar1.LanguageID <> "" Then
            ' The culture must be set before InitializeComponent so that the designer code and
            ' later My.Resources lookups pick up this language's text and images.
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(DrawStar1.LanguageID)
        End If

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定
        '切換語系時，FORM會重新建構，而call此NEW()載入該語系資料
        Select Case DrawStar1.LanguageID
            Case "zh-TW"

            Case "zh-CN"

            Case "en-US"

            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Opening a drawing form relies on a style having been chosen first with Button60, 61 or 62;
    ''' otherwise 盒型item opens nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        執行()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' The list text is compared with resource strings, which are looked up in the current UI
        ' culture, so list items must be in the same language to match. Only the first equal case
        ' runs. If nothing matches, the picture box keeps its previous image.
        Select Case ListBox1.Text
            Case My.Resources.Resources.袖套
                PictureBox1.Image = My.Resources.袖套立體白底
            Case My.Resources.Resources.雙蓋盒1
                PictureBox1.Image = My.Resources.pic_雙蓋盒立體圖不同邊
            Case My.Resources.Resources.雙蓋盒2
                PictureBox1.Image = My.Resources.pic_雙蓋盒立體圖同邊
            Case My.Resources.Resources.上蓋插底盒
                PictureBox1.Image = My.Resources.上蓋插底盒立體圖
            Case My.Resources.Resources.上蓋勾插底盒
                PictureBox1.Image = My.Resources.PIC_上蓋勾插底盒
            Case My.Resources.Resources.上蓋糊底盒
                PictureBox1.Image = My.Resources.上蓋糊底盒立體圖
            Case My.Resources.Resources.斜蓋盒插底型
                PictureBox1.Image = My.Resources.斜蓋盒插底立體圖
            Case My.Resources.Resources.斜蓋盒勾插底型
                PictureBox1.Image = My.Resources.pci_斜蓋盒勾插底立體圖
            Case My.Resources.Resources.斜蓋盒糊底型
                PictureBox1.Image = My.Resources.斜蓋盒糊底立體圖
            Case My.Resources.Resources.上掀式展示盒標準型
                PictureBox1.Image = My.Resources.上掀式展示盒標準型立體圖
            Case My.Resources.Resources.上掀式展示盒內插型
                PictureBox1.Image = My.Resources.上掀式展示盒內插型立體圖
            Case My.Resources.Resources.上掀式展示盒平面型
                PictureBox1.Image = My.Resources.上掀式展示盒平面型立體圖
            Case My.Resources.Resources.上掀盒母子扣平面型
                PictureBox1.Image = My.Resources.上掀盒母子扣平面型立體圖
            Case My.Resources.Resources.上掀盒母子扣標準型
                PictureBox1.Image = My.Resources.上掀盒母子扣標準型立體圖
            Case My.Resources.Resources.上掀式襯底盒標準型
                PictureBox1.Image = My.Resources.上掀式襯底盒標準型立體圖
            Case My.Resources.Resources.上掀式襯底盒內插型
                PictureBox1.Image = My.Resources.上掀式襯底盒內插型立體圖
            Case My.Resources.Resources.上掀式襯底盒平面型
                PictureBox1.Image = My.Resources.上掀式襯底盒平面型立體圖
            Case My.Resources.Resources.手提盒塑膠提把插底型
                PictureBox1.Image = My.Resources.PIC_塑膠提把手提盒插底立體圖
            Case My.Resources.Resources.手提盒塑膠提把勾插底型
                PictureBox1.Image = My.Resources.PIC_塑膠提把手提盒勾插底立體圖
            Case My.Resources.Resources.手提盒塑膠提把糊底型
                PictureBox1.Image = My.Resources.PIC_塑膠提把手提盒糊底立體圖
            Case My.Resources.Resources.手提盒一體成型插底型
                PictureBox1.Image = My.Resources.一體成型手提盒插底立體圖
            Case My.Resources.Resources.手提盒一體成型勾插底型
                PictureBox1.Image = My.Resources.PIC_一體成型手提盒勾插底立體圖
            Case My.Resources.Resources.手提盒一體成型糊底型
                PictureBox1.Image = My.Resources.一體成型手提盒糊底立體圖
            Case My.Resources.Resources.手提盒一體成型II插底型
                PictureBox1.Image = My.Resources.手提盒II一體成型插底
            Case My.Resources.Resources.手提盒一體成型II勾插底型
                PictureBox1.Image = My.Resources.PIC_手提盒II一體成型勾插底立體圖
            Case My.Resources.Resources.手提盒一體成型II糊底型
                PictureBox1.Image = My.Resources.手提盒II一體成型糊底
            Case My.Resources.Resources.吊掛盒插底型
                PictureBox1.Image = My.Resources.吊掛盒插底立體圖
            Case My.Resources.Resources.吊掛盒勾插底型
                PictureBox1.Image = My.Resources.pic_吊掛盒勾插底型立體圖
            Case My.Resources.Resources.吊掛盒糊底型
                PictureBox1.Image = My.Resources.吊掛盒糊底立體圖
            Case My.Resources.Resources.吊掛盒雙蓋型
                PictureBox1.Image = My.Resources.吊掛盒雙蓋立體圖
            Case My.Resources.Resources.吊掛斜邊盒插底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒插底立體圖
            Case My.Resources.Resources.吊掛斜邊盒勾插底型
                PictureBox1.Image = My.Resources.pic_吊掛斜邊盒勾插底立體圖
            Case My.Resources.Resources.吊掛斜邊盒糊底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒糊底立體圖
            Case My.Resources.Resources.吊掛斜邊盒蓋底型
                PictureBox1.Image = My.Resources.吊掛斜邊盒蓋底立體圖
            Case My.Resources.Resources.上掀式黏貼盒
                PictureBox1.Image = My.Resources.上掀式黏貼盒立體圖
            Case My.Resources.Resources.天地蓋盒標準型
                PictureBox1.Image = My.Resources.天地蓋盒標準型立體圖
            Case My.Resources.Resources.天地蓋盒摺邊型
                PictureBox1.Image = My.Resources.天地蓋盒摺邊型立體圖
            Case My.Resources.Resources.開窗蓋盒
                PictureBox1.Image = My.Resources.開窗蓋盒立體圖
            Case My.Resources.Resources.開窗蓋盒上蓋對摺
                PictureBox1.Image = My.Resources.PIC_開窗蓋盒上蓋對摺立體圖
            Case My.Resources.Resources.立體摺邊盒
                PictureBox1.Image = My.Resources.立體摺邊蓋盒
            Case My.Resources.Resources.裝瓶盒
                PictureBox1.Image = My.Resources.裝瓶盒立體圖
            Case My.Resources.Resources.三角盒
                PictureBox1.Image = My.Resources.三角盒立體圖
            Case My.Resources.Resources.心形鎖盒插底型
                PictureBox1.Image = My.Resources.心鎖盒插底型立體圖
            Case My.Resources.Resources.心形鎖盒勾插底型
                PictureBox1.Image = My.Resources.pic_心鎖盒勾插立體圖
            Case My.Resources.Resources.心形鎖盒蓋底型
                PictureBox1.Image = My.Resources.心鎖盒蓋底型立體圖
            Case My.Resources.Resources.心形鎖盒糊底型
                PictureBox1.Image = My.Resources.心鎖盒糊底型立體圖
            Case My.Resources.Resources.六面盒
                PictureBox1.Image = My.Resources.六面盒立體圖
            Case My.Resources.Resources.方形中摺盒
                PictureBox1.Image = My.Resources.方形中摺盒立體圖1
            Case My.Resources.Resources.外箱A1型
                PictureBox1.Image = My.Resources.PIC_外箱A1型立體圖
            Case My.Resources.Resources.外箱A5型
                PictureBox1.Image = My.Resources.PIC_外箱A5型立體圖
            Case My.Resources.Resources.外箱上A1下A5型
                PictureBox1.Image = My.Resources.PIC_外箱上A1下A5立體圖
            Case My.Resources.Resources.外箱A1型斜邊
                PictureBox1.Image = My.Resources.PIC_外箱A1型斜邊立體圖
            Case My.Resources.Resources.外箱A1型斜邊手指孔
                PictureBox1.Image = My.Resources.PIC_外箱A1型斜邊手指孔立體圖
            Case My.Resources.Resources.展示盒插底型
                PictureBox1.Image = My.Resources.PIC_展示盒_插底立體圖
            Case My.Resources.Resources.展示盒勾插底型
                PictureBox1.Image = My.Resources.PIC_展示盒_勾插底立體圖
            Case My.Resources.Resources.展示盒糊底型
                PictureBox1.Image = My.Resources.PIC_展示盒_糊底立體圖
            Case My.Resources.Resources.開放盒型1
                PictureBox1.Image = My.Resources.PIC_開放盒型立體圖cdr
            Case My.Resources.Resources.畚箕盒I
                PictureBox1.Image = My.Resources.pic_笨斗盒立體圖
            Case My.Resources.Resources.畚箕盒II
                PictureBox1.Image = My.Resources.pic_笨斗盒立體圖2
            Case My.Resources.Resources.吊掛盒橫式開口
                PictureBox1.Image = My.Resources.pic_橫式吊掛盒立體圖
            Case My.Resources.Resources.三角盒金字塔型
                PictureBox1.Image = My.Resources.pic_三角盒金字塔型立體圖
            Case My.Resources.Resources.屋頂盒
                PictureBox1.Image = My.Resources.PIC_屋頂盒立體圖
            Case My.Resources.Resources.三角盒開放式
                PictureBox1.Image = My.Resources.PIC_三角盒開放式立體
            Case My.Resources.Resources.多邊酒盒
                PictureBox1.Image = My.Resources.pic_多邊酒盒立體圖
            Case My.Resources.Resources.立方盒
                PictureBox1.Image = My.Resources.pic_立方盒立體圖
            Case My.Resources.Resources.錐形盒
                PictureBox1.Image = My.Resources.PIC_錐形盒立體圖
            Case My.Resources.Resources.吊掛中吊盒勾插底型
                PictureBox1.Image = My.Resources.吊掛中吊盒立體圖勾插底
            Case My.Resources.Resources.吊掛中吊盒插底型
                PictureBox1.Image = My.Resources.吊掛中吊盒立體圖插底
            Case My.Resources.Resources.吊掛中吊盒糊底型
                PictureBox1.Image = My.Resources.吊掛中吊盒立體圖糊底

        End Select

        ' 使用中軟體不可用else功能
        If DrawStar1.SoftFunction = 0 Then
            If Button1 Is Nothing Then
            Else
                Button1.Visible = False
            End If
        Else
            Button1.Enabled = True
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Restoring the window state before Show makes a minimized main menu reappear at normal
        ' size rather than staying on the taskbar.
        A000_IconMain.WindowState = FormWindowState.Normal
        '如果縮到工具列裡，還原正常
        A000_IconMain.Show()    '顯示主功能表
        ' Dispose, unlike Close, does not raise FormClosing, so the exit confirmation below is not
        ' asked on this path and settings are not saved here.
        Me.Dispose()        '關閉此畫面

    End Sub


    Private Sub StarUp_frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '開啟視窗會執行的程式'載入

        '讀取刀模(Cyan)
        ' Val turns a missing or non-numeric value into 0. A cutting-line colour of all zeros is
        ' handled after the width is read.
        DrawStar1.KnifeC = Val(GetSavedSetting("Knife_C", "DrawStarSet", 0))

        '讀取刀模(Manegent)
        DrawStar1.KnifeM = Val(GetSavedSetting("Knife_M", "DrawStarSet", 0))

        '讀取刀模(Yellow)
        DrawStar1.KnifeY = Val(GetSavedSetting("Knife_Y", "DrawStarSet", 0))

        '讀取刀模(Key)
        DrawStar1.KnifeK = Val(GetSavedSetting("Knife_K", "DrawStarSet", 0))

        '讀取刀模(線寬)
        DrawStar1.KnifeWidth = Val(GetSavedSetting("Knife_LineWidth", "DrawStarSet", 0))
        ' A width that was never stored reads as 0 and becomes 0.2. For example, a missing
        ' Knife_LineWidth gives Val(0) = 0, which is replaced by 0.2.
        If DrawStar1.KnifeWidth = 0 Then DrawStar1.KnifeWidth = 0.2
        ' This runs only after all four channels are read. When every one is 0, the cutting line
        ' becomes C=100, Y=100, M=0, K=0. A stored colour with any non-zero channel is kept
        ' exactly as read.
        If DrawStar1.KnifeC = 0 And DrawStar1.KnifeM = 0 And DrawStar1.KnifeY = 0 And DrawStar1.KnifeK = 0 Then
            DrawStar1.KnifeY = 100 : DrawStar1.KnifeC = 100
        End If

        '讀取摺線(Cyan)
        DrawStar1.KlineC = Val(GetSavedSetting("Kline_C", "DrawStarSet", 0))

        '讀取摺線(Manegent)
        DrawStar1.KlineM = Val(GetSavedSetting("Kline_M", "DrawStarSet", 0))

        '讀取摺線(Yellow)
        DrawStar1.KlineY = Val(GetSavedSetting("Kline_Y", "DrawStarSet", 0))

        '讀取摺線(Key)
        DrawStar1.KlineK = Val(GetSavedSetting("Kline_K", "DrawStarSet", 0))

        '讀取摺線(線寬)
        DrawStar1.KlineWidth = Val(GetSavedSetting("Line_LineWidth", "DrawStarSet", 0))
        ' The same 0.2 fallback applies to the fold-line width when its setting is absent or not
        ' numeric.
        If DrawStar1.KlineWidth = 0 Then DrawStar1.KlineWidth = 0.2
        ' An all-zero fold colour falls back to K=100 with C, M and Y left at 0, so it differs
        ' from the cutting-line default.
        If DrawStar1.KlineC = 0 And DrawStar1.KlineM = 0 And DrawStar1.KlineY = 0 And DrawStar1.KlineK = 0 Then
            DrawStar1.KlineK = 100
        End If

        ' Setting the index raises SelectedIndexChanged, which loads the first preview image and
        ' applies the Button1 visibility rule. On an empty list this assignment throws
        ' ArgumentOutOfRangeException.
        ListBox1.SelectedIndex = 0 '載入清單並顯示第一項

    End Sub


    Private Sub Button1_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Button1.ControlAdded

    End Sub

    Private Sub StarUp_frm_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' 開啟視窗關閉前檢查該檔案是否儲存
        ' Settings are saved before the question is asked, so they are saved even when the user
        ' cancels the close.
        My.Settings.Save()
        ' Answering No cancels the close and the form stays open. Yes leaves Cancel unset, so
        ' closing goes on and FormClosed follows.
        If MsgBox(My.Resources.確定要結束嗎, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            eventArgs.Cancel = True

            '取消事件

        Else

        End If
    End Sub

    Private Sub StarUp_frm_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    '==========================================================================================================

    Public Sub 執行()
        盒型item()  '呼叫 2010-08-28
    End Sub

    ''' <summary>
    ''' Routing depends only on the text in DrawStar1.SoftTitle, compared with the same resource
    ''' strings that Button60–62 store. Because those strings are culture-dependent, a title stored
    ''' under one language will not match after the UI culture changes.
    ''' </summary>
    Public Sub 盒型item()
        Select Case DrawStar1.SoftTitle
            Case My.Resources.西式信封
                BA034_Frm_西式信封.Show()
            Case My.Resources.歐式信封
                BA035_Frm_歐式信封.Show()
            Case My.Resources.中式信封
                BA036_Frm_中式信封.Show()
            ' An unmatched or unset title leaves this form visible and opens nothing, so the user
            ' can still pick a style.
            Case Else
                Exit Sub
        End Select
        ' Hide, rather than Dispose, keeps this default instance alive so it can be shown again
        ' later with its state intact.
        Me.Hide()
    End Sub




    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        ' Choosing a style only records the title. Nothing opens until Button1 is clicked, and a
        ' later click on another style button overwrites it.
        DrawStar1.SoftTitle = My.Resources.西式信封
    End Sub

    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        DrawStar1.SoftTitle = My.Resources.歐式信封
    End Sub

    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        DrawStar1.SoftTitle = My.Resources.中式信封
    End Sub
End Class
