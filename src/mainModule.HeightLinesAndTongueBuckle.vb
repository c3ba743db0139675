' Adds vertical linear dimensions to the DRAW active layer and draws a tongue-shaped buckle
' outline made of straight runs joined by rounded corners. The two dimension routines mark the
' same vertical span but take their text offset, style and colours differently, and each shows any
' exception in a message box instead of raising it. TongueBuckle works out its corner points in
' two parallel coordinate arrays and draws the outline through LineGO1 and LeftRadianNew. It then
' either draws two cross lines itself or hands their end points to DrawStar1 for the caller.
Imports System.Runtime.InteropServices.CustomMarshalers
Imports Microsoft.Win32
Imports System.Math
Imports System.Reflection

Partial Module mainModule

    '标注水平尺寸
    Public Sub SizelineH(ByVal y As Double, ByVal x As Double, ByVal w As Single, ByVal lineheight As Single, Optional ByVal RL As Integer = 0)
        Try
            ' The w argument is used as the second y coordinate, so the dimension measures from
            ' (x, y) to (x, w) along a vertical line.
            Dim y2 As Double = w


            Dim mp1 As Object = DRAW.CreateSnapPoint(x, y)
            Dim mp2 As Object = DRAW.CreateSnapPoint(x, y2)
            Dim TxtX As Single
            If RL = 0 Then
                TxtX = lineheight
            Else
                TxtX = lineheight
            End If
            ' The value is shown in centimeters in 12-point Arial, with the text offset set by
            ' lineheight.
            DRAW.ActiveLayer.CreateLinearDimension(DRAW.cdrLinearDimensionType.cdrDimensionVertical, mp1, mp2, True, TxtX, , DRAW.cdrDimensionStyle.cdrDimensionStyleDecimal, Units:=DRAW.cdrDimensionLinearUnits.cdrDimensionUnitCentimeters, Placement:=DRAW.cdrDimensionPlacement.cdrDimensionWithinLine, OutlineWidth:=-1, OutlineColor:=DRAW.CreateCMYKColor(100, 0, 100, 0), Arrows:=DRAW.ArrowHeads(1), TextFont:="Arial", TextSize:=12)
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    '标注水平尺寸1
    Public Sub SizelineH1(ByVal y As Double, ByVal x As Double, ByVal w As Single, Optional ByVal TxtX As Single = 0, Optional ByVal TxtY As Single = 0, Optional ByVal RL As Integer = 0)
        Try
            Dim y2 As Double = w

            ' This marks the same vertical span as SizelineH, but the caller supplies both text
            ' offsets. The remaining arguments are passed by position, so their order must match
            ' the parameter list of CreateLinearDimension.
            DRAW.ActiveLayer.CreateLinearDimension(cdrDimensionVertical, DRAW.CreateSnapPoint(x, y), DRAW.CreateSnapPoint(x, y2), True, TxtX, TxtY, cdrDimensionStyleDecimal, 2, True, cdrDimensionUnitCentimeters, cdrDimensionWithinLine, True, False, True, "", "", -1, DRAW.ArrowHeads(1), DRAW.CreateCMYKColor(100, 100, 0, 0), "Arial", 10, DRAW.CreateCMYKColor(100, 0, 0, 0))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    '舌扣 'Up updown取值 up 或 UnTONGUE,Cr为圆角半径
    'Tw,Th 为槽宽 槽深 Cr为外圆角圆弧 ,Up取值 为上"up" 或下 "down"值
    Function TongueBuckle(ByVal X1 As Single, ByVal y1 As Single, ByVal Th As Single, ByVal tw As Single,
                      ByVal Cr As Single, ByVal UpDown As String, Optional ByVal HandBack As Boolean = False)
        Dim Result(10)

        Dim ObjX(20) As Single
        Dim ObjY(20) As Single
        Dim Ts As Single
        Dim TH1 As Single
        TH1 = Th
        ' Ts serves as both the corner cut and the arc radius. It is about a third of Th,
        ' truncated to one decimal: Th = 7 gives 7*0.33*10 = 23.1, Int gives 23, so Ts = 2.3.
        Ts = Int(Th * 0.33 * 10) / 10
        Dim tw1 As Single
        tw1 = tw
        Select Case UpDown
            Case "up"
                ' Points 0 to 7 run up the left side, across the top and down the right side,
                ' giving a total height of 2*Th and a width of tw. With Th = 10, tw = 30 and Ts =
                ' 3.3, P2 is at y1+16.7, P3 at (X1+3.3, y1+20), P4 at (X1+26.7, y1+20) and P5 at
                ' (X1+30, y1+16.7).
                ObjX(0) = X1
                ObjY(0) = y1

                ObjX(1) = ObjX(0)
                ObjY(1) = ObjY(0) + TH1
                ObjX(2) = ObjX(0)
                ObjY(2) = ObjY(1) + TH1 - Ts
                ObjX(3) = ObjX(2) + Ts
                ObjY(3) = ObjY(2) + Ts
                ObjX(4) = ObjX(2) + tw1 - Ts
                ObjY(4) = ObjY(3)
                ObjX(5) = ObjX(4) + Ts
                ObjY(5) = ObjY(4) - Ts
                ObjX(6) = ObjX(5)
                ObjY(6) = ObjY(1)
                ObjX(7) = ObjX(5)
                ObjY(7) = ObjY(0)

                ' Points 8 and 9 span the width at height Th, and points 10 and 11 span it at the
                ' base y1. These lines are kept apart from the outline.
                ObjX(8) = ObjX(1)
                ObjY(8) = ObjY(1)
                ObjX(9) = ObjX(6)
                ObjY(9) = ObjY(6)
                ObjX(10) = ObjX(0)
                ObjY(10) = ObjY(0)
                ObjX(11) = ObjX(7)
                ObjY(11) = ObjY(7)

                ' The straight runs 0-2, 3-4 and 5-7 leave the corners between P2-P3 and P4-P5
                ' open, and each corner is filled by an arc of radius Ts.
                LineGO1(ObjX, ObjY, 0, 2, 0)

                LeftRadianNew(ObjX(2), ObjY(2), Val(Ts), 0, 0, 1)

                LineGO1(ObjX, ObjY, 3, 4, 0)

                LeftRadianNew(ObjX(4), ObjY(4), Val(Ts), 0, 1, 1)

                LineGO1(ObjX, ObjY, 5, 7, 0)



            ' Any UpDown value other than "up" mirrors the shape downward from y1, so the outline
            ' reaches y1 - 2*Th.
            Case Else
                ObjX(0) = X1
                ObjY(0) = y1

                ObjX(1) = ObjX(0)
                ObjY(1) = ObjY(0) - TH1
                ObjX(2) = ObjX(0)
                ObjY(2) = ObjY(1) - (TH1 - Ts)
                ObjX(3) = ObjX(2) + Ts
                ObjY(3) = ObjY(2) - Ts
                ObjX(4) = ObjX(2) + tw1 - Ts
                ObjY(4) = ObjY(3)
                ObjX(5) = ObjX(4) + Ts
                ObjY(5) = ObjY(4) + Ts
                ObjX(6) = ObjX(5)
                ObjY(6) = ObjY(1)
                ObjX(7) = ObjX(5)
                ObjY(7) = ObjY(0)

                ObjX(8) = ObjX(1)
                ObjY(8) = ObjY(1)
                ObjX(9) = ObjX(6)
                ObjY(9) = ObjY(6)
                ObjX(10) = ObjX(0)
                ObjY(10) = ObjY(0)
                ObjX(11) = ObjX(7)
                ObjY(11) = ObjY(7)

                LineGO1(ObjX, ObjY, 0, 2, 0)

                ' Unlike the up case, the arcs here are anchored at P3 and P5 and use different
                ' fifth arguments, to suit the mirrored corners.
                LeftRadianNew(ObjX(3), ObjY(3), Val(Ts), 0, 3, 1)

                LineGO1(ObjX, ObjY, 3, 4, 0)

                LeftRadianNew(ObjX(5), ObjY(5), Val(Ts), 0, 2, 1)

                LineGO1(ObjX, ObjY, 5, 7, 0)



        End Select
        ' HandBack leaves the two cross lines to the caller in DrawStar1.Kline_X/Kline_Y 1-4.
        If HandBack Then
            For i As Integer = 1 To 4
                ' The i+7 mapping puts the middle line ends in Kline 1-2 and the base line ends in
                ' Kline 3-4.
                DrawStar1.Kline_X(i) = ObjX(i + 7) : DrawStar1.Kline_Y(i) = ObjY(i + 7)
            Next
        Else
            ' Without HandBack, the two cross lines are drawn here, passing 1 as the last argument
            ' where the outline runs pass 0.
            LineGO1(ObjX, ObjY, 8, 9, 1)
            LineGO1(ObjX, ObjY, 10, 11, 1)
        End If

        Return Result(9)


    End Function

    ''' <summary>
    ''' TongueBuckle drawn into crv, its two cross lines handed back in DrawStar1.Kline_X/Kline_Y 1-4.
    ''' </summary>
    Function TongueBuckle1(ByVal X1 As Single, ByVal y1 As Single, ByVal Th As Single, ByVal tw As Single,
                      ByVal Cr As Single, ByVal UpDown As String)
        Return TongueBuckle(X1, y1, Th, tw, Cr, UpDown, True)
    End Function

#Region "暂存区"

#End Region


End Module
