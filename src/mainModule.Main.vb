' Builds outline geometry and dimension annotations for a drawing. Main opens the A000_IconMain
' form. The other routines turn an origin and sizes into point lists handed to LineGO1, curve
' segments added through crv, and horizontal linear dimensions placed through DRAW. Sdicdown lays
' out two identical profile shapes, each with a joining segment, and records one diagonal per
' shape into DrawStar1.Kline_X and Kline_Y slots 1 to 4. PastSide is a smaller four-point outline
' helper.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module mainModule
    ''' <summary>
    ''' Application.Run blocks here until A000_IconMain closes.
    ''' </summary>
    Public Sub Main()
        Application.Run(A000_IconMain)
    End Sub

    ''' <summary>
    ''' Fills points 1 to 4 of an open side profile that extends w to the left when RL is "L" and to
    ''' the right for any other value; for x=10, y=20, L=5, w=2, RL="L" the points are (10,20),
    ''' (8,19.5), (8,15.5), (10,15).
    ''' </summary>
    Public Sub PastSide(ByVal x As Single, ByVal y As Single, ByVal L As Single, ByVal w As Single, ByVal RL As String)

        Dim X1(10) As Single, Y1(10) As Single
        If RL = "L" Then
            X1(1) = x
            Y1(1) = y
            X1(2) = X1(1) - w
            Y1(2) = Y1(1) - 0.5
        Else
            X1(1) = x
            Y1(1) = y
            X1(2) = X1(1) + w
            Y1(2) = Y1(1) - 0.5
        End If
        X1(3) = X1(2)
        Y1(3) = Y1(2) - (L - 1)
        X1(4) = X1(1)
        Y1(4) = Y1(1) - L

        Call LineGO1(X1, Y1, 1, 4, 0)
    End Sub

    Public Function Sdicdown(ByVal x As Single, ByVal y As Single, ByVal lr As Single, ByVal InsSL As Single, ByVal InsSW As Single, ByVal InsSH As Single, ByVal WlanD As Single, ByVal fm As System.Windows.Forms.Form)
        Dim X1() As Single
        Dim Y1() As Single
        Dim LeftX, BaseY, RightX As Single
        Dim JoinX, JoinY, JoinEndX As Single
        Dim CH1, H1, H2, H3, H4, W2, W4, L8, LF1 As Single
        Dim Circleh, circlew As Single
        Dim x9, Y9, x11, y11, x22, y22 As Double
        ReDim X1(50)
        ReDim Y1(50)

        CH1 = 1
        H1 = 3

        W2 = WlanD
        ' Values are truncated to two decimals before scaling; for InsSW=10, H2 is
        ' Int(333.33)/100*2 = 6.66 and H4 is 5.
        H2 = Int(InsSW / 3 * 100) / 100 * 2
        H3 = Int(InsSH / 4 * 100) / 100
        H4 = Int(InsSW / 2 * 100) / 100
        W4 = Int(InsSH / 2 * 100) / 100

        ' A nonzero lr moves the first shape right by InsSW, leaving the gap that the second join
        ' fills at x.
        If lr = 0 Then
            LeftX = x
            BaseY = y
            RightX = LeftX + InsSH
        Else
            LeftX = x + InsSW
            BaseY = y
            RightX = LeftX + InsSH
        End If

        ' Circleh and circlew size the bulge at points 4 to 6 from half the gap between H2 and H4;
        ' with H2=6.66 and H4=5 that half gap is 0.83, giving Circleh about 0.168 and circlew
        ' about 0.263.
        Circleh = 0.95 * ((H2 - H4) / 2 - 0.3) / 0.3 / 10
        circlew = (H2 - H4) / 2 * Circleh / ((H2 - H4) / 2 - 0.3)

        X1(1) = LeftX
        Y1(1) = BaseY
        X1(2) = LeftX + CH1
        Y1(2) = BaseY - H2
        X1(3) = LeftX + W4 - H1
        Y1(3) = BaseY - H2

        ' Points 1 to 3 are handed over separately because the span from point 3 to point 4 is a
        ' curve rather than a straight segment.
        Call LineGO1(X1, Y1, 1, 3, 0)
        x9 = LeftX + W4 - H1
        Y9 = BaseY - H2
        x11 = LeftX + W4 - circlew
        y11 = BaseY - H2
        x22 = LeftX + W4
        y22 = BaseY - H4 - (H2 - H4) / 2


        ' The curve starts exactly at point 3 and ends at point 4, with control points at (x11,
        ' y11) and the end point itself, so it bridges the two straight runs passed to LineGO1.
        crv.CreateSubPath(x9, Y9).AppendCurveSegment2(x22, y22, x11, y11, x22, y22)
        X1(4) = LeftX + W4
        Y1(4) = BaseY - H4 - (H2 - H4) / 2
        X1(5) = LeftX + W4 + Circleh
        Y1(5) = BaseY - H4 - 0.3
        X1(6) = LeftX + W4
        Y1(6) = BaseY - H4
        X1(7) = RightX - H4
        Y1(7) = BaseY - H4
        ' Point 8 depends on InsSW as well as H4; with InsSW=10, H2=6.66 and H4=5 the offset is 5
        ' + (6.66-10)/10*5 = 3.33, so X1(8) sits 3.33 left of RightX.
        X1(8) = RightX - (H4 + (H2 - H4 * 2) / InsSW * H4)
        Y1(8) = BaseY - H2
        X1(9) = RightX - 0.5
        Y1(9) = BaseY - H2
        X1(10) = RightX
        Y1(10) = BaseY

        Call LineGO1(X1, Y1, 4, 10, 0)

        ' Points 11 and 12 repeat points 7 and 10 and are not passed to LineGO1; they are only
        ' stored as a diagonal in Kline slots 1 and 2, and the second shape uses slots 3 and 4.
        X1(11) = RightX - H4
        Y1(11) = BaseY - H4
        X1(12) = RightX
        Y1(12) = BaseY
        DrawStar1.Kline_X(1) = X1(11)
        DrawStar1.Kline_Y(1) = Y1(11)
        DrawStar1.Kline_X(2) = X1(12)
        DrawStar1.Kline_Y(2) = Y1(12)

        L8 = Int(InsSH / 2 * 100) / 100
        LF1 = H3 + H3 / 2
        If LF1 > L8 Then LF1 = L8

        ' The join steps from y to y-H4 over one unit, runs level to JoinX+H4, then returns to y
        ' at JoinX+InsSW.
        JoinX = RightX
        JoinY = y
        JoinEndX = RightX + InsSW
        X1(13) = JoinX
        Y1(13) = JoinY
        X1(14) = JoinX + 1
        Y1(14) = JoinY - H4
        X1(15) = JoinX + H4
        Y1(15) = JoinY - H4
        X1(16) = JoinEndX
        Y1(16) = JoinY
        Call LineGO1(X1, Y1, 13, 16, 0)

        ' For either lr, the second shape starts InsSH+InsSW after the first shape's start, past
        ' the first shape and its join.
        If lr = 0 Then
            LeftX = x + InsSH + InsSW
            BaseY = y
            RightX = LeftX + InsSH
        Else
            LeftX = x + InsSW + InsSH + InsSW
            BaseY = y
            RightX = LeftX + InsSH
        End If

        Circleh = 0.95 * ((H2 - H4) / 2 - 0.3) / 0.3 / 10
        circlew = (H2 - H4) / 2 * Circleh / ((H2 - H4) / 2 - 0.3)

        X1(1) = LeftX
        Y1(1) = BaseY
        X1(2) = LeftX + CH1
        Y1(2) = BaseY - H2
        X1(3) = LeftX + W4 - H1
        Y1(3) = BaseY - H2

        Call LineGO1(X1, Y1, 1, 3, 0)
        x9 = LeftX + W4 - H1
        Y9 = BaseY - H2
        x11 = LeftX + W4 - circlew
        y11 = BaseY - H2
        x22 = LeftX + W4
        y22 = BaseY - H4 - (H2 - H4) / 2


        crv.CreateSubPath(x9, Y9).AppendCurveSegment2(x22, y22, x11, y11, x22, y22)
        X1(4) = LeftX + W4
        Y1(4) = BaseY - H4 - (H2 - H4) / 2
        X1(5) = LeftX + W4 + Circleh
        Y1(5) = BaseY - H4 - 0.3
        X1(6) = LeftX + W4
        Y1(6) = BaseY - H4
        X1(7) = RightX - H4
        Y1(7) = BaseY - H4
        X1(8) = RightX - (H4 + (H2 - H4 * 2) / InsSW * H4)
        Y1(8) = BaseY - H2
        X1(9) = RightX - 0.5
        Y1(9) = BaseY - H2
        X1(10) = RightX
        Y1(10) = BaseY

        Call LineGO1(X1, Y1, 4, 10, 0)

        X1(11) = RightX - H4
        Y1(11) = BaseY - H4
        X1(12) = RightX
        Y1(12) = BaseY
        DrawStar1.Kline_X(3) = X1(11)
        DrawStar1.Kline_Y(3) = Y1(11)
        DrawStar1.Kline_X(4) = X1(12)
        DrawStar1.Kline_Y(4) = Y1(12)

        ' With lr 0 the second join trails the second shape; otherwise it sits at x, in front of
        ' the first shape.
        If lr = 0 Then
            JoinX = RightX
            JoinY = y
            JoinEndX = JoinX + InsSW
        Else
            JoinX = x
            JoinY = y
            JoinEndX = JoinX + InsSW
        End If

        X1(13) = JoinX
        Y1(13) = JoinY
        X1(14) = JoinX + 1
        Y1(14) = JoinY - H4
        X1(15) = JoinX + H4
        Y1(15) = JoinY - H4
        X1(16) = JoinEndX
        Y1(16) = JoinY

        Call LineGO1(X1, Y1, 13, 16, 0)

        Sdicdown = sX
    End Function


    Public Sub SizelineW(x1 As Double, y As Double, x2 As Double, lineheight As Single, Optional RL As Integer = 0)
        ' x,y 起点坐标 ,x1,y 止点坐标 ,RL=0常,RL=1反
        Dim ll As Single
        Dim one As Single
        '定义对象
        Dim LeftD As Object
        Dim RightD As Object
        '定义左侧标注对象
        LeftD = DRAW.CreateSnapPoint(x1, y)
        '定义右侧标注对象
        RightD = DRAW.CreateSnapPoint(x2, y)
        '插入标注对象
        If RL = 0 Then
            ' The dimension line's y is offset by lineheight: added when RL is 0, subtracted for
            ' any other RL.
            ll = y - one + lineheight
        Else
            ll = y - one - lineheight
        End If


        ' Both snap points share y, so the horizontal dimension measures the span from x1 to x2 in
        ' centimeters.
        DRAW.ActiveLayer.CreateLinearDimension(cdrLinearDimensionType.cdrDimensionHorizontal, LeftD, RightD, True, , ll, cdrDimensionStyle.cdrDimensionStyleDecimal, Units:=cdrDimensionLinearUnits.cdrDimensionUnitCentimeters)

    End Sub

    Public Sub SizelineWdown(x As Single, y As Single, h As Single, lineheight As Single)
        Dim one, two As Double
        one = h
        two = y
        '定义左侧标注对象
        Dim l As Object
        Dim r As Object
        l = DRAW.CreateSnapPoint(x, y)
        '定义右侧标注对象
        r = DRAW.CreateSnapPoint(x + one, two)
        '插入标注对象
        Dim W As Object
        ' The dimension spans h from (x, y); its text is then moved to the midpoint x + h/2, one
        ' unit below y, replacing the text position x, y passed here.
        W = DRAW.ActiveLayer.CreateLinearDimension(DRAW.cdrLinearDimensionType.cdrDimensionHorizontal, l, r, True, x, y, DRAW.cdrDimensionStyle.cdrDimensionStyleDecimal, Units:=DRAW.cdrDimensionLinearUnits.cdrDimensionUnitCentimeters)
        '调整所插入的标注对象
        W.Dimension.TextShape.SetPosition(x + one / 2, y - 1)

    End Sub

End Module
