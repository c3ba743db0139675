' Sets up a centimetre-based drawing document with four named layers on its first page, adds
' horizontal dimension lines, and draws half of a slot outline from straight and curved segments.
' The slot routine writes into the shared curve crv through LineGO1 and CreateSubPath, so crv must
' already hold a curve before it is called.
Imports System.Resources

Partial Module mainModule
    Public Sub SizelineW1(ByVal x1 As Double, ByVal y As Double, ByVal x2 As Double, ByVal TxtY As Single, Optional ByVal TxtX As Single = 0)
        ' Measures from (x1, y) to (x2, y) in centimetres with two decimals; TxtY and TxtX
        ' position the label, and the outline and text colours are fixed CMYK values.
        DRAW.ActiveLayer.CreateLinearDimension(cdrDimensionHorizontal, DRAW.CreateSnapPoint(x1, y), DRAW.CreateSnapPoint(x2, y), True, TxtX, TxtY, cdrDimensionStyleDecimal, 2, True, cdrDimensionUnitCentimeters, cdrDimensionWithinLine, False, False, True, "", "", -1, DRAW.ArrowHeads(1), DRAW.CreateCMYKColor(100, 100, 0, 0), "Arial", 10, DRAW.CreateCMYKColor(100, 0, 0, 0))
    End Sub

    Public Sub SetNewPage()
        DRAW.Unit = cdrCentimeter
        ' The new document is kept in DrawStar1.doc1 and gets its own centimetre unit in addition
        ' to the application's.
        DrawStar1.doc1 = DRAW.CreateDocument
        DrawStar1.doc1.Unit = cdrCentimeter
        DrawStar1.doc1.Pages(1).CreateLayer(My.Resources.製稿圖層)
        DrawStar1.doc1.Pages(1).CreateLayer(My.Resources.尺寸台紙)
        DrawStar1.doc1.Pages(1).CreateLayer(My.Resources.裁切線)
        DrawStar1.doc1.Pages(1).CreateLayer(My.Resources.尺寸標示)
    End Sub

    Public Sub 半個插孔(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal H As Single, ByVal UPdn As Integer)
        Dim nodeX(10), nodeY(10) As Single
        ' UPdn 0 opens downward and 1 opens upward; any other value draws nothing. Example with
        ' X=0, Y=0, W=2, H=3 and UPdn 0: the nodes are (0,0), (0,-3), (1,-4), (2,-3), (2,0).
        Select Case UPdn
            Case 0
                nodeX(0) = X
                nodeY(0) = Y
                nodeX(1) = nodeX(0)
                nodeY(1) = nodeY(0) - H
                nodeX(2) = nodeX(1) + W / 2
                nodeY(2) = nodeY(1) - W / 2
                nodeX(3) = nodeX(2) + W / 2
                nodeY(3) = nodeY(2) + W / 2
                nodeX(4) = nodeX(0) + W
                nodeY(4) = nodeY(0)


                LineGO1(nodeX, nodeY, 0, 1, 0)
                ' The two curve subpaths round the bottom between nodes 1 and 3; the control point
                ' W/2 below node 1 bends the first arc.
                With crv.CreateSubPath(nodeX(1), nodeY(1))
                    .AppendCurveSegment2(nodeX(2), nodeY(2), nodeX(1), nodeY(1) - W / 2, nodeX(2), nodeY(2))
                End With
                With crv.CreateSubPath(nodeX(2), nodeY(2))
                    .AppendCurveSegment2(nodeX(3), nodeY(3), nodeX(2), nodeY(2), nodeX(3), nodeY(3) - W / 2)
                End With
                LineGO1(nodeX, nodeY, 3, 4, 0)
            Case 1
                nodeX(0) = X
                nodeY(0) = Y
                nodeX(1) = nodeX(0)
                nodeY(1) = nodeY(0) + H
                nodeX(2) = nodeX(1) + W / 2
                nodeY(2) = nodeY(1) + W / 2
                nodeX(3) = nodeX(2) + W / 2
                nodeY(3) = nodeY(2) - W / 2
                nodeX(4) = nodeX(0) + W
                nodeY(4) = nodeY(0)

                LineGO1(nodeX, nodeY, 0, 1, 0)
                With crv.CreateSubPath(nodeX(1), nodeY(1))
                    .AppendCurveSegment2(nodeX(2), nodeY(2), nodeX(1), nodeY(1) + W / 2, nodeX(2), nodeY(2))
                End With
                With crv.CreateSubPath(nodeX(2), nodeY(2))
                    .AppendCurveSegment2(nodeX(3), nodeY(3), nodeX(2), nodeY(2), nodeX(3), nodeY(3) + W / 2)
                End With
                LineGO1(nodeX, nodeY, 3, 4, 0)

            Case 3, 4
                '底部橫插孔
        End Select
    End Sub
End Module
