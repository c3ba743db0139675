''' <summary>
''' 表格產生器: a table of R rows and C columns of CW x CH cells, its outer rectangle and inner lines
''' as one shape in the cutting-line colour.
''' </summary>
Public Class O004_Frm_表格產生器
    Public Overrides Sub CloseMe()
        BA001_其他稿件.Show()
        Me.Close()
    End Sub

    Public Overrides Sub Go開始繪製()
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        Dim Rows As Integer = Val(TxtR.Text)
        Dim Cols As Integer = Val(TxtC.Text)
        Dim CW As Single = Val(TxtCW.Text) / 10
        Dim CH As Single = Val(TxtCH.Text) / 10
        ' X2 and Y2 are the table's far corners, with its lower-left corner at (1, 1). For
        ' example, Cols = 3 and TxtCW = 20 give CW = 2 and X2 = 7, so the page is 8 wide, which
        ' leaves 1 clear on each side.
        Dim X2 As Single = 1 + Cols * CW
        Dim Y2 As Single = 1 + Rows * CH
        SetNewPage()
        doc1.MasterPage.SetSize(X2 + 1, Y2 + 1)
        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()

        ' PX and PY are reused as point buffers for every call to LineGO1 below. Index 0 is never
        ' filled; only indices 1 to 5 are used.
        Dim PX(10), PY(10) As Single
        crv = DRAW.ActiveDocument.CreateCurve
        ' sX starts as a zero-length segment at (1, 1). It only becomes the table once crv is
        ' copied into it, after every line has been added.
        sX = DRAW.ActiveLayer.CreateLineSegment(1, 1, 1, 1)
        PX(1) = 1 : PY(1) = 1
        PX(2) = X2 : PY(2) = 1
        PX(3) = X2 : PY(3) = Y2
        PX(4) = 1 : PY(4) = Y2
        PX(5) = 1 : PY(5) = 1
        LineGO1(PX, PY, 1, 5, 0)
        ' Only the inner lines are drawn here, because the outer rectangle already gives the first
        ' and last. If Rows is 1 or less, this loop is skipped.
        For i As Integer = 1 To Rows - 1
            PX(1) = 1 : PY(1) = 1 + i * CH
            PX(2) = X2 : PY(2) = PY(1)
            LineGO1(PX, PY, 1, 2, 0)
        Next
        For i As Integer = 1 To Cols - 1
            PX(1) = 1 + i * CW : PY(1) = 1
            PX(2) = PX(1) : PY(2) = Y2
            LineGO1(PX, PY, 1, 2, 0)
        Next
        ' The rectangle and all the inner lines must be in crv before this copy. Anything appended
        ' to crv afterwards would not appear in the shape.
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)

        If Chk_Buld_A.Checked = True Then
            DRAW.ActivePage.Layers(My.Resources.製稿圖層).Activate()
            ' This bleed rectangle lies 0.5 outside the table on every side.
            PX(1) = 0.5 : PY(1) = 0.5
            PX(2) = X2 + 0.5 : PY(2) = 0.5
            PX(3) = PX(2) : PY(3) = Y2 + 0.5
            PX(4) = 0.5 : PY(4) = PY(3)
            PX(5) = 0.5 : PY(5) = 0.5
            LineGOB(PX, PY, 1, 5, 0, 10, 0, 0)
        End If
        If Chk_GuideLine_A.Checked = True Then
            GuideLine(1, 1)
            GuideLine(X2, 1)
            GuideLine(1, 0)
            GuideLine(Y2, 0)
        End If
        If Chk_CutLine_A.Checked = True Then 外角裁切線(1, 1, X2, Y2)
        If Chk_Dimension_A.Checked = True Then
            DRAW.ActivePage.Layers(My.Resources.尺寸標示).Activate()
            SizelineW1(1, Y2, X2, (Y2 + 1) / 2 + 1, 0)
            SizelineH1(1, X2, Y2, (X2 + 1) / 2 + 2, 0, 0)
            尺寸標示收起()
        End If
        全螢幕預覽()
    End Sub
End Class
