''' <summary>
''' The box-type window: a category window like BA001_外箱 for the box types whose design windows
''' return here (BA002, BA022, BA027, BA028).
''' </summary>
Public Class BA000_Box
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        盒型item()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' The selected text is matched against the resource names, and text that matches none
        ' leaves the previous preview image in place.
        Select Case ListBox1.Text
            Case My.Resources.上蓋插底盒
                PictureBox1.Image = My.Resources.上蓋插底盒立體圖
            Case My.Resources.上蓋勾插底盒
                PictureBox1.Image = My.Resources.PIC_上蓋勾插底盒
            Case My.Resources.上蓋糊底盒
                PictureBox1.Image = My.Resources.上蓋糊底盒立體圖
            Case My.Resources.方形中摺盒
                PictureBox1.Image = My.Resources.方形中摺盒立體圖1
            Case My.Resources.畚箕盒I
                PictureBox1.Image = My.Resources.pic_笨斗盒立體圖
            Case My.Resources.畚箕盒II
                PictureBox1.Image = My.Resources.pic_笨斗盒立體圖2
        End Select
        ' Only SoftFunction 0 hides Button1, and nothing in this class sets it visible again, so
        ' it stays hidden for this form instance.
        If DrawStar1.SoftFunction = 0 Then
            Button1.Visible = False '試用者不提供跳刀功能
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        With A000_IconMain
            .WindowState = FormWindowState.Normal
            .Show()
        End With
        ' Disposing rather than hiding means the main window's button gets a new default instance
        ' next time, so Load runs again and rereads the saved colours.
        Me.Dispose()
    End Sub

    Private Sub BA000_Box_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '--------------------刀模顏色----------------------
        DrawStar1.KnifeC = Val(GetSavedSetting("Knife_C", "DrawStarSet", 0))
        DrawStar1.KnifeM = Val(GetSavedSetting("Knife_M", "DrawStarSet", 0))
        DrawStar1.KnifeY = Val(GetSavedSetting("Knife_Y", "DrawStarSet", 0))
        DrawStar1.KnifeK = Val(GetSavedSetting("Knife_K", "DrawStarSet", 0))
        DrawStar1.KnifeWidth = Val(GetSavedSetting("Knife_LineWidth", "DrawStarSet", 0))
        If DrawStar1.KnifeWidth = 0 Then DrawStar1.KnifeWidth = 0.2
        ' A missing width or channel setting reads as 0 through Val. The width then falls back to
        ' 0.2, and an all-zero knife colour falls back to C 100, Y 100.
        If DrawStar1.KnifeC = 0 And DrawStar1.KnifeM = 0 And DrawStar1.KnifeY = 0 And DrawStar1.KnifeK = 0 Then
            DrawStar1.KnifeY = 100
            DrawStar1.KnifeC = 100
        End If
        '-------------------------------輔助線色彩-----------------------
        DrawStar1.KlineC = Val(GetSavedSetting("Kline_C", "DrawStarSet", 0))
        DrawStar1.KlineM = Val(GetSavedSetting("Kline_M", "DrawStarSet", 0))
        DrawStar1.KlineY = Val(GetSavedSetting("Kline_Y", "DrawStarSet", 0))
        DrawStar1.KlineK = Val(GetSavedSetting("Kline_K", "DrawStarSet", 0))
        DrawStar1.KlineWidth = Val(GetSavedSetting("Line_LineWidth", "DrawStarSet", 0))
        If DrawStar1.KlineWidth = 0 Then DrawStar1.KlineWidth = 0.2
        ' The guide lines use the same fallback: all four channels at 0 give K 100.
        If DrawStar1.KlineC = 0 And DrawStar1.KlineM = 0 And DrawStar1.KlineY = 0 And DrawStar1.KlineK = 0 Then
            DrawStar1.KlineK = 100
        End If
        ' Setting index 0 raises SelectedIndexChanged, which fills the preview and sets Button1
        ' before the window first appears.
        ListBox1.SelectedIndex = 0
    End Sub

    Private Sub BA000_Box_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved before the question, so they are written even when the user answers
        ' No and the close is cancelled.
        My.Settings.Save() '存入設定值
        If MsgBox(My.Resources.確定要結束嗎, MsgBoxStyle.YesNo) = vbNo Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Opens the design window of the type that a type button chose.
    ''' </summary>
    Sub 盒型item()
        Select Case DrawStar1.SoftTitle.Trim
            Case My.Resources.上蓋插底盒, My.Resources.上蓋勾插底盒, My.Resources.上蓋糊底盒
                BA002_Frm_插底糊底.Show()
            Case My.Resources.方形中摺盒
                BA022_Frm_方形中摺盒.Show()
            Case My.Resources.畚箕盒I
                BA027_Frm_畚箕盒.Show()
            Case My.Resources.畚箕盒II
                BA028_Frm_本稽盒2.Show()
            ' A title that matches none of these exits before Hide, so this window stays up and
            ' nothing opens.
            Case Else
                Exit Sub
        End Select
        ' The window is hidden, not disposed, so the design windows' CloseMe can call
        ' BA000_Box.Show() to return to this same instance.
        Me.Hide()
    End Sub

    Private Sub TypeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click, Button61.Click, Button62.Click, Button63.Click, Button64.Click, Button65.Click
        ' The button's caption becomes SoftTitle, so each caption must equal one of the resource
        ' names that 盒型item matches.
        DrawStar1.SoftTitle = sender.Text
    End Sub

    Private Sub TypeButton_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.MouseHover, Button61.MouseHover, Button62.MouseHover, Button63.MouseHover, Button64.MouseHover, Button65.MouseHover
        MessageLabel.Text = Me.ToolTip1.GetToolTip(sender)
    End Sub
End Class
