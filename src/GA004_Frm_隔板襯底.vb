''' <summary>
''' 隔板襯底: a tray, the base L x W with a wall H high on each of its four sides, folded at the
''' base edges.
''' </summary>
Public Class GA004_Frm_隔板襯底
    Public Overrides Sub CloseMe()
        BA001_緩衝包材1.Show()
        Me.Close()
    End Sub

    Public Overrides Sub Go開始繪製()
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        Dim L As Single = Val(TxtL.Text) / 10
        Dim W As Single = Val(TxtW.Text) / 10
        Dim H As Single = Val(TxtH.Text) / 10
        Dim AX() As Single = {1, 1 + H, 1 + H + L, 1 + H + L + H}
        Dim AY() As Single = {1, 1 + H, 1 + H + W, 1 + H + W + H}
        ' The base in the middle, a wall on each side.
        Dim Cell(,) As Boolean = {{False, True, False}, {True, True, True}, {False, True, False}}
        SetNewPage()
        doc1.MasterPage.SetSize(AX(3) + 1, AY(3) + 1)
        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
        刀線多邊形({AX(0), AX(0), AX(1), AX(1), AX(2), AX(2), AX(3), AX(3), AX(2), AX(2), AX(1), AX(1), AX(0)},
                   {AY(1), AY(2), AY(2), AY(3), AY(3), AY(2), AY(2), AY(1), AY(1), AY(0), AY(0), AY(1), AY(1)})
        面板格繪製(Me, AX, AY, Cell)
        全螢幕預覽()
    End Sub
End Class
