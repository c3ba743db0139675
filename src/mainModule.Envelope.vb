''' <summary>
''' Envelopes: a W x H body with a flap on each edge, the edges taken anticlockwise from the bottom
''' (0 bottom, 1 right, 2 top, 3 left). Flap K is D(K) deep and its outer edge ends R(K) in from
''' each end of its fold: R = D cuts the ends in at 45 degrees, R = half the edge makes a point.
''' D(K) = 0 leaves edge K a cut, with no flap and no fold.
''' </summary>
Partial Module mainModule
    ''' <summary>
    ''' Makes the page, the flat plan plus 1 each side with its lower-left corner at (1, 1), then
    ''' draws the cut outline, the folds, and the options checked on the design window.
    ''' </summary>
    Public Sub 信封繪製(ByVal fm As frmBase, ByVal W As Single, ByVal H As Single, ByVal D() As Single, ByVal R() As Single)
        Dim AX() As Single = {1 + D(3), 1 + D(3) + W}
        Dim AY() As Single = {1 + D(0), 1 + D(0) + H}
        Dim X2 As Single = AX(1) + D(1)
        Dim Y2 As Single = AY(1) + D(2)
        Dim L() As Single = {W, H, W, H}
        Dim PX(12), PY(12) As Single
        Dim N As Short = 0
        SetNewPage()
        doc1.MasterPage.SetSize(X2 + 1, Y2 + 1)
        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
        crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        信封點(AX, AY, 0, 0, 0, PX(0), PY(0))
        For K As Integer = 0 To 3
            If D(K) > 0 Then
                N += 1 : 信封點(AX, AY, K, R(K), D(K), PX(N), PY(N))
                If 2 * R(K) <> L(K) Then N += 1 : 信封點(AX, AY, K, L(K) - R(K), D(K), PX(N), PY(N))
            End If
            N += 1 : 信封點(AX, AY, K, L(K), 0, PX(N), PY(N))
        Next
        LineGO1(PX, PY, 0, N, 0)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        SetOutLineColor(0, sX)

        crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        For K As Integer = 0 To 3
            If D(K) > 0 Then
                信封點(AX, AY, K, 0, 0, PX(1), PY(1))
                信封點(AX, AY, K, L(K), 0, PX(2), PY(2))
                LineGO1(PX, PY, 1, 2, 1)
            End If
        Next
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Name = "Dstr_Boxk_Line"
        SetOutLineColor(1, sX)

        If fm.Chk_Buld_A.Checked = True Then
            ' The body, 0.5 past its cut edges; then each flap with its cut edges 0.5 further out,
            ' so its fold runs E further at each end and its outer edge is D + 0.5 deep.
            DRAW.ActivePage.Layers(My.Resources.製稿圖層).Activate()
            PX(1) = AX(0) - If(D(3) > 0, 0, 0.5) : PY(1) = AY(0) - If(D(0) > 0, 0, 0.5)
            PX(3) = AX(1) + If(D(1) > 0, 0, 0.5) : PY(3) = AY(1) + If(D(2) > 0, 0, 0.5)
            PX(2) = PX(3) : PY(2) = PY(1)
            PX(4) = PX(1) : PY(4) = PY(3)
            PX(5) = PX(1) : PY(5) = PY(1)
            LineGOB(PX, PY, 1, 5, 0, 10, 0, 0)
            For K As Integer = 0 To 3
                If D(K) > 0 Then
                    Dim E As Single = 0.5 * Math.Sqrt(R(K) ^ 2 + D(K) ^ 2) / D(K)
                    Dim A As Single = (D(K) + 0.5) * R(K) / D(K) - E
                    信封點(AX, AY, K, -E, 0, PX(1), PY(1))
                    信封點(AX, AY, K, A, D(K) + 0.5, PX(2), PY(2))
                    信封點(AX, AY, K, L(K) - A, D(K) + 0.5, PX(3), PY(3))
                    信封點(AX, AY, K, L(K) + E, 0, PX(4), PY(4))
                    PX(5) = PX(1) : PY(5) = PY(1)
                    LineGOB(PX, PY, 1, 5, 0, 20, 0, 0)
                End If
            Next
        End If
        If fm.Chk_GuideLine_A.Checked = True Then
            GuideLine(AX(0), 1) : GuideLine(AX(1), 1)
            GuideLine(AY(0), 0) : GuideLine(AY(1), 0)
            If D(0) > 0 Then GuideLine(1, 0)
            If D(1) > 0 Then GuideLine(X2, 1)
            If D(2) > 0 Then GuideLine(Y2, 0)
            If D(3) > 0 Then GuideLine(1, 1)
        End If
        If fm.Chk_CutLine_A.Checked = True Then 外角裁切線(1, 1, X2, Y2)
        If fm.Chk_Dimension_A.Checked = True Then
            DRAW.ActivePage.Layers(My.Resources.尺寸標示).Activate()
            SizelineW1(AX(0), AY(1), AX(1), (Y2 + 1) / 2 + 1, 0)
            SizelineH1(AY(0), X2, AY(1), (X2 + 1) / 2 + 2, 0, 0)
            If D(2) > 0 Then SizelineH1(AY(1), X2, Y2, (X2 + 1) / 2 + 2, 0, 0)
            尺寸標示收起()
        End If
    End Sub

    ''' <summary>
    ''' Sets X, Y to body corner K (anticlockwise from the lower left) moved A along edge K, towards
    ''' corner K + 1, and B out of the body.
    ''' </summary>
    Private Sub 信封點(ByVal AX() As Single, ByVal AY() As Single, ByVal K As Integer, ByVal A As Single, ByVal B As Single, ByRef X As Single, ByRef Y As Single)
        Dim CX() As Integer = {0, 1, 1, 0}
        Dim CY() As Integer = {0, 0, 1, 1}
        Dim TX() As Integer = {1, 0, -1, 0}
        Dim TY() As Integer = {0, 1, 0, -1}
        X = AX(CX(K)) + A * TX(K) + B * TY(K)
        Y = AY(CY(K)) + A * TY(K) - B * TX(K)
    End Sub
End Module
