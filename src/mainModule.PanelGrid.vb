''' <summary>
''' Flat plans made of the cells of a grid (bags, folders, trays). AX(0) to AX(NX) are the column
''' edges left to right, AY(0) to AY(NY) the row edges bottom to top, and Cell(i, j) says whether
''' column i, row j is part of the plan (Nothing: every cell is).
''' </summary>
Partial Module mainModule
    ''' <summary>
    ''' Draws, after the window's cut outline on the 尺寸台紙 layer, the folds: each grid edge
    ''' between two cells of the plan, and one the full height of the plan at each of FX; then the
    ''' options checked on the design window.
    ''' </summary>
    Public Sub 面板格繪製(ByVal fm As frmBase, ByVal AX() As Single, ByVal AY() As Single, ByVal Cell(,) As Boolean, Optional ByVal FX() As Single = Nothing)
        Dim NX As Integer = UBound(AX), NY As Integer = UBound(AY)
        Dim PX(10), PY(10) As Single
        If Cell Is Nothing Then
            ReDim Cell(NX - 1, NY - 1)
            For i As Integer = 0 To NX - 1
                For j As Integer = 0 To NY - 1
                    Cell(i, j) = True
                Next
            Next
        End If

        ' A single panel has no folds.
        If NX * NY > 1 OrElse FX IsNot Nothing Then
            crv = DRAW.ActiveDocument.CreateCurve
            sX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
            格線摺線(AX, AY, Cell, False)
            格線摺線(AY, AX, Cell, True)
            If FX IsNot Nothing Then
                For Each X As Single In FX
                    PX(1) = X : PY(1) = AY(0)
                    PX(2) = X : PY(2) = AY(NY)
                    LineGO1(PX, PY, 1, 2, 1)
                Next
            End If
            sX.Curve.CopyAssign(crv)
            sX.Fill.ApplyNoFill()
            sX.Name = "Dstr_Boxk_Line"
            SetOutLineColor(1, sX)
        End If

        If fm.Chk_Buld_A.Checked = True Then
            ' One filled panel a cell, 0.5 past the outline where no cell of the plan adjoins it.
            DRAW.ActivePage.Layers(My.Resources.製稿圖層).Activate()
            For i As Integer = 0 To NX - 1
                For j As Integer = 0 To NY - 1
                    If 格內(Cell, i, j) Then
                        PX(1) = AX(i) - If(格內(Cell, i - 1, j), 0, 0.5)
                        PY(1) = AY(j) - If(格內(Cell, i, j - 1), 0, 0.5)
                        PX(3) = AX(i + 1) + If(格內(Cell, i + 1, j), 0, 0.5)
                        PY(3) = AY(j + 1) + If(格內(Cell, i, j + 1), 0, 0.5)
                        PX(2) = PX(3) : PY(2) = PY(1)
                        PX(4) = PX(1) : PY(4) = PY(3)
                        PX(5) = PX(1) : PY(5) = PY(1)
                        LineGOB(PX, PY, 1, 5, 0, 10 * ((i + j) Mod 2 + 1), 0, 0)
                    End If
                Next
            Next
        End If
        If fm.Chk_GuideLine_A.Checked = True Then
            For i As Integer = 0 To NX
                GuideLine(AX(i), 1)
            Next
            For j As Integer = 0 To NY
                GuideLine(AY(j), 0)
            Next
        End If
        If fm.Chk_CutLine_A.Checked = True Then 外角裁切線(AX(0), AY(0), AX(NX), AY(NY))
        If fm.Chk_Dimension_A.Checked = True Then
            ' Each column's width above the plan, each row's height to its right.
            DRAW.ActivePage.Layers(My.Resources.尺寸標示).Activate()
            For i As Integer = 0 To NX - 1
                SizelineW1(AX(i), AY(NY), AX(i + 1), (AY(NY) + 1) / 2 + 1, 0)
            Next
            For j As Integer = 0 To NY - 1
                SizelineH1(AY(j), AX(NX), AY(j + 1), (AX(NX) + 1) / 2 + 2, 0, 0)
            Next
            尺寸標示收起()
        End If
    End Sub

    ''' <summary>
    ''' Adds to crv a fold along each inner grid line A(1) to A(N - 1) for each run of cells along
    ''' B whose cells on both sides of the line are in the plan. Across False: A are the column
    ''' edges and the folds vertical; True: A are the row edges and the folds horizontal.
    ''' </summary>
    Private Sub 格線摺線(ByVal A() As Single, ByVal B() As Single, ByVal Cell(,) As Boolean, ByVal Across As Boolean)
        Dim PX(2), PY(2) As Single
        For i As Integer = 1 To UBound(A) - 1
            Dim First As Integer = -1
            For j As Integer = 0 To UBound(B)
                Dim Both As Boolean = If(Across, 格內(Cell, j, i - 1) AndAlso 格內(Cell, j, i), 格內(Cell, i - 1, j) AndAlso 格內(Cell, i, j))
                If Both AndAlso First < 0 Then First = j
                If Not Both AndAlso First >= 0 Then
                    PX(1) = A(i) : PY(1) = B(First)
                    PX(2) = A(i) : PY(2) = B(j)
                    If Across Then LineGO1(PY, PX, 1, 2, 1) Else LineGO1(PX, PY, 1, 2, 1)
                    First = -1
                End If
            Next
        Next
    End Sub

    ''' <summary>Whether column i, row j is a cell of the plan; False off the grid.</summary>
    Private Function 格內(ByVal Cell(,) As Boolean, ByVal i As Integer, ByVal j As Integer) As Boolean
        Return i >= 0 AndAlso j >= 0 AndAlso i <= UBound(Cell, 1) AndAlso j <= UBound(Cell, 2) AndAlso Cell(i, j)
    End Function

    ''' <summary>
    ''' The cut outline through the points QX, QY in order (the last the first again), on the
    ''' active layer.
    ''' </summary>
    Public Sub 刀線多邊形(ByVal QX() As Single, ByVal QY() As Single)
        crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(QX(0), QY(0), QX(0), QY(0))
        LineGO1(QX, QY, 0, UBound(QX), 0)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)
    End Sub

    ''' <summary>
    ''' 卷宗夾 on the page that SetNewPage made: back cover, spine and front cover, (2W + S) x H,
    ''' folded at the spine, the outer corners rounded (0.5). E more than 0 puts a fold-over strip E
    ''' wide on the front cover's top, bottom and right, each strip's ends cut in at 45°, in place
    ''' of the front cover's rounded corners.
    ''' </summary>
    Public Sub 卷宗夾繪製(ByVal fm As frmBase, ByVal W As Single, ByVal H As Single, ByVal S As Single, ByVal E As Single)
        Dim AX() As Single = {1, 1 + W, 1 + W + S, 1 + W + S + W}
        Dim AY() As Single = {1, 1 + H}
        Dim Cell(,) As Boolean = Nothing
        If E > 0 Then
            AX = {1, 1 + W, 1 + W + S, 1 + W + S + W, 1 + W + S + W + E}
            AY = {1, 1 + E, 1 + E + H, 1 + E + H + E}
            ' The covers and the spine in the middle row, the strips round the front cover.
            Cell = {{False, True, False}, {False, True, False}, {True, True, True}, {False, True, False}}
        End If
        Dim B As Single = 1 + E, T As Single = 1 + E + H, R As Single = 0.5
        doc1.MasterPage.SetSize(AX(UBound(AX)) + 1, AY(UBound(AY)) + 1)
        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()

        ' Clockwise from the back cover's left edge. LeftRadianNew's RL 0 rounds a top-left corner,
        ' 1 a top-right, 2 (Direction 1) a bottom-right, 3 a bottom-left.
        crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(AX(0), B, AX(0), B)
        Dim QX() As Single = {AX(0), AX(0)}
        Dim QY() As Single = {B + R, T - R}
        LineGO1(QX, QY, 0, 1, 0)
        LeftRadianNew(AX(0), T - R, R, 0, 0, 0)
        If E > 0 Then
            QX = {AX(0) + R, AX(2), AX(2) + E, AX(3) - E, AX(3), AX(4), AX(4), AX(3), AX(3) - E, AX(2) + E, AX(2), AX(0) + R}
            QY = {T, T, T + E, T + E, T, T - E, B + E, B, B - E, B - E, B, B}
            LineGO1(QX, QY, 0, 11, 0)
        Else
            QX = {AX(0) + R, AX(3) - R} : QY = {T, T}
            LineGO1(QX, QY, 0, 1, 0)
            LeftRadianNew(AX(3) - R, T, R, 0, 1, 0)
            QX = {AX(3), AX(3)} : QY = {T - R, B + R}
            LineGO1(QX, QY, 0, 1, 0)
            LeftRadianNew(AX(3), B + R, R, 0, 2, 1)
            QX = {AX(3) - R, AX(0) + R} : QY = {B, B}
            LineGO1(QX, QY, 0, 1, 0)
        End If
        LeftRadianNew(AX(0) + R, B, R, 0, 3, 0)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)

        面板格繪製(fm, AX, AY, Cell)
    End Sub
End Module
