''' <summary>
''' Builds the outline pieces of a flat box layout (tongues, sockets, ears, lid flaps, arcs, peaks).
''' Each routine computes corner points from an origin and sizes, then hands them on: straight runs
''' go to LineGO1, rounded corners to LeftRadianNew, and curves to crv.CreateSubPath with
''' AppendCurveSegment2. Points live in local arrays indexed in drawing order, so each LineGO1(a, b,
''' from, to, 0) call takes one contiguous index range. Several routines write anchor points into
''' the shared DrawStar1.Kline_X and Kline_Y for the caller, and a later routine that sets the same
''' entries replaces them. Some routines exchange the two arrays in their draw calls, which mirrors
''' the shape across the diagonal. 取得糊邊尺寸 alone draws nothing and only maps a depth to a size.
''' </summary>
Module 零件
    ''本子，KL，母孔
    Sub 母子扣(ByVal x As Single, ByVal y As Single, ByVal SL As Single, ByVal SH As Single, ByVal Walensize As Single,
               ByVal TonW As Single, ByVal TonH As Single, ByVal tonWD As Single, ByVal tonWH As Single, ByVal UporDown As Integer)
        ' R is half of TonH, and LeftRadianNew is called with radius R between points that sit R
        ' apart in each axis. With UporDown = 0 the tongue rises from (x, y): up TonH, a corner, a
        ' run of tonWD - 2R, a corner, then straight back down to y. Example: TonH 4 and tonWD 20
        ' at the origin give R 2, a top run from (2, 6) to (18, 6) and the closing side at x 20.
        ' The tongue is therefore tonWD wide and TonH + R tall.
        Dim R As Single
        Dim cx(15), cy(15) As Single
        Dim Boxcx(10), Boxcy(10) As Single
        R = TonH / 2
        If UporDown = 0 Then
            cx(1) = x : cy(1) = y
            cx(2) = cx(1) : cy(2) = cy(1) + TonH
            LineGO1(cx, cy, 1, 2, 0)
            cx(3) = cx(2) : cy(3) = cy(2)
            LeftRadianNew(cx(3), cy(3), R, 0, 0, 0)
            cx(5) = cx(3) + R : cy(5) = cy(3) + R
            cx(6) = cx(5) + tonWD - R * 2 : cy(6) = cy(5)
            LineGO1(cx, cy, 5, 6, 0)
            LeftRadianNew(cx(6), cy(6), R, 0, 1, 1)
            cx(10) = cx(6) + R : cy(10) = cy(6) - R
            cx(11) = cx(10) : cy(11) = cy(1)
            LineGO1(cx, cy, 10, 11, 0)
        Else
            ' Any other UporDown draws a downward socket inside an edge of total width SL. It runs
            ' flat, steps up Walensize on a diagonal, dips, steps back down and runs flat again.
            ' Both flat runs are (SL - tonWD) / 2 - Walensize long, so the parts add to SL.
            ' Example: SL 60, tonWD 20, Walensize 3 and TonH 4 at the origin give Boxcx 0, 17, 20
            ' (raised to 3). The dip runs from 20 to 40 and reaches y -1, then 43 is back at y 0
            ' and the edge ends at 60.
            Boxcx(0) = x : Boxcy(0) = y
            Boxcx(1) = x + (SL - tonWD) / 2 - Walensize : Boxcy(1) = Boxcy(0)
            Boxcx(2) = Boxcx(1) + Walensize : Boxcy(2) = Boxcy(1) + Walensize
            LineGO1(Boxcx, Boxcy, 0, 2, 0)
            cx(1) = Boxcx(2) : cy(1) = Boxcy(2)
            ' The dip goes down R, rounds a corner and, after the level run, rounds back up, so
            ' its floor sits 2R, that is TonH, below cy(1).
            cx(2) = cx(1) : cy(2) = cy(1) - R
            LineGO1(cx, cy, 1, 2, 0)
            cx(3) = cx(2) + R : cy(3) = cy(2) - R
            LeftRadianNew(cx(3), cy(3), R, 0, 3, 0)
            cx(5) = cx(3) : cy(5) = cy(3)
            cx(6) = cx(5) + tonWD - R * 2 : cy(6) = cy(5)
            LineGO1(cx, cy, 5, 6, 0)
            ' This corner is placed at the run's end shifted by R in both axes, while the first
            ' corner was placed at the run's start point.
            LeftRadianNew(cx(6) + R, cy(6) + R, R, 0, 2, 2)
            cx(10) = cx(6) + R : cy(10) = cy(6) + R
            ' cy(11) returns to cy(1), the raised shoulder height, so the dip width cx(11) - cx(1)
            ' equals R + (tonWD - 2R) + R, that is tonWD.
            cx(11) = cx(10) : cy(11) = cy(1)
            LineGO1(cx, cy, 10, 11, 0)
            Boxcx(3) = cx(11) : Boxcy(3) = cy(11)
            Boxcx(4) = Boxcx(3) + Walensize : Boxcy(4) = Boxcy(3) - Walensize
            Boxcx(5) = Boxcx(4) + (SL - tonWD) / 2 - Walensize : Boxcy(5) = Boxcy(4)
            LineGO1(Boxcx, Boxcy, 3, 5, 0)
            插孔(cx(1) + (tonWD - TonW) / 2, cy(1) - Walensize, TonW, Walensize, 0)
            ' Kline entries 1 to 4 record the dip start, the two ends of the TonW span and the dip
            ' end, all at shoulder height.
            DrawStar1.Kline_X(1) = cx(1) : DrawStar1.Kline_Y(1) = cy(1)
            DrawStar1.Kline_X(2) = cx(1) + (tonWD - TonW) / 2 : DrawStar1.Kline_Y(2) = cy(1)
            DrawStar1.Kline_X(3) = cx(1) + (tonWD - TonW) / 2 + TonW : DrawStar1.Kline_Y(3) = cy(1)
            DrawStar1.Kline_X(4) = Boxcx(3) : DrawStar1.Kline_Y(4) = Boxcy(3)
        End If
    End Sub
    '舌扣3   2016/1/15  向上扣及向下扣
    Sub 舌扣三(ByVal X As Single, ByVal Y As Single, ByVal TonW As Single, ByVal TonH As Single, ByVal P_dh As Single, ByVal UpDn As Short)
        ' Draws a tongue of depth TonH whose outer width from point 1 to point 6 is TonW + 2·P_dh,
        ' with sloped sides joined to the flat end by two curves. UpDn 0 builds toward smaller y,
        ' 1 toward larger y, and 2 lays it along x with TonW along y. a is a fifth of TonH. The
        ' result of 三角型底邊 shifts points 2 and 5 sideways.
        Dim a As Single
        Dim Lx(30), Ly(30) As Single
        Dim cx(10), cy(10) As Single
        a = TonH / 5
        Dim AngleL_1 As Single
        AngleL_1 = 三角型底邊(TonH / 4, TonH - P_dh * 2, a)
        Select Case UpDn
            Case 0
                Lx(0) = X : Ly(0) = Y
                ' Worked case 0 with X 0, Y 0, TonH 10, P_dh 0.5 and TonW 30: a is 2, point 1 is
                ' (-1, -1), point 3 (3.5, -10), point 4 (25.5, -10) and point 6 (30, -1). Ly(3) is
                ' Y - (TonH - a) - a, so the flat end always lies TonH from Y.
                Lx(1) = Lx(0) - P_dh * 2 : Ly(1) = Ly(0) - P_dh * 2
                Lx(2) = Lx(1) + (TonH / 4 - AngleL_1) : Ly(2) = Ly(0) - (TonH - a)
                Lx(3) = Lx(1) + (TonH / 4 + a) : Ly(3) = Ly(2) - a
                Lx(4) = Lx(3) + TonW + P_dh * 2 - (TonH / 4 + a) * 2 : Ly(4) = Ly(3)
                Lx(5) = Lx(4) + a + AngleL_1 : Ly(5) = Ly(2)
                Lx(6) = Lx(4) + a + TonH / 4 : Ly(6) = Ly(1)
                Lx(7) = Lx(6) - P_dh * 2 : Ly(7) = Ly(0)
                ' Each curve starts its own subpath, at point 2 or point 5, and ends at point 3 or
                ' point 4, where the straight runs resume.
                LineGO1(Lx, Ly, 0, 2, 0)
                cx(0) = Lx(3) - (Lx(3) - Lx(2)) / 3 : cy(0) = Ly(3) - (Ly(3) - Ly(2)) / 3
                cx(1) = Lx(1) + TonH / 4 : cy(1) = Ly(3)
                cx(3) = Lx(2) + (Lx(3) - Lx(2)) / 3 : cy(3) = Ly(2) + (Ly(3) - Ly(2)) / 3
                cx(4) = Lx(2) : cy(4) = Ly(2)
                With crv.CreateSubPath(Lx(2), Ly(2))
                    ' The first control point lies level with point 3, TonH / 4 in from point 1,
                    ' and the second control point is point 3 itself.
                    .AppendCurveSegment2(Lx(3), Ly(3), cx(1), cy(1), Lx(3), Ly(3))
                End With
                LineGO1(Lx, Ly, 3, 4, 0)
                cx(0) = Lx(5) - (Lx(5) - Lx(4)) / 3 : cy(0) = Ly(5) - (Ly(5) - Ly(4)) / 3
                cx(1) = Lx(6) - TonH / 4 : cy(1) = Ly(3)
                cx(3) = Lx(5) - (Lx(5) - Lx(4)) / 3 : cy(3) = Ly(4) + (Ly(5) - Ly(4)) / 3
                cx(4) = Lx(4) : cy(4) = Ly(4)
                With crv.CreateSubPath(Lx(5), Ly(5))
                    ' This curve runs from point 5 back to point 4, the reverse of the first, with
                    ' its first control point level with point 4.
                    .AppendCurveSegment2(Lx(4), Ly(4), cx(3), cy(4), Lx(4), Ly(4))
                End With
                LineGO1(Lx, Ly, 5, 7, 0)
                Lx(8) = Lx(0) : Ly(8) = Ly(0)
                Lx(9) = Lx(7) : Ly(9) = Ly(7)
                ' Kline 1 and 2 take the tongue's base points 0 and 7; Lx(8) and Lx(9) copy the
                ' same two points.
                DrawStar1.Kline_X(1) = Lx(0) : DrawStar1.Kline_Y(1) = Ly(0) : DrawStar1.Kline_X(2) = Lx(7) : DrawStar1.Kline_Y(2) = Ly(7)
            Case 1
                Lx(0) = X : Ly(0) = Y
                ' Case 1 is case 0 reflected in y: every y offset changes sign and the x values
                ' stay the same.
                Lx(1) = Lx(0) - P_dh * 2 : Ly(1) = Ly(0) + P_dh * 2
                Lx(2) = Lx(1) + (TonH / 4 - AngleL_1) : Ly(2) = Ly(0) + (TonH - a)
                Lx(3) = Lx(1) + (TonH / 4 + a) : Ly(3) = Ly(2) + a
                Lx(4) = Lx(3) + TonW + P_dh * 2 - (TonH / 4 + a) * 2 : Ly(4) = Ly(3)
                Lx(5) = Lx(4) + a + AngleL_1 : Ly(5) = Ly(2)
                Lx(6) = Lx(4) + a + TonH / 4 : Ly(6) = Ly(1)
                Lx(7) = Lx(6) - P_dh * 2 : Ly(7) = Ly(0)
                LineGO1(Lx, Ly, 0, 2, 0)
                cx(0) = Lx(3) - (Lx(3) - Lx(2)) / 3 : cy(0) = Ly(3) - (Ly(3) - Ly(2)) / 3
                cx(1) = Lx(1) + TonH / 4 : cy(1) = Ly(3)
                cx(3) = Lx(2) + (Lx(3) - Lx(2)) / 3 : cy(3) = Ly(2) + (Ly(3) - Ly(2)) / 3
                cx(4) = Lx(2) : cy(4) = Ly(2)
                With crv.CreateSubPath(Lx(2), Ly(2))
                    ' Here the first control point sits a third of the way from point 2 toward
                    ' point 3 in x, at point 3's height.
                    .AppendCurveSegment2(Lx(3), Ly(3), cx(3), Ly(3), Lx(3), Ly(3))
                End With
                LineGO1(Lx, Ly, 3, 4, 0)
                ' Unlike case 0, the second curve runs forward from point 4 to point 5, controlled
                ' from a third of the way back from point 5, at point 4's height.
                With crv.CreateSubPath(Lx(4), Ly(4))
                    .AppendCurveSegment2(Lx(5), Ly(5), Lx(5) - (Lx(5) - Lx(4)) / 3, Ly(4), Lx(5), Ly(5))
                End With
                LineGO1(Lx, Ly, 5, 7, 0)
                cx(0) = Lx(5) - (Lx(5) - Lx(4)) / 3 : cy(0) = Ly(5) - (Ly(5) - Ly(4)) / 3
                cx(1) = Lx(6) - TonH / 4 : cy(1) = Ly(3)
                cx(3) = Lx(4) + (Lx(5) - Lx(4)) / 3 : cy(3) = Ly(4) - (Ly(5) - Ly(4)) / 3
                cx(4) = Lx(4) : cy(4) = Ly(4)
                Lx(8) = Lx(0) : Ly(8) = Ly(0)
                Lx(9) = Lx(7) : Ly(9) = Ly(7)
                DrawStar1.Kline_X(1) = Lx(0) : DrawStar1.Kline_Y(1) = Ly(0) : DrawStar1.Kline_X(2) = Lx(7) : DrawStar1.Kline_Y(2) = Ly(7)
            Case 2
                Lx(0) = X : Ly(0) = Y
                ' Case 2 lays the tongue along x. Point 1 steps +2·P_dh in both axes, the flat end
                ' lies at Lx(1) + TonH, point 6 sits at Y - TonW - 2·P_dh and point 7 at Y - TonW.
                Lx(1) = Lx(0) + P_dh * 2 : Ly(1) = Ly(0) + P_dh * 2
                Lx(2) = Lx(1) + (TonH - a) : Ly(2) = Ly(0) - (TonH / 4 - AngleL_1)
                Lx(3) = Lx(2) + a : Ly(3) = Ly(2) - (TonH / 4 - AngleL_1)
                Lx(6) = Lx(1) : Ly(6) = Ly(0) - TonW - P_dh * 2
                Lx(5) = Lx(2) : Ly(5) = Ly(6) + (TonH / 4 - AngleL_1)
                Lx(4) = Lx(3) : Ly(4) = Ly(5) + a
                Lx(7) = Lx(0) : Ly(7) = Ly(0) - TonW
                LineGO1(Lx, Ly, 0, 2, 0)
                cx(0) = Lx(3) + (Ly(3) - Ly(2)) / 3 : cy(0) = Ly(3) + (Lx(3) - Lx(2)) / 3
                cx(1) = Lx(3) : cy(1) = Ly(3) - TonH / 4
                cx(3) = Lx(2) - (Ly(3) - Ly(2)) / 3 : cy(3) = Ly(2) - (Lx(3) - Lx(2)) / 3
                cx(4) = Lx(2) : cy(4) = Ly(2)
                With crv.CreateSubPath(Lx(2), Ly(2))
                    ' The control point keeps point 3's x and lies a / 3 past point 2 in the
                    ' direction of smaller y.
                    .AppendCurveSegment2(Lx(3), Ly(3), cx(1), Ly(2) - a / 3, Lx(3), Ly(3))
                End With
                LineGO1(Lx, Ly, 3, 4, 0)
                cx(0) = Lx(5) - (Lx(5) - Lx(4)) / 3 : cy(0) = Ly(5) - (Ly(5) - Ly(4)) / 3
                cx(1) = Lx(6) - TonH / 4 : cy(1) = Ly(3)
                cx(3) = Lx(5) + (Lx(5) - Lx(4)) / 3 : cy(3) = Ly(4) + (Ly(5) - Ly(4)) / 3
                cx(4) = Lx(4) : cy(4) = Ly(4)
                With crv.CreateSubPath(Lx(5), Ly(5))
                    ' The mirror curve takes point 4's x for its control point and lies a / 3 past
                    ' point 5 toward larger y.
                    .AppendCurveSegment2(Lx(4), Ly(4), Lx(4), Ly(5) + a / 3, Lx(4), Ly(4))
                End With
                LineGO1(Lx, Ly, 5, 7, 0)
                Lx(8) = Lx(0) : Ly(8) = Ly(0)
                Lx(9) = Lx(7) : Ly(9) = Ly(7)
                DrawStar1.Kline_X(1) = Lx(0) : DrawStar1.Kline_Y(1) = Ly(0) : DrawStar1.Kline_X(2) = Lx(7) : DrawStar1.Kline_Y(2) = Ly(7)

        End Select


    End Sub
    ''半圓弧
    Sub 半圓(ByRef Rad_X1 As Single, ByRef Rad_Y1 As Single, ByRef RadiusLong As Single, ByRef RL As Short, ByRef Direction As Short)
        ''  RL rotation  0-3方向  0-5大小切割
        Dim i, cx, rx, ry, mx, rys, rxs, ryb, ryc, rxe, rye As Single
        ' i is a fixed multiple of RadiusLong / 2 and serves as the control point offset in cases
        ' 0, 4 and 5, and also in cases 1 to 3 through rys when Direction is not 0.
        i = Math.Abs(Math.Tan(90) * (RadiusLong / 2))

        ' Direction 0 sets mx to RadiusLong and leaves cx and rys at 0; any other value sets ry to
        ' RadiusLong and rys to i. Only cases 1, 2 and 3 read these values.
        If Direction = 0 Then mx = RadiusLong : ry = 0 Else cx = 0 : rys = i : mx = 0 : ry = RadiusLong
        ' RL picks the end point relative to the start: case 0 ends at (X + RadiusLong, Y), cases
        ' 1 and 4 at (X + RadiusLong, Y - RadiusLong), cases 2 and 5 at (X - RadiusLong, Y -
        ' RadiusLong), and case 3 at (X - RadiusLong, Y + RadiusLong).
        Select Case RL
            Case 0
                ' Case 0 is the only case with its own end control point. Both control points are
                ' offset +i in y from the start and the end. Example: RadiusLong 4 ends at (X + 4,
                ' Y), with controls at (X, Y + i) and (X + 4, Y + i).
                rx = Rad_X1 : ryc = Rad_Y1 + i
                rxs = Rad_X1 + RadiusLong : ryb = Rad_Y1
                rxe = rxs : rye = ryb + i
            Case 1
                rx = Rad_X1 + RadiusLong : ryc = Rad_Y1 - rys
                rxs = Rad_X1 + RadiusLong : ryb = Rad_Y1 - RadiusLong
            Case 2
                rxs = Rad_X1 - RadiusLong : ryb = Rad_Y1 - RadiusLong
                ' With Direction 0 the control point is (X + RadiusLong, Y), level with the start;
                ' otherwise it is (X, Y - RadiusLong + i).
                rx = Rad_X1 + (mx - cx) : ryc = Rad_Y1 - (ry - rys)
            Case 3
                rx = Rad_X1 - RadiusLong - cx : ryc = Rad_Y1 + rys
                rxs = Rad_X1 - RadiusLong : ryb = Rad_Y1 + RadiusLong
            Case 4
                rxs = Rad_X1 + RadiusLong : ryb = Rad_Y1 - RadiusLong
                ' Cases 4 and 5 put the control point at the end's y. Case 4 places it at X +
                ' RadiusLong - i, and case 5 at X - i.
                rx = rxs - i : ryc = ryb
            Case 5
                rxs = Rad_X1 - RadiusLong : ryb = Rad_Y1 - RadiusLong
                rx = rxs + (RadiusLong - i) : ryc = ryb
        End Select
        ' Outside case 0 the end control point sits on the end point, as in 標準圓弧.
        If RL <> 0 Then rxe = rxs : rye = ryb
        With crv.CreateSubPath(Rad_X1, Rad_Y1)
            .AppendCurveSegment2(rxs, ryb, rx, ryc, rxe, rye)
        End With

    End Sub
    ''標準角度圓弧 2015/12/12
    Sub 標準圓弧(ByRef Rad_X1 As Single, ByRef Rad_Y1 As Single, ByRef R As Single, ByRef RL As Short)
        ' Cases 0 to 3 each draw one curve from (Rad_X1, Rad_Y1) to the point R away in both axes.
        ' The first control point sits at a corner of the R by R square and the second on the end
        ' point, which gives a single bend. Example: R 2 with case 0 from (10, 10) ends at (8, 8)
        ' with control (8, 10), so the curve leaves along x and arrives along y.
        Dim rc1x, rc1y, rc2x, rc2y, rc3x, rc3y As Single
        ' Cases 0 and 2 end at (X - R, Y - R), and cases 1 and 3 at (X + R, Y - R). Cases 0 and 1
        ' take their control point level with the start, while cases 2 and 3 take it on the
        ' start's x.
        Select Case RL
            Case 0
                rc1x = Rad_X1 - R : rc1y = Rad_Y1 - R
                rc2x = Rad_X1 - R : rc2y = Rad_Y1
                rc3x = rc1x : rc3y = rc1y
                crv.CreateSubPath(Rad_X1, Rad_Y1).AppendCurveSegment2(rc1x, rc1y, rc2x, rc2y, rc3x, rc3y)
            Case 1
                rc1x = Rad_X1 + R : rc1y = Rad_Y1 - R
                rc2x = Rad_X1 + R : rc2y = Rad_Y1
                rc3x = rc1x : rc3y = rc1y
                crv.CreateSubPath(Rad_X1, Rad_Y1).AppendCurveSegment2(rc1x, rc1y, rc2x, rc2y, rc3x, rc3y)
            Case 2
                rc1x = Rad_X1 - R : rc1y = Rad_Y1 - R
                rc2x = Rad_X1 : rc2y = Rad_Y1 - R
                rc3x = rc1x : rc3y = rc1y
                crv.CreateSubPath(Rad_X1, Rad_Y1).AppendCurveSegment2(rc1x, rc1y, rc2x, rc2y, rc3x, rc3y)
            Case 3
                rc1x = Rad_X1 + R : rc1y = Rad_Y1 - R
                rc2x = Rad_X1 : rc2y = rc1y
                rc3x = rc1x : rc3y = rc1y
                crv.CreateSubPath(Rad_X1, Rad_Y1).AppendCurveSegment2(rc1x, rc1y, rc2x, rc2y, rc3x, rc3y)
            Case 4
                rc2x = Rad_X1 + R : rc2y = Rad_Y1 - R
                rc1x = rc2x : rc1y = rc2y
            Case 5
                rc2x = Rad_X1 - R : rc2y = Rad_Y1 - R
                rc1x = rc2x + R : rc1y = rc2y
        End Select
    End Sub
    ''' <summary>
    ''' Passes a three-point peak of width W to LineGO1, with the apex W / 2 along the base and W /
    ''' 2 off it: RL 0 offsets the apex +W / 2 in y and RL 1 offsets it -W / 2. Example: X 0, Y 0, W
    ''' 6 and RL 0 give (0, 0), (3, 3), (6, 0). Any other RL leaves all three points at (0, 0).
    ''' </summary>
    Sub 三角形(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal RL As Integer)
        Dim R As Single
        Dim cx(30), cy(30) As Single
        R = W / 2
        Select Case RL
            Case 0
                cx(0) = X : cy(0) = Y
                cx(1) = cx(0) + R : cy(1) = cy(0) + R
                cx(2) = cx(0) + W : cy(2) = cy(0)
            Case 1
                cx(0) = X : cy(0) = Y
                cx(1) = cx(0) + R : cy(1) = cy(0) - R
                cx(2) = cx(0) + W : cy(2) = cy(0)
            Case 2
        End Select
        LineGO1(cx, cy, 0, 2, 0)
    End Sub
    ''雙躁超人+雙母子扣 2016/5/2
    Sub 雙母子扣(ByVal x As Single, ByVal y As Single, ByVal SL As Single, ByVal SH As Single, ByVal Walensize As Single,
               ByVal TonW As Single, ByVal TonH As Single, ByVal tonWD As Single, ByVal tonWH As Single, ByVal UporDown As Integer)
        ' UporDown = 0 shows a message box and then builds the same raised tongue as 母子扣, with R =
        ' TonH / 2.
        Dim R As Single
        Dim cx(15), cy(15) As Single
        Dim Boxcx(10), Boxcy(10) As Single
        R = TonH / 2
        If UporDown = 0 Then
            MsgBox("未修改")
            cx(1) = x : cy(1) = y
            cx(2) = cx(1) : cy(2) = cy(1) + TonH
            LineGO1(cx, cy, 1, 2, 0)
            cx(3) = cx(2) : cy(3) = cy(2)
            LeftRadianNew(cx(3), cy(3), R, 0, 0, 0)
            cx(5) = cx(3) + R : cy(5) = cy(3) + R
            cx(6) = cx(5) + tonWD - R * 2 : cy(6) = cy(5)
            LineGO1(cx, cy, 5, 6, 0)
            LeftRadianNew(cx(6), cy(6), R, 0, 1, 1)
            cx(10) = cx(6) + R : cy(10) = cy(6) - R
            cx(11) = cx(10) : cy(11) = cy(1)
            LineGO1(cx, cy, 10, 11, 0)
        Else
            ''往上
            cx(1) = x : cy(1) = y
            ' The upward branch starts the dip straight at (x, y) with no shoulder runs. Example:
            ' TonH 4 and tonWD 20 at the origin go down to (0, -2), round to (2, -4), run to (18,
            ' -4), round back to (20, -2) and rise to (20, 0).
            cx(2) = cx(1) : cy(2) = cy(1) - R
            LineGO1(cx, cy, 1, 2, 0)
            cx(3) = cx(2) + R : cy(3) = cy(2) - R
            LeftRadianNew(cx(3), cy(3), R, 0, 3, 0)
            cx(5) = cx(3) : cy(5) = cy(3)
            cx(6) = cx(5) + tonWD - R * 2 : cy(6) = cy(5)
            LineGO1(cx, cy, 5, 6, 0)
            LeftRadianNew(cx(6) + R, cy(6) + R, R, 0, 2, 2)
            cx(10) = cx(6) + R : cy(10) = cy(6) + R
            cx(11) = cx(10) : cy(11) = cy(1)
            LineGO1(cx, cy, 10, 11, 0)
            插孔(cx(1) + (tonWD - TonW) / 2, cy(1) - Walensize, TonW, Walensize, 0)
            DrawStar1.Kline_X(1) = cx(1) : DrawStar1.Kline_Y(1) = cy(1)
            DrawStar1.Kline_X(2) = cx(1) + (tonWD - TonW) / 2 : DrawStar1.Kline_Y(2) = cy(1)
            DrawStar1.Kline_X(3) = cx(1) + (tonWD - TonW) / 2 + TonW : DrawStar1.Kline_Y(3) = cy(1)
            DrawStar1.Kline_X(4) = cx(11) : DrawStar1.Kline_Y(4) = cy(11)
        End If
    End Sub
    ''舌扣插孔
    Sub 舌扣插孔(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal T As Single, ByVal UP As Integer)
        ' UP 0 and 1 build a four-point trapezoid W wide whose sloped sides move T in both axes,
        ' offset +T or -T in y. Any other UP turns the shape along y, with the middle side T off
        ' in x. Example: W 10, T 1 and UP 0 from (0, 0) give (0, 0), (1, 1), (9, 1), (10, 0).
        Dim cx(10), cy(10) As Single
        Select Case UP
            Case 0
                cx(1) = X : cy(1) = Y
                cx(2) = cx(1) + T : cy(2) = cy(1) + T
                cx(3) = cx(1) + W - T : cy(3) = cy(2)
                cx(4) = cx(3) + T : cy(4) = cy(1)
            Case 1
                cx(1) = X : cy(1) = Y
                cx(2) = cx(1) + T : cy(2) = cy(1) - T
                cx(3) = cx(1) + W - T : cy(3) = cy(2)
                cx(4) = cx(3) + T : cy(4) = cy(1)
            Case Else
                cx(1) = X : cy(1) = Y
                cx(2) = cx(1) + T : cy(2) = cy(1) - T
                ' cy(4) is cy(3) - T, which lands at Y - W, so the turned form also spans W.
                cx(3) = cx(2) : cy(3) = cy(1) - (W - T)
                cx(4) = cx(1) : cy(4) = cy(3) - T
        End Select
        LineGO1(cx, cy, 1, 4, 0)
    End Sub
    ''' <summary>
    ''' Draws a handle tongue centred on X. A shoulder line runs from X - TonWd / 2, steps up BW to
    ''' the tongue's left side, and the tongue is W wide, with a matching shoulder out to X + TonWd
    ''' / 2. The tongue's sides run from Y - H - P_Depth to Y - P_Depth + H - R. Two corners of
    ''' radius R and a level top at Y - P_Depth + H finish it.
    ''' </summary>
    Function 提把舌扣(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal H As Single,
                    ByVal TonWd As Single, ByVal TonWH As Single, ByVal P_Depth As Single)
        Dim cx(10), cy(10) As Single
        Dim R As Single
        Dim f(10)
        Dim Lx(20), Ly(20) As Single
        Dim BW As Single
        ' R is a quarter of H but at most W / 3, so the top run W - 2R keeps at least a third of
        ' the width. Example: with H 12 and W 6, H / 4 is 3, which is above 2, so R becomes 2 and
        ' the top run is 2.
        R = H / 4
        If R > W / 3 Then R = W / 3
        BW = 0.5
        cx(0) = X - TonWd / 2 : cy(0) = Y
        cx(1) = cx(0) + BW : cy(1) = cy(0) + BW
        ' cx(2) works out to X - W / 2, the tongue's left side, so the shoulder meets the tongue
        ' at Y + BW.
        cx(2) = cx(1) + ((TonWd - W) / 2 - BW) : cy(2) = cy(1)
        LineGO1(cx, cy, 0, 2, 0)                            'P1~P2
        Lx(0) = X - W / 2 : Ly(0) = Y - H - P_Depth         'P4
        Lx(1) = Lx(0) : Ly(1) = Ly(0) + H                   'P10
        Lx(2) = Lx(0) : Ly(2) = Ly(1) + (H - R)             'P9
        LineGO1(Lx, Ly, 0, 2, 0)
        LeftRadianNew(Lx(2), Ly(2), R, 0, 0, 0)
        Lx(3) = Lx(2) + R : Ly(3) = Ly(2) + R
        Lx(4) = Lx(3) + W - R * 2 : Ly(4) = Ly(3)
        LineGO1(Lx, Ly, 3, 4, 0)
        LeftRadianNew(Lx(4), Ly(4), R, 0, 1, 1)
        Lx(5) = Lx(4) + R : Ly(5) = Ly(2)
        Lx(6) = Lx(5) : Ly(6) = Ly(1)       'p6
        Lx(7) = Lx(6) : Ly(7) = Ly(0)       'p5
        LineGO1(Lx, Ly, 5, 7, 0)
        Lx(8) = Lx(1) : Ly(8) = Ly(1)
        Lx(9) = Lx(6) : Ly(9) = Ly(6)
        ' Kline 1 and 2 mark the tongue sides at Y - P_Depth, and Kline 3 and 4 mark its ends at Y
        ' - H - P_Depth.
        DrawStar1.Kline_X(1) = Lx(1) : DrawStar1.Kline_Y(1) = Ly(1)
        DrawStar1.Kline_X(2) = Lx(6) : DrawStar1.Kline_Y(2) = Ly(6)
        Lx(10) = Lx(0) : Ly(10) = Ly(0)
        Lx(11) = Lx(7) : Ly(11) = Ly(7)
        DrawStar1.Kline_X(3) = Lx(0) : DrawStar1.Kline_Y(3) = Ly(0)
        DrawStar1.Kline_X(4) = Lx(7) : DrawStar1.Kline_Y(4) = Ly(7)
        cx(3) = Lx(6) : cy(3) = cy(1)
        ' The right shoulder mirrors the left: it runs level at Y + BW for (TonWd - W) / 2 - BW,
        ' then steps back down to Y at X + TonWd / 2.
        cx(4) = cx(3) + ((TonWd - W) / 2 - BW) : cy(4) = cy(3)
        cx(5) = cx(3) + (TonWd - W) / 2 : cy(5) = cy(0)
        LineGO1(cx, cy, 3, 5, 0)
        Return f(9)
    End Function
    ''2016/05/01 取得并更该糊边尺寸
    Function 取得糊邊尺寸(ByVal Dep As Single) As Single
        ' Maps a depth to a size in bands. 15 and up gives 3, from 8 up to 15 gives 2, above 5 and
        ' under 8 gives 1.7, and 2 to 5 inclusive gives 1.5. Anything below 2 gives Dep - 0.2.
        ' Examples: 15 gives 3, 8 gives 2, 5.5 gives 1.7, 5 gives 1.5 and 1 gives 0.8. A Dep of
        ' 0.2 or less gives zero or a negative value.
        If Dep >= 15 Then
            Return 3
        ElseIf Dep < 15 And Dep >= 8 Then
            Return 2
        ElseIf Dep < 8 And Dep > 5 Then
            Return 1.7
        ElseIf Dep <= 5 And Dep >= 2 Then
            Return 1.5
        Else
            Return Dep - 0.2
        End If
    End Function
    ''' <summary>
    ''' 22.盒耳
    ''' </summary>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <param name="EarSize1"></param>
    ''' <param name="BoxWidthSize"></param>
    ''' <param name="A_Size">A</param>
    ''' <param name="B_Size">B</param>
    ''' <param name="LR"></param>
    ''' <param name="Dh"></param>
    Sub BoxEarNew3(ByVal x As Single, ByVal y As Single, ByVal EarSize1 As Single, ByVal BoxWidthSize As Single,
                   ByVal A_Size As Single, ByVal B_Size As Single, ByVal LR As Short, ByVal Dh As Short)
        '-------------
        ' LR  1=左方  
        '2 下方  3=下方
        '  Dh=0 垂线  1=倒斜
        '-------------
        Dim Ix(12), Iy(12) As Single
        ' All sizes follow EarSize1 and B_Size. BH is the ear height, BW a fifth of it, BHa half
        ' of BW and BHb 0.6 of BW; KL_x, Bir_x and BoxThick scale B_Size. BHc is the offset of the
        ' curve's control point from point 5. An EarSize1 of 0 makes BHc 0 / 0, which is NaN in
        ' Single.
        Dim BW, BH As Single
        Dim BoxThick, Bir_x As Single
        Dim BHa, BHb, BHc, BHd, BHe, KL_x As Single
        BoxThick = B_Size * 2
        BH = EarSize1
        BW = EarSize1 * 0.2
        BHa = BW / 2
        BHb = BW * 0.6
        KL_x = B_Size / 2
        Bir_x = B_Size * 1.5
        ' Example: EarSize1 10 and B_Size 2 give BH 10, BW 2, BHa 1, BHb 1.2, KL_x 1, Bir_x 3,
        ' BoxThick 4, and BHc = 1 / 9 × 2.4 ≈ 0.267.
        BHc = (BHa / (BH - BHa)) * (BHb * 2)
        ' An LR with no Case here, such as 4, leaves every point and the control point at zero.
        Select Case LR
            Case 0
                ' With the sizes above, LR 0 at x 0, y 0 and BoxWidthSize 30 gives points 1 to 11
                ' as (0, 0), (2, -1), (2, 1), (3.2, 3), (4.4, 8), (5.4, 9), (23, 9), (23, 3), (27,
                ' 1), (27, -1), (30, 0). The curve is controlled from (4.667, 9).
                Ix(1) = x
                ' Dh 1 lowers the start by KL_x to point 2's level; any other Dh starts at y.
                If Dh = 1 Then Iy(1) = y - KL_x Else Iy(1) = y
                Ix(2) = x + B_Size
                Iy(2) = y - KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) + BW
                Ix(4) = Ix(3) + BHb
                Iy(4) = Iy(3) + BW
                Ix(5) = Ix(4) + BHb
                Iy(5) = Iy(2) + BH - BHa
                Ix(6) = Ix(5) + BHa
                Iy(6) = Iy(2) + BH
                Ix(7) = Ix(1) + BoxWidthSize - Bir_x - BoxThick
                Iy(7) = Iy(6)
                Ix(8) = Ix(7)
                Iy(8) = Iy(4)
                Ix(9) = Ix(8) + BoxThick
                Iy(9) = Iy(3)
                Ix(10) = Ix(9)
                Iy(10) = Iy(2)
                Ix(11) = Ix(1) + BoxWidthSize
                Iy(11) = y
                BHd = Ix(5) + BHc
                BHe = Iy(6)
            Case 1
                ' LR 1 mirrors LR 0 in x: every x offset is subtracted, so the ear runs from x
                ' back to x - BoxWidthSize.
                Ix(1) = x
                If Dh = 1 Then Iy(1) = y - KL_x Else Iy(1) = y
                Ix(2) = x - B_Size
                Iy(2) = y - KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) + BW
                Ix(4) = Ix(3) - BHb
                Iy(4) = Iy(3) + BW
                Ix(5) = Ix(4) - BHb
                Iy(5) = Iy(2) + BH - BHa
                Ix(6) = Ix(5) - BHa
                Iy(6) = Iy(2) + BH
                Ix(7) = Ix(1) - (BoxWidthSize - Bir_x - BoxThick)
                Iy(7) = Iy(6)
                Ix(8) = Ix(7)
                Iy(8) = Iy(4)
                Ix(9) = Ix(8) - BoxThick
                Iy(9) = Iy(3)
                Ix(10) = Ix(9)
                Iy(10) = Iy(2)
                Ix(11) = Ix(1) - BoxWidthSize
                Iy(11) = y
                BHd = Ix(5) - BHc
                BHe = Iy(6)
            Case 2
                ' LR 2 walks the outline in another order. Point 3 is a diagonal Bir_x step, the
                ' ear top runs from point 4 to point 5, the curve falls from point 5 to point 6,
                ' and the slope ends at point 9 on the base at Iy(2). Point 11 repeats point 10,
                ' so the shared draw of points 6 to 11 still ends there.
                Ix(1) = x
                If Dh = 1 Then Iy(1) = y Else Iy(1) = y
                Ix(2) = Ix(1)
                Iy(2) = Iy(1) + KL_x
                Ix(3) = Ix(2) - Bir_x
                Iy(3) = Iy(2) - Bir_x
                Ix(4) = Ix(3)
                Iy(4) = Iy(2) - BH
                Ix(5) = Ix(1) - (BoxWidthSize - (B_Size + BHa + BHb * 2))
                Iy(5) = Iy(2) - BH
                Ix(6) = Ix(5) - BHa
                Iy(6) = Iy(5) + BHa
                Ix(7) = Ix(6) - BHb
                Iy(7) = Iy(2) - BW * 2
                Ix(8) = Ix(7) - BHb
                Iy(8) = Iy(2) - BW
                Ix(9) = Ix(8)
                Iy(9) = Iy(2)
                Ix(10) = Ix(1) - BoxWidthSize
                If Dh = 1 Then Iy(10) = Iy(9) Else Iy(10) = Iy(1)
                Ix(11) = Ix(10) : Iy(11) = Iy(10)
                BHd = Ix(6) + BHc
                BHe = Iy(5)
            Case 3
                ' LR 3 builds toward smaller x and y. Point 2 is KL_x past point 1 in y, so Dh 1
                ' shifts the ear by KL_x, while point 10 always returns to y.
                Ix(1) = x
                If Dh = 1 Then Iy(1) = y + KL_x Else Iy(1) = y
                Ix(2) = x - B_Size
                Iy(2) = Iy(1) + KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) - BW
                Ix(4) = Ix(3) - BHb
                Iy(4) = Iy(3) - BW
                Ix(5) = Ix(4) - BHb
                Iy(5) = Iy(2) - (BH - BHa)
                Ix(6) = Ix(5) - BHa
                Iy(6) = Iy(2) - BH
                Ix(7) = Ix(1) - (BoxWidthSize - Bir_x)
                Iy(7) = Iy(6)
                Ix(8) = Ix(7)
                Iy(8) = Iy(2) - Bir_x
                Ix(9) = Ix(1) - BoxWidthSize
                Iy(9) = Iy(2)
                Ix(10) = Ix(1) - BoxWidthSize
                Iy(10) = y
                Ix(11) = Ix(10) : Iy(11) = Iy(10)
                BHd = Ix(5) - BHc
                BHe = Iy(6)
            Case 5
                ' LR 5 steps A_Size back in x rather than B_Size. Points 3 and 4 form the top edge
                ' BH from point 2, point 5 drops to y - BH·0.2, and point 7 closes at x -
                ' BoxWidthSize on point 2's level.
                Ix(1) = x
                Iy(1) = y
                Ix(2) = x - A_Size
                Iy(2) = Iy(1) + KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) - BH
                Ix(4) = Ix(1) - (BoxWidthSize - BH * 0.2)
                Iy(4) = Iy(3)
                Ix(5) = Ix(1) - (BoxWidthSize - B_Size)
                Iy(5) = Iy(1) - BH * 0.2
                Ix(6) = Ix(5)
                Iy(6) = Iy(2)
                Ix(7) = Ix(1) - BoxWidthSize
                Iy(7) = Iy(2)
            Case 6
                ' LR 6 adds fixed 0.5 steps at points 4 and 5. Point 7 ends at y unless Dh is 2,
                ' which drops it by KL_x to point 2's level.
                Ix(1) = x
                Iy(1) = y
                Ix(2) = x + B_Size
                Iy(2) = Iy(1) - KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) + BH * 0.2
                Ix(4) = Ix(1) + BH * 0.2 + 0.5
                Iy(4) = Iy(3) + 0.5
                Ix(5) = Ix(1) + BoxWidthSize - A_Size
                Iy(5) = Iy(4) - 0.5
                Ix(6) = Ix(5)
                Iy(6) = Iy(4)
                Ix(7) = Ix(1) + BoxWidthSize
                If Dh <> 2 Then
                    Iy(7) = Iy(1)
                Else
                    Iy(7) = Iy(1) - KL_x
                End If
        End Select
        ' LR 5 and 6 are straight ears of seven points. Otherwise points 1 to 5 are lines, 5 to 6
        ' is a curve pulled toward (BHd, BHe), and lines then run on from point 6. Kline 1 and 2
        ' take points 2 and 9.
        If LR >= 5 Then LineGO1(Ix, Iy, 1, 7, 0) : Exit Sub
        LineGO1(Ix, Iy, 1, 5, 0)
        With crv.CreateSubPath(Ix(5), Iy(5))
            .AppendCurveSegment2(Ix(6), Iy(6), BHd, BHe, Ix(6), Iy(6))
        End With
        LineGO1(Ix, Iy, 6, 11, 0)
        DrawStar1.Kline_X(1) = Ix(2) : DrawStar1.Kline_Y(1) = Iy(2)
        DrawStar1.Kline_X(2) = Ix(9) : DrawStar1.Kline_Y(2) = Iy(9)
    End Sub
    ''' <summary>
    ''' Uses the size rules of BoxEarNew3. For LR 2 and 3, however, it builds the LR 0 and LR 1 ears
    ''' reflected in Iy, instead of the walked order BoxEarNew3 uses for those values.
    ''' </summary>
    Sub BoxEarNew4(ByVal x As Single, ByVal y As Single, ByVal EarSize1 As Single, ByVal BoxWidthSize As Single,
                   ByVal A_Size As Single, ByVal B_Size As Single, ByVal LR As Short, ByVal Dh As Short)
        '-------------
        ' LR  1=左方  
        '2 下方  3=下方
        '  Dh=0 垂线  1=倒斜
        '-------------
        Dim Ix(12), Iy(12) As Single
        Dim BW, BH As Single
        Dim BoxThick, Bir_x As Single
        Dim BHa, BHb, BHc, BHd, BHe, KL_x As Single
        ' Example: with the numbers used for BoxEarNew3, LR 0 at (0, 0) draws the same eleven
        ' points with each pair reversed: (0, 0), (-1, 2), (1, 2) and so on.
        BoxThick = B_Size * 2
        BH = EarSize1
        BW = EarSize1 * 0.2
        BHa = BW / 2
        BHb = BW * 0.6
        KL_x = B_Size / 2
        Bir_x = B_Size * 1.5
        BHc = (BHa / (BH - BHa)) * (BHb * 2)
        Select Case LR
            Case 0
                Ix(1) = y
                If Dh = 1 Then Iy(1) = x - KL_x Else Iy(1) = x
                Ix(2) = y + B_Size
                Iy(2) = x - KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) + BW
                Ix(4) = Ix(3) + BHb
                Iy(4) = Iy(3) + BW
                Ix(5) = Ix(4) + BHb
                Iy(5) = Iy(2) + BH - BHa
                Ix(6) = Ix(5) + BHa
                Iy(6) = Iy(2) + BH
                Ix(7) = Ix(1) + BoxWidthSize - Bir_x - BoxThick
                Iy(7) = Iy(6)
                Ix(8) = Ix(7)
                Iy(8) = Iy(4)
                Ix(9) = Ix(8) + BoxThick
                Iy(9) = Iy(3)
                Ix(10) = Ix(9)
                Iy(10) = Iy(2)
                Ix(11) = Ix(1) + BoxWidthSize
                Iy(11) = x
                BHd = Ix(5) + BHc
                BHe = Iy(6)
            Case 1
                Ix(1) = y
                If Dh = 1 Then Iy(1) = x - KL_x Else Iy(1) = x
                Ix(2) = y - B_Size
                Iy(2) = x - KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) + BW
                Ix(4) = Ix(3) - BHb
                Iy(4) = Iy(3) + BW
                Ix(5) = Ix(4) - BHb
                Iy(5) = Iy(2) + BH - BHa
                Ix(6) = Ix(5) - BHa
                Iy(6) = Iy(2) + BH
                Ix(7) = Ix(1) - (BoxWidthSize - Bir_x - BoxThick)
                Iy(7) = Iy(6)
                Ix(8) = Ix(7)
                Iy(8) = Iy(4)
                Ix(9) = Ix(8) - BoxThick
                Iy(9) = Iy(3)
                Ix(10) = Ix(9)
                Iy(10) = Iy(2)
                Ix(11) = Ix(1) - BoxWidthSize
                Iy(11) = x
                BHd = Ix(5) - BHc
                BHe = Iy(6)
            ' LR 2 is LR 0 with the Iy offsets negated, so after the exchange in the draw calls
            ' the ear opens the other way in drawn x.
            Case 2
                Ix(1) = y
                If Dh = 1 Then Iy(1) = x - KL_x Else Iy(1) = x
                Ix(2) = y + B_Size
                Iy(2) = x - KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) - BW
                Ix(4) = Ix(3) + BHb
                Iy(4) = Iy(3) - BW
                Ix(5) = Ix(4) + BHb
                Iy(5) = Iy(2) - (BH - BHa)
                Ix(6) = Ix(5) + BHa
                Iy(6) = Iy(2) - BH
                Ix(7) = Ix(1) + (BoxWidthSize - Bir_x - BoxThick)
                Iy(7) = Iy(6)
                Ix(8) = Ix(7)
                Iy(8) = Iy(4)
                Ix(9) = Ix(8) + BoxThick
                Iy(9) = Iy(3)
                Ix(10) = Ix(9)
                Iy(10) = Iy(2)
                Ix(11) = Ix(1) + BoxWidthSize
                Iy(11) = x
                BHd = Ix(5) + BHc
                BHe = Iy(6)
            ' LR 3 is LR 1 reflected the same way; Dh 1 moves the start by KL_x to match point 2.
            Case 3
                Ix(1) = y
                If Dh = 1 Then Iy(1) = x + KL_x Else Iy(1) = x
                Ix(2) = y - B_Size
                Iy(2) = x + KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) - BW
                Ix(4) = Ix(3) - BHb
                Iy(4) = Iy(3) - BW
                Ix(5) = Ix(4) - BHb
                Iy(5) = Iy(2) - (BH - BHa)
                Ix(6) = Ix(5) - BHa
                Iy(6) = Iy(2) - BH
                Ix(7) = Ix(1) - (BoxWidthSize - Bir_x - BoxThick)
                Iy(7) = Iy(6)
                Ix(8) = Ix(7)
                Iy(8) = Iy(4)
                Ix(9) = Ix(8) - BoxThick
                Iy(9) = Iy(3)
                Ix(10) = Ix(9)
                Iy(10) = Iy(2)
                Ix(11) = Ix(1) - BoxWidthSize
                Iy(11) = x
                BHd = Ix(5) - BHc
                BHe = Iy(6)
            Case 5
                Ix(1) = y
                Iy(1) = x
                Ix(2) = y - A_Size
                Iy(2) = Iy(1) + KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) - BH
                Ix(4) = Ix(1) - (BoxWidthSize - BH * 0.2)
                Iy(4) = Iy(3)
                Ix(5) = Ix(1) - (BoxWidthSize - B_Size)
                Iy(5) = Iy(1) - BH * 0.2
                Ix(6) = Ix(5)
                Iy(6) = Iy(2)
                Ix(7) = Ix(1) - BoxWidthSize
                Iy(7) = Iy(2)
            Case 6
                Ix(1) = y
                Iy(1) = x
                Ix(2) = y + B_Size
                Iy(2) = Iy(1) - KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) + BH * 0.2
                Ix(4) = Ix(1) + BH * 0.2 + 0.5
                Iy(4) = Iy(3) + 0.5
                Ix(5) = Ix(1) + BoxWidthSize - A_Size
                Iy(5) = Iy(4) - 0.5
                Ix(6) = Ix(5)
                Iy(6) = Iy(4)
                Ix(7) = Ix(1) + BoxWidthSize
                If Dh = 2 Then Iy(7) = Iy(1) - KL_x Else Iy(7) = Iy(1)
        End Select
        ' Iy is passed as the x array and Ix as the y array. Every case fills Ix from y and Iy from
        ' x, so its first point is drawn at (x, y). LR 5 and 6 are straight ears of seven points.
        If LR >= 5 Then LineGO1(Iy, Ix, 1, 7, 0) : Exit Sub
        LineGO1(Iy, Ix, 1, 5, 0)
        With crv.CreateSubPath(Iy(5), Ix(5))
            .AppendCurveSegment2(Iy(6), Ix(6), BHe, BHd, Iy(6), Ix(6))
        End With
        LineGO1(Iy, Ix, 6, 11, 0)
        DrawStar1.Kline_X(1) = Iy(2) : DrawStar1.Kline_Y(1) = Ix(2)
        DrawStar1.Kline_X(2) = Ix(9) : DrawStar1.Kline_Y(2) = Iy(9)
    End Sub
    ''' <summary>
    ''' Draws the same family of ears as BoxEarNew3 with other proportions: KL_x is half of A_Size
    ''' and Bir_x is 2.5·B_Size. There is no BoxThick notch, so the far side is one diagonal Bir_x
    ''' step, and only points 1 to 10 are used.
    ''' </summary>
    Sub BoxEarNew5(ByVal y As Single, ByVal x As Single, ByVal EarSize1 As Single, ByVal BoxWidthSize As Single,
                   ByVal A_Size As Single, ByVal B_Size As Single, ByVal LR As Short, ByVal Dh As Short)
        '-------------
        ' LR  1=左方  
        '2 下方  3=下方
        '  Dh=0 垂线  1=倒斜
        '-------------
        Dim Ix(10), Iy(10) As Single
        Dim BW, BH As Single
        Dim Bir_x As Single
        Dim BHa, BHb, BHc, BHd, BHe, KL_x As Single
        BH = EarSize1
        BW = EarSize1 * 0.2
        BHa = BW / 2
        BHb = BW * 0.6
        KL_x = A_Size / 2
        Bir_x = B_Size * 2.5
        BHc = (BHa / (BH - BHa)) * (BHb * 2)
        Select Case LR
            Case 0
                Ix(1) = x
                If Dh = 1 Then Iy(1) = y - KL_x Else Iy(1) = y
                Ix(2) = x + B_Size
                Iy(2) = y - KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) + BW
                Ix(4) = Ix(3) + BHb
                Iy(4) = Iy(3) + BW
                Ix(5) = Ix(4) + BHb
                Iy(5) = Iy(2) + BH - BHa
                Ix(6) = Ix(5) + BHa
                Iy(6) = Iy(2) + BH
                ' Example: EarSize1 10, A_Size 2, B_Size 2 and BoxWidthSize 30 at (0, 0) give
                ' Bir_x 5. Point 7 is then (25, 9), point 8 (25, 4) and point 9 (30, -1), a 45
                ' degree fall back to the base.
                Ix(7) = Ix(1) + BoxWidthSize - Bir_x
                Iy(7) = Iy(6)
                Ix(8) = Ix(7)
                Iy(8) = Iy(2) + Bir_x
                Ix(9) = Ix(1) + BoxWidthSize
                Iy(9) = Iy(2)
                Ix(10) = Ix(1) + BoxWidthSize
                Iy(10) = y
                BHd = Ix(5) + BHc
                BHe = Iy(6)
            Case 1
                Ix(1) = x
                If Dh = 1 Then Iy(1) = y - KL_x Else Iy(1) = y
                ' LR 1 follows the walked order of BoxEarNew3's LR 2 but faces +x: first the Bir_x
                ' diagonal, then the ear top from point 4 to point 5, the curve to point 6 and the
                ' slope to the base. The end point is Iy(1) - KL_x when Dh is 2, and Iy(1)
                ' otherwise.
                Ix(2) = Ix(1)
                Iy(2) = Iy(1) - KL_x
                Ix(3) = Ix(2) + Bir_x
                Iy(3) = Iy(2) + Bir_x
                Ix(4) = Ix(3)
                Iy(4) = Iy(2) + BH
                Ix(5) = Ix(1) + BoxWidthSize - (B_Size + BHa + BHb * 2)
                Iy(5) = Iy(2) + BH
                Ix(6) = Ix(5) + BHa
                Iy(6) = Iy(5) - BHa
                Ix(7) = Ix(6) + BHb
                Iy(7) = Iy(2) + BW * 2
                Ix(8) = Ix(7) + BHb
                Iy(8) = Iy(2) + BW
                Ix(9) = Ix(8)
                Iy(9) = Iy(2)
                Ix(10) = Ix(1) + BoxWidthSize
                If Dh = 2 Then Iy(10) = Iy(1) - KL_x Else Iy(10) = Iy(1)
                BHd = Ix(6) - BHc
                BHe = Iy(5)
            Case 2
                ' LR 2 and 3 use the formulas of BoxEarNew3's LR 2 and 3 with this routine's KL_x
                ' and Bir_x, except that in LR 3 Dh 1 starts KL_x lower.
                Ix(1) = x
                If Dh = 1 Then Iy(1) = y Else Iy(1) = y
                Ix(2) = Ix(1)
                Iy(2) = Iy(1) + KL_x
                Ix(3) = Ix(2) - Bir_x
                Iy(3) = Iy(2) - Bir_x
                Ix(4) = Ix(3)
                Iy(4) = Iy(2) - BH
                Ix(5) = Ix(1) - (BoxWidthSize - (B_Size + BHa + BHb * 2))
                Iy(5) = Iy(2) - BH
                Ix(6) = Ix(5) - BHa
                Iy(6) = Iy(5) + BHa
                Ix(7) = Ix(6) - BHb
                Iy(7) = Iy(2) - BW * 2
                Ix(8) = Ix(7) - BHb
                Iy(8) = Iy(2) - BW
                Ix(9) = Ix(8)
                Iy(9) = Iy(2)
                Ix(10) = Ix(1) - BoxWidthSize
                If Dh = 1 Then Iy(10) = Iy(9) Else Iy(10) = Iy(1)
                BHd = Ix(6) + BHc
                BHe = Iy(5)
            Case 3
                Ix(1) = x
                If Dh = 1 Then Iy(1) = y - KL_x Else Iy(1) = y
                Ix(2) = x - B_Size
                Iy(2) = Iy(1) + KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) - BW
                Ix(4) = Ix(3) - BHb
                Iy(4) = Iy(3) - BW
                Ix(5) = Ix(4) - BHb
                Iy(5) = Iy(2) - (BH - BHa)
                Ix(6) = Ix(5) - BHa
                Iy(6) = Iy(2) - BH
                Ix(7) = Ix(1) - (BoxWidthSize - Bir_x)
                Iy(7) = Iy(6)
                Ix(8) = Ix(7)
                Iy(8) = Iy(2) - Bir_x
                Ix(9) = Ix(1) - BoxWidthSize
                Iy(9) = Iy(2)
                Ix(10) = Ix(1) - BoxWidthSize
                Iy(10) = y
                BHd = Ix(5) - BHc
                BHe = Iy(6)
            Case 5
                Ix(1) = x
                Iy(1) = y
                Ix(2) = x - A_Size
                Iy(2) = Iy(1) + KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) - BH
                Ix(4) = Ix(1) - (BoxWidthSize - BH * 0.2)
                Iy(4) = Iy(3)
                Ix(5) = Ix(1) - (BoxWidthSize - B_Size)
                Iy(5) = Iy(1) - BH * 0.2
                Ix(6) = Ix(5)
                Iy(6) = Iy(2)
                Ix(7) = Ix(1) - BoxWidthSize
                Iy(7) = Iy(2)
            Case 6
                Ix(1) = x
                Iy(1) = y
                Ix(2) = x + B_Size
                Iy(2) = Iy(1) - KL_x
                Ix(3) = Ix(2)
                Iy(3) = Iy(2) + BH * 0.2
                Ix(4) = Ix(1) + BH * 0.2 + 0.5
                Iy(4) = Iy(3) + 0.5
                Ix(5) = Ix(1) + BoxWidthSize - A_Size
                Iy(5) = Iy(4) - 0.5
                Ix(6) = Ix(5)
                Iy(6) = Iy(4)
                Ix(7) = Ix(1) + BoxWidthSize
                If Dh = 2 Then Iy(7) = Iy(1) - KL_x Else Iy(7) = Iy(1)
        End Select
        ' With y declared first and the arrays exchanged in the draw calls, the first argument
        ' ends up as the drawn x and the second as the drawn y. LR 5 and 6 are straight ears of
        ' seven points.
        If LR >= 5 Then LineGO1(Iy, Ix, 1, 7, 0) : Exit Sub
        LineGO1(Iy, Ix, 1, 5, 0)
        With crv.CreateSubPath(Iy(5), Ix(5))
            .AppendCurveSegment2(Iy(6), Ix(6), BHe, BHd, Iy(6), Ix(6))
        End With
        LineGO1(Iy, Ix, 6, 10, 0)
        DrawStar1.Kline_X(1) = Ix(2) : DrawStar1.Kline_Y(1) = Iy(2)
        DrawStar1.Kline_X(2) = Ix(9) : DrawStar1.Kline_Y(2) = Iy(9)
    End Sub
    ''' <summary>
    ''' Draws a panel of height H and width w, a flap reaching InsertSize beyond it with two corners
    ''' rounded by c, and two short marks 0.8 in from the sides. The first parameter is stored in
    ''' Uy, which the draw calls pass as the first array, so it becomes the drawn first coordinate.
    ''' UD 0 builds toward increasing values and any other UD toward decreasing ones.
    ''' </summary>
    Sub 標準上蓋(ByVal y As Single, ByVal x As Single, ByVal w As Single, ByVal H As Single, ByVal InsertSize As Single,
                   ByVal Tw As Single, ByVal UD As Short)
        Dim Ux(30), Uy(30) As Single
        Dim c As Single
        ' c is two thirds of InsertSize, cut down to one decimal by Int. Example: InsertSize 4
        ' gives 26.67 before Int, 26 after it, so c is 2.6. Point 3 is then 1.4 past H, and the
        ' corner reaches InsertSize past H.
        c = Int(InsertSize / 3 * 2 * 10) / 10
        Select Case UD
            Case 0
                ' Example: UD 0 at x 0, y 0 with H 10, w 20 and InsertSize 4 gives Uy values 0,
                ' 10, 11.4, then 14 at points 4 and 5. The matching Ux values are 0, 0, 0, 2.6,
                ' 17.4 and 20 at point 6, so the flap spans w and reaches H + InsertSize.
                Ux(1) = x : Uy(1) = y
                Ux(2) = Ux(1) : Uy(2) = Uy(1) + H        '箱體高
                Ux(3) = Ux(1) : Uy(3) = Uy(2) + (InsertSize - c) '上蓋
                Ux(4) = Ux(3) + c : Uy(4) = Uy(3) + c
                Ux(5) = Ux(3) + (w - c) : Uy(5) = Uy(4)
                Ux(6) = Ux(5) + c : Uy(6) = Uy(5) - c
                Ux(7) = Ux(6) : Uy(7) = Uy(2)
                Ux(8) = Ux(6) : Uy(8) = Uy(1)
                Ux(11) = Ux(2) : Uy(11) = Uy(2)
                ' Points 11 to 13 and 14 to 16 are marks 0.8 in from each side; they start at H
                ' and run back by DrawStar1.B_Size. Points 9 and 10 sit 0.1 back from H between
                ' the two marks.
                Ux(12) = Ux(11) + 0.8 : Uy(12) = Uy(11)
                Ux(13) = Ux(12) : Uy(13) = Uy(12) - DrawStar1.B_Size
                Ux(14) = Ux(7) : Uy(14) = Uy(7)
                Ux(15) = Ux(14) - 0.8 : Uy(15) = Uy(14)
                Ux(16) = Ux(15) : Uy(16) = Uy(12) - DrawStar1.B_Size
                Ux(9) = Ux(12) : Uy(9) = Uy(11) - 0.1
                Ux(10) = Ux(15) : Uy(10) = Uy(9)
                LineGO1(Uy, Ux, 1, 3, 0)
                With crv.CreateSubPath(Uy(3), Ux(3))
                    ' Each curve's first control point is the square corner of the flap, so the
                    ' bend rounds off that corner, and the second control point sits on the end
                    ' point.
                    .AppendCurveSegment2(Uy(4), Ux(4), Uy(3) + c, Ux(3), Uy(4), Ux(4))
                End With
                LineGO1(Uy, Ux, 4, 5, 0)
                With crv.CreateSubPath(Uy(5), Ux(5))
                    .AppendCurveSegment2(Uy(6), Ux(6), Uy(5), Ux(5) + c, Uy(6), Ux(6))
                End With
                LineGO1(Uy, Ux, 6, 8, 0)
                LineGO1(Uy, Ux, 11, 13, 0)
                LineGO1(Uy, Ux, 14, 16, 0)
                ' With Tw 0 only Kline 1 and 2 are set, to points 9 and 10. Otherwise
                ' TongueLineHolu receives the side top, SW and Tw, and Kline 1 to 4 mark each
                ' mark's end plus a point (SW - 1.6 - Tw) / 2 inward, 1.6 matching twice the 0.8
                ' inset. Example: SW 20 and Tw 8 give an inward step of 5.2.
                If Tw = 0 Then
                    DrawStar1.Kline_X(1) = Ux(9) : DrawStar1.Kline_Y(1) = Uy(9)
                    DrawStar1.Kline_X(2) = Ux(10) : DrawStar1.Kline_Y(2) = Uy(10)
                Else
                    TongueLineHolu(Ux(2), Uy(2), DrawStar1.SW, Tw, "up")
                    DrawStar1.Kline_X(1) = Ux(13) : DrawStar1.Kline_Y(1) = Uy(13)
                    DrawStar1.Kline_X(2) = Ux(13) + (DrawStar1.SW - 1.6 - Tw) / 2 : DrawStar1.Kline_Y(2) = Uy(13)
                    DrawStar1.Kline_X(3) = Ux(16) : DrawStar1.Kline_Y(3) = Uy(16)
                    DrawStar1.Kline_X(4) = DrawStar1.Kline_X(3) - (DrawStar1.SW - 1.6 - Tw) / 2 : DrawStar1.Kline_Y(4) = DrawStar1.Kline_Y(3)
                End If
            Case Else
                ' Other UD values mirror case 0 with every offset negated. Ux(5) is Ux(4) - (w -
                ' 2c) and point 6 returns to Uy(3), so the flap again spans w, from x to x - w.
                Ux(1) = x : Uy(1) = y
                Ux(2) = Ux(1) : Uy(2) = Uy(1) - H        '箱體高
                Ux(3) = Ux(1) : Uy(3) = Uy(2) - (InsertSize - c) '上蓋
                Ux(4) = Ux(3) - c : Uy(4) = Uy(3) - c
                Ux(5) = Ux(4) - (w - c - c) : Uy(5) = Uy(4)
                Ux(6) = Ux(5) - c : Uy(6) = Uy(3)
                Ux(7) = Ux(6) : Uy(7) = Uy(2)
                Ux(8) = Ux(6) : Uy(8) = Uy(1)
                Ux(11) = Ux(2) : Uy(11) = Uy(2)
                Ux(12) = Ux(11) - 0.8 : Uy(12) = Uy(11)
                Ux(13) = Ux(12) : Uy(13) = Uy(12) + DrawStar1.B_Size
                Ux(14) = Ux(7) : Uy(14) = Uy(7)
                Ux(15) = Ux(14) + 0.8 : Uy(15) = Uy(14)
                Ux(16) = Ux(15) : Uy(16) = Uy(12) + DrawStar1.B_Size
                Ux(9) = Ux(12) : Uy(9) = Uy(11) + 0.1
                Ux(10) = Ux(15) : Uy(10) = Uy(9)
                LineGO1(Uy, Ux, 1, 3, 0)
                With crv.CreateSubPath(Uy(3), Ux(3))
                    .AppendCurveSegment2(Uy(4), Ux(4), Uy(3) - c, Ux(3), Uy(4), Ux(4))
                End With
                LineGO1(Uy, Ux, 4, 5, 0)
                With crv.CreateSubPath(Uy(5), Ux(5))
                    .AppendCurveSegment2(Uy(6), Ux(6), Uy(5), Ux(5) - c, Uy(6), Ux(6))
                End With
                LineGO1(Uy, Ux, 6, 8, 0)
                LineGO1(Uy, Ux, 11, 13, 0)
                LineGO1(Uy, Ux, 14, 16, 0)
                If Tw = 0 Then
                    DrawStar1.Kline_X(1) = Ux(9) : DrawStar1.Kline_Y(1) = Uy(9)
                    DrawStar1.Kline_X(2) = Ux(10) : DrawStar1.Kline_Y(2) = Uy(10)
                Else
                    TongueLineHolu(Ux(2), Uy(2), DrawStar1.SW, Tw, "down")
                    DrawStar1.Kline_X(1) = Ux(13) : DrawStar1.Kline_Y(1) = Uy(13)
                    DrawStar1.Kline_X(2) = Ux(13) - (DrawStar1.SW - 1.6 - Tw) / 2 : DrawStar1.Kline_Y(2) = Uy(13)
                    DrawStar1.Kline_X(3) = Ux(16) : DrawStar1.Kline_Y(3) = Uy(16)
                    DrawStar1.Kline_X(4) = DrawStar1.Kline_X(3) + (DrawStar1.SW - 1.6 - Tw) / 2 : DrawStar1.Kline_Y(4) = DrawStar1.Kline_Y(3)
                End If
        End Select
    End Sub
End Module
