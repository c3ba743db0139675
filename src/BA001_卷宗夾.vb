''' <summary>
''' Lets the user pick one of two folder layouts and open the matching editing form, while a list
''' shows a preview picture for the chosen style. On construction the saved language becomes the UI
''' culture. On load, the knife-line and crease-line colours and widths come from saved settings,
''' with fallbacks, and the first list item is selected so the preview fills at once. Button60 and
''' Button61 only record the chosen layout in DrawStar1.SoftTitle; Button1 then runs 執行, which shows
''' the matching form and hides this one. Closing saves settings and asks for confirmation, while
''' Button2 returns to A000_IconMain and disposes this form.
''' </summary>
Public Class BA001_卷宗夾
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Sub New()

        DrawStar1.LanguageID = ""
        ' The saved language setting is copied into DrawStar1.LanguageID so the rest of the
        ' program can read it.
        DrawStar1.LanguageID = My.Settings.Language
        ' The culture is set before InitializeComponent so localized designer resources load in
        ' that language; an empty setting leaves the thread's current UI culture unchanged.
        If DrawStar1.LanguageID <> "" Then System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(DrawStar1.LanguageID)

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Select Case DrawStar1.LanguageID
            Case "zh-TW"
            Case "zh-CN"
            Case "en-US"
        End Select
    End Sub

    ''' <summary>
    ''' Starts the form for whichever layout was last recorded by Button60 or Button61.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        執行()
    End Sub

    ''' <summary>
    ''' Runs on every selection change, including the one forced at the end of form load, so the
    ''' preview and Button1 state are always set before the user acts.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Items are matched by their displayed text against resource strings, so matching follows
        ' the current UI culture. The first matching Case wins, and text that matches no Case
        ' leaves the previous image in place.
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
        ' A SoftFunction of 0 hides Button1; any other value enables it. This check runs on each
        ' selection, not only once.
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

        ' The main form is restored from a minimized state and shown before this form is disposed,
        ' so the user always has a window to return to.
        A000_IconMain.WindowState = FormWindowState.Normal
        A000_IconMain.Show()
        Me.Dispose()
    End Sub

    Private Sub StarUp_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each value is read with a default of 0, and Val turns the text into a number. Missing or
        ' non-numeric text therefore yields 0, which triggers the fallbacks below.
        DrawStar1.KnifeC = Val(GetSavedSetting("Knife_C", "DrawStarSet", 0))
        DrawStar1.KnifeM = Val(GetSavedSetting("Knife_M", "DrawStarSet", 0))
        DrawStar1.KnifeY = Val(GetSavedSetting("Knife_Y", "DrawStarSet", 0))
        DrawStar1.KnifeK = Val(GetSavedSetting("Knife_K", "DrawStarSet", 0))
        DrawStar1.KnifeWidth = Val(GetSavedSetting("Knife_LineWidth", "DrawStarSet", 0))
        ' A zero width, whether missing or saved as "0", becomes 0.2.
        If DrawStar1.KnifeWidth = 0 Then DrawStar1.KnifeWidth = 0.2
        ' The fallback applies only when all four channels are zero. For example, 0/0/0/0 becomes
        ' C100 M0 Y100 K0, while a single nonzero channel such as K=30 keeps the saved values as
        ' they are.
        If DrawStar1.KnifeC = 0 And DrawStar1.KnifeM = 0 And DrawStar1.KnifeY = 0 And DrawStar1.KnifeK = 0 Then
            DrawStar1.KnifeY = 100
            DrawStar1.KnifeC = 100
        Else
        End If
        ' The crease-line colour follows the same read-with-default pattern as the knife line.
        DrawStar1.KlineC = Val(GetSavedSetting("Kline_C", "DrawStarSet", 0))
        DrawStar1.KlineM = Val(GetSavedSetting("Kline_M", "DrawStarSet", 0))
        DrawStar1.KlineY = Val(GetSavedSetting("Kline_Y", "DrawStarSet", 0))
        DrawStar1.KlineK = Val(GetSavedSetting("Kline_K", "DrawStarSet", 0))
        ' The width is read from the key "Line_LineWidth", not from a "Kline_" key like the colour
        ' channels.
        DrawStar1.KlineWidth = Val(GetSavedSetting("Line_LineWidth", "DrawStarSet", 0))
        If DrawStar1.KlineWidth = 0 Then DrawStar1.KlineWidth = 0.2
        ' Here the all-zero case falls back to pure black: K=100, with the other channels left at
        ' 0.
        If DrawStar1.KlineC = 0 And DrawStar1.KlineM = 0 And DrawStar1.KlineY = 0 And DrawStar1.KlineK = 0 Then
            DrawStar1.KlineK = 100
        Else
        End If

        ' Selecting index 0 raises SelectedIndexChanged, which fills the preview and sets Button1.
        ' The list must hold at least one item, or this assignment throws.
        ListBox1.SelectedIndex = 0

    End Sub

    Private Sub Button1_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Button1.ControlAdded

    End Sub

    Private Sub StarUp_frm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Settings are saved before the prompt, so they persist even when the user cancels the
        ' close.
        My.Settings.Save()
        ' Answering No cancels the close and keeps the form open; any other answer lets it close.
        If MsgBox(My.Resources.確定要結束嗎, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            eventArgs.Cancel = True
        Else
        End If
    End Sub

    Private Sub StarUp_frm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub
    ''' <summary>
    ''' Entry point used by Button1; it delegates straight to 盒型item.
    ''' </summary>
    Sub 執行()
        盒型item()
    End Sub


    Sub 盒型item()
        ' Chooses the form from the title stored by Button60 or Button61, compared against
        ' localized resource strings.
        Select Case DrawStar1.SoftTitle
            Case My.Resources.卷宗夾標準型 '標準
                HA001_Frm_卷宗夾標準型.Show()
            Case My.Resources.卷宗夾摺邊型
                HA002_Frm_卷宗夾摺邊型.Show()
            Case Else
                ' An unset or unknown title returns early, so this form stays visible and no other
                ' form opens.
                Exit Sub
        End Select
        ' Hide keeps this instance alive rather than disposing it, so it can be shown again later.
        Me.Hide()
    End Sub
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        ' Only records the choice; nothing opens until Button1 calls 執行.
        DrawStar1.SoftTitle = My.Resources.卷宗夾標準型
    End Sub

    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        ' Same as Button60, but selects the folded-edge layout that 盒型item maps to
        ' HA002_Frm_卷宗夾摺邊型.
        DrawStar1.SoftTitle = My.Resources.卷宗夾摺邊型
    End Sub
End Class
