''' <summary>
''' 歐式信封: as 西式信封, but the top flap is a point F deep at the middle of W.
''' </summary>
Public Class BA035_Frm_歐式信封
    Public Overrides Sub CloseMe()
        BA001_信封.Show()
        Me.Close()
    End Sub

    Public Overrides Sub Go開始繪製()
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        Dim W As Single = Val(TxtW.Text) / 10
        Dim H As Single = Val(TxtH.Text) / 10
        Dim F As Single = Val(TxtF.Text) / 10
        Dim D() As Single = {H / 2, 1.5, F, 1.5}
        信封繪製(Me, W, H, D, {H / 2, 1.5, W / 2, 1.5})
        全螢幕預覽()
    End Sub
End Class
