' Traces a closed outline W wide and centred on X. At the centre it dips by a notch of depth h,
' straight runs lead to rounded ends, and the far edge lies h away from Y. It builds ten points,
' appends each rounded piece as its own subpath on the shared crv, and passes straight spans by
' index pair to LineGO1. UpDn = 0 and any other value give mirror images across Y.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module mainModule

    '蝴蝶動
    Public Sub 蝴蝶動標準型(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal h As Single, ByVal UpDn As Integer)
        ' Only indices 0 to 9 are filled; point 9 repeats point 0 so the last span closes the
        ' outline.
        Dim Px(20) As Single
        Dim Py(20) As Single
        ' 夾 is half of h and is the rounding size at each end; 寬 is the straight run left over
        ' once the notch and end rounding fill half of W.
        Dim 夾 As Single
        Dim 寬 As Single
        夾 = h / 2
        寬 = W / 2 - h - 夾
        If UpDn = 0 Then
            ' Worked case with W=20 and h=4 (夾=2, 寬=4), x offsets from X: P0 -4, P1 0 (Y+4), P2 4,
            ' P3 8, P4 10 (Y-2), P5 8 (Y-4), P6 -8, P7 -10, P8 -8, so the span is exactly X-10 to
            ' X+10.
            Px(0) = X - h
            Py(0) = Y
            Px(1) = Px(0) + h
            Py(1) = Py(0) + h
            Px(2) = Px(1) + h
            Py(2) = Py(1) - h
            Px(3) = Px(2) + 寬
            Py(3) = Py(2)
            Px(4) = Px(3) + 夾
            Py(4) = Py(3) - 夾
            Px(5) = Px(4) - 夾
            Py(5) = Py(4) - 夾
            ' Stepping back by W - h across the far edge lands P6 where the left end rounding
            ' starts.
            Px(6) = Px(5) - (W - h)
            Py(6) = Py(5)
            Px(7) = Px(6) - 夾
            Py(7) = Py(6) + 夾
            Px(8) = Px(7) + 夾
            Py(8) = Py(7) + 夾
            Px(9) = Px(0)
            Py(9) = Py(0)
            With crv.CreateSubPath(Px(0), Py(0))
                ' The control point sits at the corner between the two ends, so each piece bends
                ' around that corner.
                .AppendCurveSegment2(Px(1), Py(1), Px(0), Py(0) + h, Px(1), Py(1))
            End With
            With crv.CreateSubPath(Px(1), Py(1))
                .AppendCurveSegment2(Px(2), Py(2), Px(1) + h, Py(1), Px(2), Py(2))
            End With
            LineGO1(Px, Py, 2, 3, 0)
            With crv.CreateSubPath(Px(3), Py(3))
                .AppendCurveSegment2(Px(4), Py(4), Px(3) + 夾, Py(3), Px(4), Py(4))
            End With
            With crv.CreateSubPath(Px(4), Py(4))
                .AppendCurveSegment2(Px(5), Py(5), Px(4), Py(4) - 夾, Px(5), Py(5))
            End With
            LineGO1(Px, Py, 5, 6, 0)
            With crv.CreateSubPath(Px(6), Py(6))
                .AppendCurveSegment2(Px(7), Py(7), Px(6) - 夾, Py(6), Px(7), Py(7))
            End With
            With crv.CreateSubPath(Px(7), Py(7))
                .AppendCurveSegment2(Px(8), Py(8), Px(7), Py(7) + 夾, Px(8), Py(8))
            End With
            LineGO1(Px, Py, 8, 9, 0)
        Else
            ' Same x values as the UpDn = 0 branch with every Y offset negated, so the notch and
            ' far edge sit on the opposite side of Y.
            Px(0) = X - h
            Py(0) = Y
            Px(1) = Px(0) + h
            Py(1) = Py(0) - h
            Px(2) = Px(1) + h
            Py(2) = Py(1) + h
            Px(3) = Px(2) + 寬
            Py(3) = Py(2)
            Px(4) = Px(3) + 夾
            Py(4) = Py(3) + 夾
            Px(5) = Px(4) - 夾
            Py(5) = Py(4) + 夾
            Px(6) = Px(5) - (W - h)
            Py(6) = Py(5)
            Px(7) = Px(6) - 夾
            Py(7) = Py(6) - 夾
            Px(8) = Px(7) + 夾
            Py(8) = Py(7) - 夾
            Px(9) = Px(0)
            Py(9) = Py(0)
            With crv.CreateSubPath(Px(0), Py(0))
                .AppendCurveSegment2(Px(1), Py(1), Px(0), Py(0) - h, Px(1), Py(1))
            End With
            With crv.CreateSubPath(Px(1), Py(1))
                .AppendCurveSegment2(Px(2), Py(2), Px(1) + h, Py(1), Px(2), Py(2))
            End With
            LineGO1(Px, Py, 2, 3, 0)
            With crv.CreateSubPath(Px(3), Py(3))
                .AppendCurveSegment2(Px(4), Py(4), Px(3) + 夾, Py(3), Px(4), Py(4))
            End With
            With crv.CreateSubPath(Px(4), Py(4))
                .AppendCurveSegment2(Px(5), Py(5), Px(4), Py(4) + 夾, Px(5), Py(5))
            End With
            LineGO1(Px, Py, 5, 6, 0)
            With crv.CreateSubPath(Px(6), Py(6))
                .AppendCurveSegment2(Px(7), Py(7), Px(6) - 夾, Py(6), Px(7), Py(7))
            End With
            With crv.CreateSubPath(Px(7), Py(7))
                .AppendCurveSegment2(Px(8), Py(8), Px(7), Py(7) - 夾, Px(8), Py(8))
            End With
            LineGO1(Px, Py, 8, 9, 0)
        End If
    End Sub
End Module
