''' <summary>
''' 書本封面: back cover, spine and front cover side by side, (2W + T) x H, folded at the spine.
''' </summary>
Public Class BA032_Frm_書本封面
    Public Overrides Sub CloseMe()
        BA001_書本.Show()
        Me.Close()
    End Sub

    Public Overrides Sub Go開始繪製()
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        Dim W As Single = Val(TxtW.Text) / 10
        Dim H As Single = Val(TxtH.Text) / 10
        Dim T As Single = Val(TxtT.Text) / 10
        Dim AX() As Single = {1, 1 + W, 1 + W + T, 1 + W + T + W}
        Dim AY() As Single = {1, 1 + H}
        SetNewPage()
        doc1.MasterPage.SetSize(AX(3) + 1, AY(1) + 1)
        面板列繪製(Me, AX, AY, 3)
        全螢幕預覽()
    End Sub
End Class
