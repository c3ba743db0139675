''' <summary>
''' Flat plans that are one row of panels (book covers, jackets, leaflets, labels). AX(0) to AX(N)
''' are the panel edges left to right, AY(0) and AY(1) the bottom and top edges.
''' </summary>
Partial Module mainModule
    ''' <summary>
    ''' Draws the row on the page that SetNewPage made: the cut outline, the folds between the
    ''' panels (none for a single panel), then the options checked on the design window.
    ''' </summary>
    Public Sub 面板列繪製(ByVal fm As frmBase, ByVal AX() As Single, ByVal AY() As Single, ByVal N As Integer)
        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
        Dim PX(10), PY(10) As Single
        crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        PX(1) = AX(0) : PY(1) = AY(0)
        PX(2) = AX(N) : PY(2) = AY(0)
        PX(3) = AX(N) : PY(3) = AY(1)
        PX(4) = AX(0) : PY(4) = AY(1)
        PX(5) = AX(0) : PY(5) = AY(0)
        LineGO1(PX, PY, 1, 5, 0)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)

        If N > 1 Then
            crv = DRAW.ActiveDocument.CreateCurve
            sX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
            For i As Integer = 1 To N - 1
                PX(1) = AX(i) : PY(1) = AY(0)
                PX(2) = AX(i) : PY(2) = AY(1)
                LineGO1(PX, PY, 1, 2, 1)
            Next
            sX.Curve.CopyAssign(crv)
            sX.Fill.ApplyNoFill()
            sX.Name = "Dstr_Boxk_Line"
            SetOutLineColor(1, sX)
        End If

        If fm.Chk_Buld_A.Checked = True Then
            ' One filled panel each, 0.5 past the outline.
            DRAW.ActivePage.Layers(My.Resources.製稿圖層).Activate()
            For i As Integer = 0 To N - 1
                PX(1) = AX(i) : PY(1) = AY(0) - 0.5
                PX(2) = AX(i + 1) : PY(2) = PY(1)
                PX(3) = PX(2) : PY(3) = AY(1) + 0.5
                PX(4) = PX(1) : PY(4) = PY(3)
                If i = 0 Then PX(1) -= 0.5 : PX(4) -= 0.5
                If i = N - 1 Then PX(2) += 0.5 : PX(3) += 0.5
                PX(5) = PX(1) : PY(5) = PY(1)
                LineGOB(PX, PY, 1, 5, 0, 10 * (i Mod 2 + 1), 0, 0)
            Next
        End If
        If fm.Chk_GuideLine_A.Checked = True Then
            For i As Integer = 0 To N
                GuideLine(AX(i), 1)
            Next
            GuideLine(AY(0), 0)
            GuideLine(AY(1), 0)
        End If
        If fm.Chk_CutLine_A.Checked = True Then 外角裁切線(AX(0), AY(0), AX(N), AY(1))
        If fm.Chk_Dimension_A.Checked = True Then
            DRAW.ActivePage.Layers(My.Resources.尺寸標示).Activate()
            For i As Integer = 0 To N - 1
                SizelineW1(AX(i), AY(1), AX(i + 1), (AY(1) + 1) / 2 + 1, 0)
            Next
            SizelineH1(AY(0), AX(N), AY(1), (AX(N) + 1) / 2 + 2, 0, 0)
            尺寸標示收起()
        End If
    End Sub

    ''' <summary>
    ''' Two cut marks at each corner of the box (X1, Y1)-(X2, Y2), on the 裁切線 layer, which is
    ''' then locked.
    ''' </summary>
    Public Sub 外角裁切線(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single)
        DRAW.ActivePage.Layers(My.Resources.裁切線).Activate()
        crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(X1, Y1, X1, Y1)
        四角裁切線(X1, Y1, X2, Y2)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        DRAW.ActivePage.Layers(My.Resources.裁切線).Editable = False
    End Sub

    ''' <summary>
    ''' The eight marks of 外角裁切線, into crv.
    ''' </summary>
    Public Sub 四角裁切線(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single)
        DrawLineArta1(X1, Y1, 0)
        DrawLineArta1(X1, Y1, 1)
        DrawLineArta1(X2, Y1, 0)
        DrawLineArta1(X2, Y1, 2)
        DrawLineArta1(X1, Y2 + 0.5, 3)
        DrawLineArta1(X1, Y2, 1)
        DrawLineArta1(X2, Y2 + 0.5, 3)
        DrawLineArta1(X2, Y2, 2)
    End Sub

    ''' <summary>
    ''' The 尺寸標示 layer is hidden, locked and not printed once the dimensions are on it.
    ''' </summary>
    Public Sub 尺寸標示收起()
        With DRAW.ActivePage.Layers(My.Resources.尺寸標示)
            .Editable = False
            .Printable = False
            .Visible = False
        End With
    End Sub
End Module
