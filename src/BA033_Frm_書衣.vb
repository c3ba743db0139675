''' <summary>
''' 書衣: flap, back cover, spine, front cover and flap side by side, (2F + 2W + T) x H.
''' </summary>
Public Class BA033_Frm_書衣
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
        Dim F As Single = Val(TxtF.Text) / 10
        Dim AX() As Single = {1, 1 + F, 1 + F + W, 1 + F + W + T, 1 + F + W + T + W, 1 + F + W + T + W + F}
        Dim AY() As Single = {1, 1 + H}
        SetNewPage()
        doc1.MasterPage.SetSize(AX(5) + 1, AY(1) + 1)
        面板列繪製(Me, AX, AY, 5)
        全螢幕預覽()
    End Sub
End Class
