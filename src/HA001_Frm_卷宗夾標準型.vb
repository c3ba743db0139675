''' <summary>
''' 卷宗夾標準型: back cover, spine and front cover, (2W + S) x H, the corners rounded, folded at
''' the spine.
''' </summary>
Public Class HA001_Frm_卷宗夾標準型
    Public Overrides Sub CloseMe()
        BA001_卷宗夾.Show()
        Me.Close()
    End Sub

    Public Overrides Sub Go開始繪製()
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        Dim W As Single = Val(TxtW.Text) / 10
        Dim H As Single = Val(TxtH.Text) / 10
        Dim S As Single = Val(TxtS.Text) / 10
        SetNewPage()
        卷宗夾繪製(Me, W, H, S, 0)
        全螢幕預覽()
    End Sub
End Class
