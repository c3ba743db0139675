''' <summary>
''' 摺頁型錄: N panels of W x H side by side, folded between the panels.
''' </summary>
Public Class OA001_Frm_摺頁型錄
    Public Overrides Sub CloseMe()
        BA001_其他稿件.Show()
        Me.Close()
    End Sub

    Public Overrides Sub Go開始繪製()
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        Dim W As Single = Val(TxtW.Text) / 10
        Dim H As Single = Val(TxtH.Text) / 10
        Dim N As Integer = Val(TxtN.Text)
        Dim AX(N) As Single
        For i As Integer = 0 To N
            AX(i) = 1 + i * W
        Next
        Dim AY() As Single = {1, 1 + H}
        SetNewPage()
        doc1.MasterPage.SetSize(AX(N) + 1, AY(1) + 1)
        面板列繪製(Me, AX, AY, N)
        全螢幕預覽()
    End Sub
End Class
