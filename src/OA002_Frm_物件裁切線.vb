''' <summary>
''' 物件裁切線: cut marks at the four corners of what is selected in the open drawing, as one shape in
''' the cutting-line colour. It draws into the open document, on its active layer.
''' </summary>
Public Class OA002_Frm_物件裁切線
    Inherits frmBase

    Public Overrides Sub CloseMe()
        BA001_其他稿件.Show()
        Me.Close()
    End Sub

    Public Overrides Sub Go開始繪製()
        If OpenDRAW() = False Then Exit Sub
        Dim Selection As Object = DRAW.ActiveSelectionRange
        If Selection.Count = 0 Then
            MsgBox("請先選取物件")
            Exit Sub
        End If
        Me.WindowState = FormWindowState.Minimized
        Dim X1 As Single = Selection.LeftX
        Dim Y1 As Single = Selection.BottomY
        Dim X2 As Single = Selection.RightX
        Dim Y2 As Single = Selection.TopY
        crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(X1, Y1, X1, Y1)
        四角裁切線(X1, Y1, X2, Y2)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
    End Sub
End Class
