' Computes and draws a tongue-shaped outline from an anchor X, Y, a width TonW and a depth TonH,
' with every point offset by P_dh. 舌扣一 picks an orientation from UpDn and fills parallel X (p1)
' and Y (p2) arrays with eight points. It then draws in a fixed order: straight runs 0–2, 3–4 and
' 5–7 through LineGO1, and the two corner gaps 2–3 and 4–5 through crv. Finally it copies the
' first and last points into DrawStar1's Kline arrays. 三角型底邊 supplies the corner offset crv_b by
' similar-triangle scaling.
Imports System.Math
Partial Module mainModule
    ''' <summary>
    ''' UpDn 0 builds the outline toward smaller Y, 1 toward larger Y, and 2 along +X with the width
    ''' running toward −Y. Any other value matches no case, so nothing is drawn and DrawStar1 is
    ''' left unchanged.
    ''' </summary>
    Public Function 舌扣一(ByVal X As Single, ByVal Y As Single, ByVal TonW As Single, ByVal TonH As Single, ByVal P_dh As Single, ByVal UpDn As Int16)

        Dim p1(30) As Single
        Dim p2(30) As Single
        Dim p11(10) As Single
        Dim p12(10) As Single
        Dim crv_h As Single   '曲率高
        Dim crv_a As Single   '起終角度
        Dim crv_b As Single   '底邊長
        Dim Tu(10) As Object

        crv_h = TonH / 5 '心三個等份
        crv_a = TonH / 4 '起終角度分割數
        ' Scales crv_a by crv_h over the inset depth. With TonH=20 and P_dh=2, crv_h=4 and
        ' crv_a=5, so crv_b = 5/16*4 = 1.25. If TonH equals P_dh*2 the divisor is zero, and Single
        ' division gives infinity or NaN instead of throwing.
        crv_b = 三角型底邊(crv_a, TonH - P_dh * 2, crv_h)
        Select Case UpDn
            Case 0
                ' Worked example with X=0, Y=0, TonW=100 and the values above: p1(0..7) = 2, −2,
                ' 1.75, 7, 93, 98.25, 102, 98 and p2(0..7) = 2, −2, −14, −18, −18, −14, −2, 2.
                ' Each X pair (0,7), (1,6), (2,5), (3,4) sums to 100, so the shape is mirrored
                ' about X+TonW/2.
                p1(0) = X + P_dh
                p2(0) = Y + P_dh
                p1(1) = p1(0) - P_dh * 2
                p2(1) = p2(0) - P_dh * 2 ' > 亦可用黑點代替
                p1(2) = p1(1) + (crv_a - crv_b)
                p2(2) = p2(0) - (TonH - crv_h)
                p1(3) = p1(1) + (crv_a + crv_h)
                p2(3) = p2(2) - crv_h
                ' The flat run is sized so that p1(6) lands at X+TonW+P_dh, which puts p1(7) at
                ' X+TonW−P_dh, matching the inset of p1(0).
                p1(4) = p1(3) + TonW + P_dh * 2 - (crv_a + crv_h) * 2
                p2(4) = p2(3)
                p1(5) = p1(4) + crv_h + crv_b
                p2(5) = p2(2)
                p1(6) = p1(4) + crv_h + crv_a
                p2(6) = p2(1)
                p1(7) = p1(6) - P_dh * 2
                p2(7) = p2(0)
                ' LineGO1 receives index bounds into p1/p2. The runs 0–2, 3–4 and 5–7 leave the
                ' spans 2–3 and 4–5 to the curve calls.
                LineGO1(p1, p2, 0, 2, 0)
                p11(0) = p1(3) - (p1(3) - p1(2)) / 3
                p12(0) = p2(3) - (p2(3) - p2(2)) / 3

                p11(1) = p1(1) + crv_a
                p12(1) = p2(3)
                p11(3) = p1(2) + (p1(3) - p1(2)) / 3

                p12(3) = p2(2) + (p2(3) - p2(2)) / 3
                p11(4) = p1(2)
                p12(4) = p2(2)
                ' The middle coordinate pair, (p1(1)+crv_a, p2(3)), lies level with point 3 and
                ' crv_h short of it in X.
                With crv.CreateSubPath(p1(2), p2(2))
                    .AppendCurveSegment2(p1(3), p2(3), p11(1), p12(1), p1(3), p2(3))
                End With
                LineGO1(p1, p2, 3, 4, 0)
                p11(0) = p1(5) - (p1(5) - p1(4)) / 3
                p12(0) = p2(5) - (p2(5) - p2(4)) / 3
                p11(1) = p1(6) - crv_a
                p12(1) = p2(3)
                p11(3) = p1(5) - (p1(5) - p1(4)) / 3
                p12(3) = p2(4) + (p2(5) - p2(4)) / 3
                p11(4) = p1(4)
                p12(4) = p2(4)
                ' The right corner runs from point 5 back to point 4. Its middle pair sits one
                ' third of the way from p1(5) toward p1(4), at the level of p2(4).
                With crv.CreateSubPath(p1(5), p2(5))
                    .AppendCurveSegment2(p1(4), p2(4), p11(3), p12(4), p1(4), p2(4))
                End With

                LineGO1(p1, p2, 5, 7, 0)
                p1(8) = p1(0)
                p2(8) = p2(0)
                p1(9) = p1(7)
                p2(9) = p2(7)

                ' Every branch writes the outline's two endpoints, points 0 and 7, into slots 1
                ' and 2.
                DrawStar1.Kline_X(1) = p1(0)
                DrawStar1.Kline_Y(1) = p2(0)
                DrawStar1.Kline_X(2) = p1(7)
                DrawStar1.Kline_Y(2) = p2(7)
            ' X values match case 0, while every Y offset has its sign flipped. With Y=0 this
            ' gives p2(0..3) = −2, 2, 14, 18.
            Case 1   '向下
                p1(0) = X + P_dh
                p2(0) = Y - P_dh
                p1(1) = p1(0) - P_dh * 2
                p2(1) = p2(0) + P_dh * 2 ' > 亦可用黑點代替
                p1(2) = p1(1) + (crv_a - crv_b)
                p2(2) = p2(0) + (TonH - crv_h)
                p1(3) = p1(1) + (crv_a + crv_h)
                p2(3) = p2(2) + crv_h
                p1(4) = p1(3) + TonW + P_dh * 2 - (crv_a + crv_h) * 2
                p2(4) = p2(3)
                p1(5) = p1(4) + crv_h + crv_b
                p2(5) = p2(2)
                p1(6) = p1(4) + crv_h + crv_a
                p2(6) = p2(1)
                p1(7) = p1(6) - P_dh * 2
                p2(7) = p2(0)
                LineGO1(p1, p2, 0, 2, 0)
                p11(0) = p1(3) - (p1(3) - p1(2)) / 3
                p12(0) = p2(3) - (p2(3) - p2(2)) / 3
                p11(1) = p1(1) + crv_a
                p12(1) = p2(3)
                p11(3) = p1(2) + (p1(3) - p1(2)) / 3
                p12(3) = p2(2) + (p2(3) - p2(2)) / 3
                p11(4) = p1(2)
                p12(4) = p2(2)
                With crv.CreateSubPath(p1(2), p2(2))
                    .AppendCurveSegment2(p1(3), p2(3), p11(3), p2(3), p1(3), p2(3)) ' > 生成弧線方法
                End With
                LineGO1(p1, p2, 3, 4, 0)
                With crv.CreateSubPath(p1(4), p2(4))
                    .AppendCurveSegment2(p1(5), p2(5), p1(5) - (p1(5) - p1(4)) / 3, p2(4), p1(5), p2(5))
                End With
                LineGO1(p1, p2, 5, 7, 0)
                p11(0) = p1(5) - (p1(5) - p1(4)) / 3
                p12(0) = p2(5) - (p2(5) - p2(4)) / 3
                p11(1) = p1(6) - crv_a
                p12(1) = p2(3)
                p11(3) = p1(4) + (p1(5) - p1(4)) / 3
                p12(3) = p2(4) - (p2(5) - p2(4)) / 3
                p11(4) = p1(4)
                p12(4) = p2(4)
                p1(8) = p1(0)
                p2(8) = p2(0)
                p1(9) = p1(7)
                p2(9) = p2(7)
                DrawStar1.Kline_X(1) = p1(0)
                DrawStar1.Kline_Y(1) = p2(0)
                DrawStar1.Kline_X(2) = p1(7)
                DrawStar1.Kline_Y(2) = p2(7)
                Exit Select
            ' The axes swap here: depth is measured along +X from p1(1), and width along −Y.
            Case 2  '向左
                p1(0) = X - P_dh
                p2(0) = Y - P_dh
                p1(1) = p1(0) + P_dh * 2
                p2(1) = p2(0) + P_dh * 2
                p1(2) = p1(1) + (TonH - crv_h)
                p2(2) = p2(1) - (crv_a - crv_b)
                p1(3) = p1(2) + crv_h
                p2(3) = p2(2) - (crv_a - crv_b)

                ' Points 7 to 4 are built backward from point 0 across the width. With Y=0,
                ' TonW=100 and P_dh=2, p2(0)=−2, p2(7)=−98 and p2(6)=−102.
                p1(7) = p1(0)
                p2(7) = p2(0) - (TonW - P_dh * 2)
                p1(6) = p1(1)
                p2(6) = p2(7) - P_dh * 2
                p1(5) = p1(2)
                p2(5) = p2(6) + (crv_a - crv_b)
                p1(4) = p1(3)
                p2(4) = p2(5) + crv_h
                LineGO1(p1, p2, 0, 2, 0)
                p11(0) = p1(3) + (p2(3) - p2(2)) / 3
                p12(0) = p2(3) + (p1(3) - p1(2)) / 3
                p11(1) = p1(3)
                p12(1) = p2(3) - crv_a
                p11(3) = p1(2) - (p2(3) - p2(2)) / 3
                p12(3) = p2(2) - (p1(3) - p1(2)) / 3
                p11(4) = p1(2)
                p12(4) = p2(2)
                ' The middle pair here is (p1(3), p2(2) − crv_h/3).
                With crv.CreateSubPath(p1(2), p2(2))
                    .AppendCurveSegment2(p1(3), p2(3), p11(1), p2(2) - crv_h / 3, p1(3), p2(3))
                End With
                LineGO1(p1, p2, 3, 4, 0)
                p11(0) = p1(5) - (p1(5) - p1(4)) / 3
                p12(0) = p2(5) - (p2(5) - p2(4)) / 3
                p11(1) = p1(6) - crv_a
                p12(1) = p2(3)
                p11(3) = p1(5) + (p1(5) - p1(4)) / 3
                p12(3) = p2(4) + (p2(5) - p2(4)) / 3
                p11(4) = p1(4)
                p12(4) = p2(4)
                With crv.CreateSubPath(p1(5), p2(5))
                    .AppendCurveSegment2(p1(4), p2(4), p1(4), p2(5) + crv_h / 3, p1(4), p2(4))
                End With

                LineGO1(p1, p2, 5, 7, 0)
                p1(8) = p1(0)
                p2(8) = p2(0)

                p1(9) = p1(7)
                p2(9) = p2(7)
                DrawStar1.Kline_X(1) = p1(0)
                DrawStar1.Kline_Y(1) = p2(0)
                DrawStar1.Kline_X(2) = p1(7)
                DrawStar1.Kline_Y(2) = p2(7)

        End Select
        Return Tu(6)
    End Function

    ''' <summary>
    ''' Gives the base of a smaller triangle that shares its angle with a larger one: 大底邊 × 小對邊 /
    ''' 大對邊. For example, 5, 16, 4 gives 1.25.
    ''' </summary>
    Public Function 三角型底邊(ByVal 大底邊 As Single, ByVal 大對邊 As Single, ByVal 小對邊 As Single) As Single
        三角型底邊 = 大底邊 / 大對邊 * 小對邊

    End Function

End Module
