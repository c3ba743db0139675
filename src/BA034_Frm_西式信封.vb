''' <summary>
''' 西式信封: W x H body, top flap F, bottom flap H/2 and 1.5 side flaps left and right, all
''' with their ends cut in at 45 degrees.
''' </summary>
Public Class BA034_Frm_西式信封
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
        信封繪製(Me, W, H, D, D)
        全螢幕預覽()
    End Sub
End Class
