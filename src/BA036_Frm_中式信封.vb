''' <summary>
''' 中式信封: upright W x H body, top flap F, a 1.5 glue flap on the right and a 3 bottom flap,
''' all with their ends cut in at 45 degrees; the left edge is a cut.
''' </summary>
Public Class BA036_Frm_中式信封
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
        Dim D() As Single = {3, 1.5, F, 0}
        信封繪製(Me, W, H, D, D)
        全螢幕預覽()
    End Sub
End Class
