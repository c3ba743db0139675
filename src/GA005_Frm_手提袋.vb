''' <summary>
''' 手提袋: glue tab (2), front, side, back and side side by side, a turn-over strip (3) above and a
''' bottom strip (D/2 + 1) below; folded at the panel edges, the top and bottom of the bag and the
''' middle of each side.
''' </summary>
Public Class GA005_Frm_手提袋
    Public Overrides Sub CloseMe()
        BA001_手提袋.Show()
        Me.Close()
    End Sub

    Public Overrides Sub Go開始繪製()
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        Dim W As Single = Val(TxtW.Text) / 10
        Dim D As Single = Val(TxtD.Text) / 10
        Dim H As Single = Val(TxtH.Text) / 10
        Dim AX() As Single = {1, 3, 3 + W, 3 + W + D, 3 + W + D + W, 3 + W + D + W + D}
        Dim AY() As Single = {1, 2 + D / 2, 2 + D / 2 + H, 5 + D / 2 + H}
        SetNewPage()
        doc1.MasterPage.SetSize(AX(5) + 1, AY(3) + 1)
        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
        ' The glue tab's outer corners are cut in 1 at 45°.
        刀線多邊形({1, 1, 2, AX(5), AX(5), 2, 1}, {2, AY(3) - 1, AY(3), AY(3), 1, 1, 2})
        面板格繪製(Me, AX, AY, Nothing, {AX(2) + D / 2, AX(4) + D / 2})
        全螢幕預覽()
    End Sub
End Class
