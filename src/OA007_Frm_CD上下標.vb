''' <summary>
''' CD上下標: the front label W x H, and 1 cm to its right the back label (W + 2S) x H, folded at its
''' two spines.
''' </summary>
Public Class OA007_Frm_CD上下標
    Public Overrides Sub CloseMe()
        BA001_其他稿件.Show()
        Me.Close()
    End Sub

    Public Overrides Sub Go開始繪製()
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        Dim W As Single = Val(TxtW.Text) / 10
        Dim H As Single = Val(TxtH.Text) / 10
        Dim S As Single = Val(TxtS.Text) / 10
        Dim Front() As Single = {1, 1 + W}
        Dim Back() As Single = {Front(1) + 1, Front(1) + 1 + S, Front(1) + 1 + S + W, Front(1) + 1 + S + W + S}
        Dim AY() As Single = {1, 1 + H}
        SetNewPage()
        doc1.MasterPage.SetSize(Back(3) + 1, AY(1) + 1)
        面板列繪製(Me, Front, AY, 1)
        面板列繪製(Me, Back, AY, 3)
        全螢幕預覽()
    End Sub
End Class
