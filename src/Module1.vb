''' <summary>
''' Draws outline geometry into a drawing application held in DRAW, which OpenDRAW creates by late
''' binding. Two output styles are mixed. LineGO, LineGO2, 方塊, LineGOB and LeftRadian each make a
''' finished shape on the active layer, while LineGO1 and LeftRadianNew only append open subpaths to
''' the shared curve crv, and the piece, ear and tongue routines are built on those two. The piece
''' routines fill small local coordinate arrays from their arguments and pass index ranges to LineGO
''' or LineGO1, rounding the corners between ranges with a curve segment whose end lands on the
''' neighbouring run's end point. InsertdowA and InsertdowA11 place 插底母, a side piece, 插底公 and a
''' mirrored side piece along one row at computed x offsets, while sInsertdow strokes through
''' DrawStar1.Corelshell with coordinates passed through CorelCentimeters.
''' </summary>
Module Module1

    ''' <summary>
    ''' Late-bound application object that stays Nothing until OpenDRAW succeeds or other code
    ''' assigns it; LineGO, LineGO2, LineGOB, 方塊, LeftRadian and GuideLine all reach through it, so
    ''' they need it set before they run.
    ''' </summary>
    Public DRAW As Object      '繪圖物件
    Public sX As Object      '鏈接物件

    ''' <summary>
    ''' crv is the shared curve that LineGO1, LeftRadianNew, 插勾底, 插底左右, 插底母, 插底公, DrawLineArta1,
    ''' TongueLine1 and BoxEarNew1/2 append subpaths to. It must already hold a curve before any of
    ''' them run. LineGOB replaces it every time it is called.
    ''' </summary>
    Public crv As Object    '曲線集

    ''' <summary>
    ''' Binds DRAW to the drawing application of the chosen version (DrawStar1.CorelVer). Returns False,
    ''' after telling the user, when it cannot be started.
    ''' </summary>
    Public Function OpenDRAW() As Boolean
        ' Any error raised while creating the object jumps to NoDraw, so the caller gets False
        ' instead of an exception, and DRAW is left as it was because the assignment never
        ' completed.
        On Error GoTo NoDraw
        DRAW = CreateObject(DrawStar1.CorelVer)
        ' Returning here keeps the success path from falling through into the NoDraw handler
        ' below.
        Return True
NoDraw: MsgBox("啟動 DRAW 失敗,請先確認您的系統有安裝這個版本的DRAW, 或者,您可以嘗試先啟動DRAW 再執行本程式")
        Return False
    End Function
    ''' <summary>
    ''' Values for the Dh argument of the BoxEarNew routines; those routines also test Dh = 2, which
    ''' neither constant names, and treat any value other than DstLeft like DstRight unless 2 is
    ''' tested.
    ''' </summary>
    Public Const DstRight As Integer = 0        'DST文件右轉  (DST file to turn right)
    Public Const DstLeft As Integer = 1         'DST文件左轉  (DST file to turn left)

    ' CorelDraw interface constants  CorelDraw請口常數 
    Public Const cdrWindowMaximized = 3
    Public Const cdrCentimeter = 4
    Public Const cdrDimensionHorizontal = 0
    Public Const cdrDimensionVertical = 1
    Public Const cdrDimensionStyleDecimal = 0
    Public Const cdrDimensionUnitCentimeters = 14
    Public Const cdrDimensionWithinLine = 1
    Public Const cdrLinearFountainFill = 1
    Public Const cdrRadialFountainFill = 2
    Public Const cdrConicalFountainFill = 3
    Public Const cdrSquareFountainFill = 4
    ' Fill reference points 充滿參考點  
    Public Const cdrTopRight = 1
    Public Const cdrTopMiddle = 2
    Public Const cdrTopLeft = 3
    Public Const cdrMiddleLeft = 4
    Public Const cdrBottomLeft = 5
    Public Const cdrBottomMiddle = 6
    Public Const cdrBottomRight = 7
    Public Const cdrMiddleRight = 8
    Public Const cdrCenter = 9
    ' Blend modes 顏色模式
    Public Const cdrDirectFountainFillBlend = 0
    Public Const cdrRainbowCWFountainFillBlend = 1
    Public Const cdrRainbowCCWFountainFillBlend = 2
    Public Const cdrCustomFountainFillBlend = 3
    Public Const cdrBlendSteps = 0
    Public Const cdrBlendSpacing = 1
    ' Drop Shadow Effect
    Public Const cdrDropShadowFlat = 0
    Public Const cdrDropShadowBottom = 1
    Public Const cdrDropShadowTop = 2
    Public Const cdrDropShadowLeft = 3
    Public Const cdrDropShadowRight = 4
    Public Const cdrEdgeLinear = 0
    Public Const cdrEdgeSquared = 1
    Public Const cdrEdgeFlat = 2
    Public Const cdrEdgeInverseSquared = 3
    Public Const cdrEdgeMesa = 4
    Public Const cdrEdgeGaussian = 5
    Public Const cdrFeatherInside = 0
    Public Const cdrFeatherMiddle = 1
    Public Const cdrFeatherOutside = 2
    Public Const cdrFeatherAverage = 3

    Public Const cdrMergeNormal = 0
    Public Const cdrMergeAdd = 7
    Public Const cdrMergeSubtract = 8
    Public Const cdrMergeDifference = 24
    Public Const cdrMergeMultiply = 9
    Public Const cdrMergeDivide = 10
    Public Const cdrMergeIfLighter = 11
    Public Const cdrMergeIfDarker = 12
    Public Const cdrMergeTexturize = 13
    Public Const cdrMergeInvert = 6
    Public Const cdrMergeAND = 1
    Public Const cdrMergeOR = 2
    Public Const cdrMergeXOR = 3

    Public Const cdrMergeHue = 15
    Public Const cdrMergeSaturation = 16
    Public Const cdrMergeLightness = 17
    Public Const cdrMergeRed = 18
    Public Const cdrMergeGreen = 19
    Public Const cdrMergeBlue = 20

    ''' <summary>
    ''' Outline join and cap values; in both groups -1 marks the undefined setting and the others
    ''' count up from 0.
    ''' </summary>
    Public Const cdrOutlineUndefinedLineJoin = -1
    Public Const cdrOutlineMiterLineJoin = 0
    Public Const cdrOutlineRoundLineJoin = 1
    Public Const cdrOutlineBevelLineJoin = 2

    Public Const cdrOutlineUndefinedLineCaps = -1
    Public Const cdrOutlineButtLineCaps = 0
    Public Const cdrOutlineRoundLineCaps = 1
    Public Const cdrOutlineSquareLineCaps = 2

    '----------------------------------------------------------------------

    Public Sub LeftRadian(ByRef Rad_X1 As Single, ByRef Rad_Y1 As Single, ByRef RadiusLong As Single, ByRef ControlSize As Single, ByRef RL As Short, ByRef Direction As Short)
        ' Creates one curved shape on DRAW's active layer, with no fill, from (Rad_X1, Rad_Y1) to
        ' the end point computed below; RL picks where the end lies relative to the start, and
        ' sInsertdow uses it to round the corner where two of its strokes meet. The ByRef
        ' arguments are only read, never written back.
        Dim Rad_X2 As Single, Rad_Y2 As Single, Rad_X3 As Single, Rad_Y3 As Single
        Dim ControlX As Single, ControlY As Single
        Dim SolidX As Single, SolidY As Single

        ' With Direction 0, ControlX and ControlY keep their default 0. Example, RL 2 and
        ' RadiusLong 0.3: end (X1-0.3, Y1-0.3), control (X1+0.3, Y1). With Direction 1 the control
        ' becomes (X1, Y1-(0.3-ControlSize)).
        If Direction = 0 Then
            SolidX = RadiusLong
            SolidY = 0
        Else
            ' ControlX is 0 here and is never set in the other branch either, so it drops out of
            ' every formula below; only ControlY and the Solid pair differ between the two
            ' directions.
            ControlX = 0
            ControlY = ControlSize
            SolidX = 0
            SolidY = RadiusLong
        End If
        ' Cases 4 and 5 use ControlSize whatever Direction is. An RL outside 0 to 5 leaves the end
        ' and control points at 0,0.
        Select Case RL
            Case 0
                Rad_X2 = Rad_X1
                Rad_Y2 = Rad_Y1 + RadiusLong - ControlY
                Rad_X3 = Rad_X1 + RadiusLong - ControlX
                Rad_Y3 = Rad_Y1 + RadiusLong
            Case 1
                Rad_X2 = Rad_X1 + RadiusLong
                Rad_Y2 = Rad_Y1 - ControlY
                Rad_X3 = Rad_X1 + RadiusLong
                Rad_Y3 = Rad_Y1 - RadiusLong
            ' Case 2 is the only case that reads SolidX and SolidY: with Direction 0 the control
            ' lies RadiusLong to the right of the start, with Direction 1 it lies RadiusLong minus
            ' ControlSize below it.
            Case 2
                Rad_X3 = Rad_X1 - RadiusLong
                Rad_Y3 = Rad_Y1 - RadiusLong
                Rad_X2 = Rad_X1 + (SolidX - ControlX)
                Rad_Y2 = Rad_Y1 - (SolidY - ControlY)
            Case 3
                Rad_X2 = Rad_X1 - RadiusLong - ControlX
                Rad_Y2 = Rad_Y1 + ControlY
                Rad_X3 = Rad_X1 - RadiusLong
                Rad_Y3 = Rad_Y1 + RadiusLong
            Case 4
                Rad_X3 = Rad_X1 + RadiusLong
                Rad_Y3 = Rad_Y1 - RadiusLong
                Rad_X2 = Rad_X3 - ControlSize
                Rad_Y2 = Rad_Y3
            Case 5
                Rad_X3 = Rad_X1 - RadiusLong
                Rad_Y3 = Rad_Y1 - RadiusLong
                Rad_X2 = Rad_X3 + (RadiusLong - ControlSize)
                Rad_Y2 = Rad_Y3
        End Select
        ' The start point doubles as its own first control point, so the bend comes only from
        ' (Rad_X2, Rad_Y2); unlike LineGO, the new shape gets no name and no outline colour here.
        DRAW.ActiveLayer.CreateCurveSegment2(Rad_X1, Rad_Y1, Rad_X1, Rad_Y1, Rad_X2, Rad_Y2, Rad_X3, Rad_Y3).Fill.ApplyNoFill()
    End Sub
    ''' <summary>
    ''' Draws one ear outline as a single new shape through LineGO, seven points indexed 1 to 7. LR
    ''' 0, 1 and 6 run rightwards from (x, y) and rise by EarSize; LR 2 to 5 run leftwards and fall
    ''' by EarSize. Dh moves one end by half of A_Size: DstLeft moves the start in LR 0 and the end
    ''' in LR 2 and 3, and Dh 2 moves the end in LR 6. Any other LR leaves every point at 0,0.
    ''' </summary>
    Public Sub BoxEarNew(ByRef x As Single, ByRef y As Single, ByRef EarSize1 As Single, ByRef BoxWidthSize As Single, ByRef A_Size As Single, ByRef B_Size As Single, ByRef LR As Short, ByVal Dh As Short)
        Dim Kline_X1(10) As Single
        Dim Kline_Y1(10) As Single
        Dim EarSize As Single = EarSize1
        ' Half of A_Size; the base points 2 and 6 sit this far off y in every case but 0, where
        ' only DstLeft moves them.
        Dim A_SizeMM As Single = A_Size / 2
        Select Case LR
            ' Example with x 0, y 0, EarSize 2, BoxWidthSize 10, A_Size 1, B_Size 0.5 and Dh
            ' DstRight: points run (0,0), (0.5,0), (0.5,0.4), (0.4,2), (9,2), (9,0), (10,0), a
            ' flap 2 high with a slanted left side and a square right side.
            Case 0
                Kline_X1(1) = x
                If Dh = DstLeft Then
                    Kline_Y1(1) = y - A_SizeMM
                Else
                    Kline_Y1(1) = y
                End If
                Kline_X1(2) = x + B_Size
                Kline_Y1(2) = Kline_Y1(1)
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) + EarSize * 0.2
                Kline_X1(4) = Kline_X1(1) + EarSize * 0.2
                Kline_Y1(4) = Kline_Y1(2) + EarSize
                Kline_X1(5) = Kline_X1(1) + BoxWidthSize - A_Size
                Kline_Y1(5) = Kline_Y1(4)
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) + BoxWidthSize
                Kline_Y1(7) = y
            ' Mirror of case 0 along x: the square shoulder is at the start, A_Size in, and the
            ' slanted one at the far end, B_Size in; the base drops by A_SizeMM at point 2 while
            ' point 7 returns to y.
            Case 1
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x + A_Size
                Kline_Y1(2) = Kline_Y1(1) - A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) + EarSize
                Kline_X1(4) = Kline_X1(1) + BoxWidthSize - EarSize * 0.2
                Kline_Y1(4) = Kline_Y1(3)
                Kline_X1(5) = Kline_X1(1) + BoxWidthSize - B_Size
                Kline_Y1(5) = Kline_Y1(2) + EarSize * 0.2
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) + BoxWidthSize
                Kline_Y1(7) = Kline_Y1(1)

            ' Case 1 turned half round: x decreases and the ear hangs EarSize below a base that
            ' sits A_SizeMM above y.
            Case 2
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x - A_Size
                Kline_Y1(2) = Kline_Y1(1) + A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) - EarSize
                Kline_X1(4) = Kline_X1(1) - (BoxWidthSize - EarSize * 0.2)
                Kline_Y1(4) = Kline_Y1(3)
                Kline_X1(5) = Kline_X1(1) - (BoxWidthSize - B_Size)
                Kline_Y1(5) = Kline_Y1(1) - EarSize * 0.2
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) - BoxWidthSize
                If Dh = DstLeft Then
                    Kline_Y1(7) = y + A_SizeMM
                Else
                    Kline_Y1(7) = y
                End If
            ' Cases 3 and 4 share every point but the end: case 4 returns to y whatever Dh is,
            ' case 3 ends on the raised base line under DstLeft.
            Case 3
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x - B_Size
                Kline_Y1(2) = Kline_Y1(1) + A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) - EarSize * 0.2
                Kline_X1(4) = Kline_X1(2) - EarSize * 0.2
                Kline_Y1(4) = y - EarSize
                Kline_X1(5) = Kline_X1(1) - (BoxWidthSize - A_Size)
                Kline_Y1(5) = Kline_Y1(4)
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) - BoxWidthSize
                If Dh = DstLeft Then
                    Kline_Y1(7) = Kline_Y1(2)
                Else
                    Kline_Y1(7) = Kline_Y1(1)
                End If
            Case 4
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x - B_Size
                Kline_Y1(2) = Kline_Y1(1) + A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) - EarSize * 0.2
                Kline_X1(4) = Kline_X1(2) - EarSize * 0.2
                Kline_Y1(4) = y - EarSize
                Kline_X1(5) = Kline_X1(1) - (BoxWidthSize - A_Size)
                Kline_Y1(5) = Kline_Y1(4)

                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) - BoxWidthSize
                Kline_Y1(7) = Kline_Y1(1)
            ' Same points as case 2 except that the end stays on the base line at y + A_SizeMM
            ' whatever Dh is.
            Case 5
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x - A_Size
                Kline_Y1(2) = Kline_Y1(1) + A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) - EarSize
                Kline_X1(4) = Kline_X1(1) - (BoxWidthSize - EarSize * 0.2)
                Kline_Y1(4) = Kline_Y1(3)
                Kline_X1(5) = Kline_X1(1) - (BoxWidthSize - B_Size)
                Kline_Y1(5) = Kline_Y1(1) - EarSize * 0.2
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) - BoxWidthSize
                Kline_Y1(7) = Kline_Y1(2)

            ' Case 0's shape with its base A_SizeMM below y regardless of Dh; Dh 2 keeps the end
            ' on that lower line, any other value returns it to y.
            Case 6
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x + B_Size
                Kline_Y1(2) = Kline_Y1(1) - A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) + EarSize * 0.2
                Kline_X1(4) = Kline_X1(1) + EarSize * 0.2
                Kline_Y1(4) = Kline_Y1(2) + EarSize
                Kline_X1(5) = Kline_X1(1) + BoxWidthSize - A_Size
                Kline_Y1(5) = Kline_Y1(4)
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) + BoxWidthSize
                If Dh <> 2 Then
                    Kline_Y1(7) = Kline_Y1(1)
                Else
                    Kline_Y1(7) = Kline_Y1(1) - A_SizeMM
                End If
        End Select
        ' Index 0 of the arrays is skipped; COL 0 makes SetOutLineColor apply the DrawStar1.Knife
        ' colour.
        LineGO(Kline_X1, Kline_Y1, 1, 7, 0)  '插底
    End Sub
    ''' <summary>
    ''' Draws a straight edge of length L from (x, y) into crv with a gap of width tw centred in it,
    ''' and has mainModule.TongueBuckle fill the gap; the function returns whatever TongueBuckle
    ''' returns.
    ''' </summary>
    Public Function TongueLine(ByRef x As Single, ByRef y As Single, ByRef L As Single, ByRef TL As Single, ByRef tw As Single, ByRef TR As Single, ByRef UpDown As String)
        Dim Kline_X(20) As Single  '前片形
        Dim Kline_Y(20) As Single  '前片形
        Dim TH As Single
        ' Select Case compares the whole string, so anything besides "up" or "down" leaves TH at 0
        ' and the buckle is anchored on the edge line itself.
        Select Case UpDown
            Case "up"
                TH = TL
            Case "down"
                TH = -TL
        End Select
        Kline_X(0) = x
        Kline_Y(0) = y
        ' Example x 0, L 10, tw 4: points at x 0, 3, 7 and 10, giving straight pieces from 0 to 3
        ' and 7 to 10 around an opening 4 wide. With L smaller than tw the offset is negative and
        ' the pieces overlap the opening.
        Kline_X(1) = Kline_X(0) + (L - tw) / 2
        Kline_Y(1) = Kline_Y(0)
        Kline_X(2) = Kline_X(1) + tw
        Kline_Y(2) = Kline_Y(1)
        Kline_X(3) = Kline_X(0) + L
        Kline_Y(3) = Kline_Y(1)
        LineGO1(Kline_X, Kline_Y, 0, 1, 0)
        ' The subpaths enter crv in left-to-right order: first piece, buckle, second piece; the
        ' buckle starts at the gap's left end, at y - TH.
        TongueLine = mainModule.TongueBuckle(Kline_X(1), Kline_Y(1) - TH, TL, tw, TR, UpDown)
        LineGO1(Kline_X, Kline_Y, 2, 3, 0)
    End Function

    ''' <summary>
    ''' Creates one new shape per call: the open polyline through FirstIndex to LastIndex inclusive,
    ''' with no fill, the COL outline colour and the name "DrawStar_Line".
    ''' </summary>
    Public Sub LineGO(ByRef Lox() As Single, ByRef Loy() As Single, ByRef FirstIndex As Short, ByRef LastIndex As Short, ByRef COL As Short)
        Dim Obj As Object
        Dim i As Integer
        Dim QQ As Object
        ' A zero-length line at the first point provides a real shape on the active layer; its
        ' geometry is replaced by CopyAssign below, so only the shape itself comes from this call.
        QQ = DRAW.ActiveLayer.CreateLineSegment(Lox(FirstIndex), Loy(FirstIndex), Lox(FirstIndex), Loy(FirstIndex))
        QQ.Fill.ApplyNoFill()
        ' The path is assembled in a separate document curve rather than in crv, so LineGO leaves
        ' crv untouched.
        Obj = DRAW.ActiveDocument.CreateCurve
        With Obj.CreateSubPath(Lox(FirstIndex), Loy(FirstIndex))
            ' When LastIndex is not above FirstIndex the loop body never runs and the shape is a
            ' single point; indexes outside the array bounds raise an IndexOutOfRangeException.
            For i = FirstIndex + 1 To LastIndex
                .AppendLineSegment(Lox(i), Loy(i))
            Next i
        End With
        QQ.Curve.CopyAssign(Obj)
        ' The colour is set after the geometry is copied in; COL 0, 1 and any other value select
        ' the three branches of SetOutLineColor.
        SetOutLineColor(COL, QQ)
        QQ.Name = "DrawStar_Line"
    End Sub
    ''' <summary>
    ''' Draws an unfilled rectangle between corners (X1, Y1) and (X2, Y2) on the active layer,
    ''' colours its outline through SetOutLineColor and returns the shape so the caller can change
    ''' it further.
    ''' </summary>
    Public Function 方塊(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal COL As Integer)
        Dim Module方塊 As Object
        Module方塊 = DRAW.ActiveLayer.CreateRectangle(X1, Y1, X2, Y2)
        Module方塊.Fill.ApplyNoFill()
        SetOutLineColor(COL, Module方塊)
        方塊 = Module方塊
    End Function
    ''' <summary>
    ''' Lays four pieces along row y, left to right for lr 0: 插底母 over width InsSL, a side piece
    ''' over InsSW, 插底公 over InsSL, and a mirrored side piece over InsSW, for a total run of 2 ×
    ''' (InsSL + InsSW). fm is the paper thickness passed to every piece; AppInor 0 picks 插底左右 for
    ''' both side pieces and any other value picks 插勾底.
    ''' </summary>
    Public Sub InsertdowA(ByRef x As Single, ByRef y As Single, ByRef lr As Single, ByRef InsSL As Single, ByRef InsSW As Single, ByRef InsSH As Single, ByRef fm As Single, Optional ByVal AppInor As Integer = 0) ' 棚趺広
        Dim Kline_X(50) As Single  '前片形
        Dim Kline_Y(50) As Single  '前片形
        Dim PaperDep As Single = fm    '用紙厚さ

        If lr = 0 Then
            Kline_X(0) = x
            Kline_Y(0) = y
            ' The piece routines receive (InsSL, InsSW) as their (width, depth) pair, so 插底母 and
            ' 插底公 are InsSL wide with InsSW setting their depth, while each side piece extends
            ' InsSW along x.
            Call 插底母(Kline_X(0), Kline_Y(0), InsSL, InsSW, PaperDep)
            Kline_X(1) = Kline_X(0) + InsSL
            Kline_Y(1) = Kline_Y(0)
            Select Case AppInor
                Case 0 ' 左右
                    Call 插底左右(Kline_X(1), Kline_Y(1), InsSL, InsSW, PaperDep, 1)
                Case Else
                    Call 插勾底(Kline_X(1), Kline_Y(1), InsSL, InsSW, PaperDep, 1)
            End Select

            Kline_X(2) = Kline_X(1) + InsSW
            Kline_Y(2) = Kline_Y(0)
            Call 插底公(Kline_X(2), Kline_Y(2), InsSL, InsSW, PaperDep)
            ' The last side piece is drawn with RL 0, which runs leftwards, so it is anchored at
            ' its far end, X(2) + InsSL + InsSW, and closes back onto the right edge of 插底公.
            ' Example InsSL 4, InsSW 3 from x 0: the pieces span 0–4, 4–7, 7–11 and 11–14.
            Kline_X(3) = Kline_X(2) + InsSW + InsSL
            Kline_Y(3) = Kline_Y(0)
            Select Case AppInor
                Case 0 ' 左右
                    Call 插底左右(Kline_X(3), Kline_Y(0), InsSL, InsSW, PaperDep, 0)
                Case Else
                    Call 插勾底(Kline_X(3), Kline_Y(0), InsSL, InsSW, PaperDep, 0)
            End Select
        Else
            Kline_X(0) = x + InsSW   '插底座標 不変
            Kline_Y(0) = y
            Select Case AppInor
                Case 0 ' 左右
                    Call 插底左右(Kline_X(0), Kline_Y(0), InsSL, InsSW, PaperDep, 0)
                Case Else
                    Call 插勾底(Kline_X(0), Kline_Y(0), InsSL, InsSW, PaperDep, 0)
            End Select
            Kline_X(1) = Kline_X(0)
            Kline_Y(1) = Kline_Y(0)
            Call 插底母(Kline_X(1), Kline_Y(1), InsSL, InsSW, PaperDep)
            Kline_X(2) = Kline_X(1) + InsSL
            Kline_Y(2) = Kline_Y(0)
            Select Case AppInor
                Case 0 ' 左右
                    Call 插底左右(Kline_X(2), Kline_Y(2), InsSL, InsSW, PaperDep, 1)
                Case Else
                    Call 插勾底(Kline_X(2), Kline_Y(2), InsSL, InsSW, PaperDep, 1)
            End Select
            Kline_X(3) = Kline_X(2) + InsSW
            Kline_Y(3) = Kline_Y(0)
            Call 插底公(Kline_X(3), Kline_Y(3), InsSL, InsSW, PaperDep)
        End If
    End Sub
    ''' <summary>
    ''' Draws through the four piece calls at its end, which take their anchors from Kline_X(0),
    ''' Kline_X(14), Kline_X(22) and Kline_X(33) on row y; fm is the paper thickness and AppInor
    ''' chooses the side-piece style as in InsertdowA.
    ''' </summary>
    Public Sub InsertdowA11(ByRef x As Single, ByRef y As Single, ByRef lr As Single, ByRef InsSL As Single, ByRef InsSW As Single, ByRef InsSH As Single, ByRef fm As Single, Optional ByVal AppInor As Integer = 0) ' 棚趺広

        Dim Earc As Single, EarY As Single, EarYB As Single
        Dim EarXSD As Single, EarXSU As Single, EarYS As Single, TS As Single
        Dim W1 As Single, W4 As Single
        Dim ArcXA As Single, ArcYA As Single
        Dim Kline_X(50) As Single  '前片形
        Dim Kline_Y(50) As Single  '前片形
        Dim PaperDepth As Single = fm
        Dim PaperDep As Single
        Dim Fix02 As Single
        Dim W3 As Single
        Dim W5 As Single
        Dim W8 As Single

        If PaperDep > 0.2 Then
            Fix02 = 0.2
        Else
            Fix02 = 0.1
        End If
        ' Truncated sizes: W3 is two thirds of InsSW after flooring a third to hundredths, W4 a
        ' quarter of InsSL capped at half of InsSW, W1 half of InsSW, and W8 a ninth of W3 to
        ' tenths. Example InsSL 4, InsSW 3: W3 2, W4 1, W1 1.5, W8 0.2.
        W3 = Int(InsSW / 3 * 100) / 100 * 2
        W4 = Int(InsSL / 4 * 100) / 100
        If W4 > (InsSW / 2) Then W4 = InsSW / 2
        W1 = Int((InsSW / 2) * 100) / 100
        W8 = Int((W3 / 9) * 10) / 10
        ' ArcXA starts one paper thickness in from the start edge, which is x for lr 0 and x +
        ' InsSW otherwise, so Kline_X(0) below lands on x or x + InsSW.
        If lr = 0 Then '  右挿 作成
            ArcXA = x + PaperDepth
            ArcYA = y
            EarXSD = ArcXA + InsSH - PaperDepth * 2
        Else
            ArcXA = x + PaperDepth + InsSW
            ArcYA = y
            EarXSD = ArcXA + InsSH - PaperDepth * 2
        End If
        If lr = 0 Then '  右挿 作成
            Kline_X(0) = x
            Kline_Y(0) = y
        Else      '左顯示
            Kline_X(0) = ArcXA - PaperDepth
            Kline_Y(0) = ArcYA
        End If
        If lr = 0 Then '  右挿 作成
            Kline_Y(1) = ArcYA
            Kline_X(1) = ArcXA
        Else
            Kline_Y(1) = ArcYA
            Kline_X(1) = ArcXA

        End If
        Kline_Y(2) = ArcYA - W3
        Kline_X(2) = ArcXA

        EarXSU = ArcXA + (W4 - W8 - (PaperDepth + Fix02))
        EarYS = ArcYA - W3
        Kline_Y(3) = EarYS
        Kline_X(3) = EarXSU

        Kline_X(4) = EarYS + W8
        Kline_Y(4) = EarXSU + W8

        Kline_X(5) = EarXSU + W8
        Kline_Y(5) = ArcYA - W3 + W8

        Kline_X(6) = EarXSU + W8
        Kline_Y(6) = ArcYA - W1
        Kline_X(7) = EarXSD - W4 + (PaperDepth + Fix02)
        Kline_Y(7) = ArcYA - W1

        Kline_X(8) = EarXSD - W4 + (PaperDepth + Fix02)
        Kline_Y(8) = ArcYA - W3 + W8
        Kline_X(9) = EarXSD - W4 + (PaperDepth + Fix02) + W8
        Kline_Y(9) = ArcYA - W3
        Kline_X(10) = EarXSD - W4 + (PaperDepth + Fix02) + W8
        Kline_Y(10) = ArcYA - W3
        Kline_X(11) = EarXSD
        Kline_Y(11) = ArcYA - W3
        Kline_X(12) = EarXSD
        Kline_Y(12) = ArcYA
        Kline_X(13) = EarXSD + PaperDepth
        Kline_Y(13) = ArcYA
        '----------- 左挿-----------------------
        TS = Int(InsSH / 2 * 100) / 100
        W5 = (W4 + (W4 / 2))
        If W5 > TS Then W5 = TS
        ' In both branches EarY, and so Kline_X(14), equals Kline_X(0) + InsSL, the point where
        ' the first side piece starts; ArcXA is then moved on by InsSW less one paper thickness.
        If lr = 0 Then '  右挿 作成
            EarY = ArcXA + InsSL - PaperDepth
            ArcXA = EarY + InsSW - PaperDepth
            Earc = y
        Else      '左挿
            EarY = Kline_X(0) + InsSL
            ArcXA = EarY + InsSW - PaperDepth
            Earc = y
        End If
        Kline_X(14) = EarY
        Kline_Y(14) = Kline_Y(0)
        Kline_X(15) = EarY + W1
        Kline_Y(15) = Kline_Y(14) - W4
        Kline_X(16) = EarY + W1
        Kline_Y(16) = Earc - W5 + W8

        Kline_X(17) = EarY + W1 + W8
        Kline_Y(17) = Earc - W5

        Kline_X(18) = EarY + W1 + W8
        Kline_Y(18) = Earc - W5

        Kline_X(19) = ArcXA
        Kline_Y(19) = Earc - W5

        Kline_X(20) = ArcXA
        Kline_Y(20) = Earc

        Kline_X(21) = ArcXA + PaperDepth
        Kline_Y(21) = Earc

        ' EarYS, and so Kline_X(22), is ArcXA + PaperDepth, which works out to Kline_X(14) +
        ' InsSW: 插底公 starts where the first side piece ends.
        EarYS = ArcXA + PaperDepth
        EarXSD = ArcXA + InsSH + PaperDepth
        EarXSU = y
        Kline_X(22) = EarYS
        Kline_Y(22) = EarXSU

        Kline_X(23) = EarYS + W4
        Kline_Y(23) = EarXSU - W1

        Kline_X(24) = EarYS + W4
        Kline_Y(24) = EarXSU - W3 + W8

        Kline_X(25) = EarYS + W4 + W8
        Kline_Y(25) = EarXSU - W3

        Kline_X(26) = EarYS + W4 + W8
        Kline_Y(26) = EarXSU - W3

        Kline_X(27) = EarXSD - W4 - W8
        Kline_Y(27) = EarXSU - W3

        Kline_X(28) = EarXSD - W4
        Kline_Y(28) = EarXSU - W3 + W8

        Kline_X(29) = EarXSD - W4
        Kline_Y(29) = EarXSU - W3 + W8

        Kline_X(30) = EarXSD - W4
        Kline_Y(30) = EarXSU - W1

        Kline_X(31) = EarXSD
        Kline_Y(31) = EarXSU

        ' For lr 0 EarXSD becomes Kline_X(22) + InsSH + InsSW, otherwise x + InsSW; Kline_X(33)
        ' adds DrawStar1.SW to that and anchors the mirrored side piece.
        If lr = 0 Then '  右挿 作成
            Earc = EarXSD
            EarYB = ArcYA
            EarXSD = Earc + InsSW
        Else    ' 左挿
            Earc = x + InsSL
            EarXSD = x + InsSW
        End If
        Kline_X(33) = EarXSD + DrawStar1.SW
        Kline_Y(33) = EarYB
        Kline_X(34) = Kline_X(33) - W1
        Kline_Y(34) = Kline_Y(33) - W4

        Kline_X(35) = Kline_X(34)
        Kline_Y(35) = EarYB - (W5 - W8)

        Kline_X(36) = Kline_X(35)
        Kline_Y(36) = EarYB - W5 + W8

        Kline_X(37) = Kline_X(36) - W8
        Kline_Y(37) = EarYB - W5
        Kline_X(38) = EarXSD + PaperDepth
        Kline_Y(38) = EarYB - W5
        Kline_X(39) = Kline_X(38)
        Kline_Y(39) = EarYB
        Kline_X(40) = Kline_X(39) - PaperDepth
        Kline_Y(40) = EarYB

        ' The pieces are drawn in the order 插底母, side, 插底公, mirrored side; with AppInor other than
        ' 0 the hook variant replaces both side pieces, and the first is anchored at Kline_X(0) +
        ' InsSL, the same x as Kline_X(14).
        Call 插底母(Kline_X(0), Kline_Y(0), InsSL, InsSW, PaperDepth)
        Select Case AppInor
            Case 0 ' 左右
                Call 插底左右(Kline_X(14), Kline_Y(14), InsSL, InsSW, PaperDepth, 1)
            Case Else
                Call 插勾底(Kline_X(0) + InsSL, Kline_Y(14), InsSL, InsSW, PaperDepth, 1)
        End Select

        Call 插底公(Kline_X(22), Kline_Y(22), InsSL, InsSW, PaperDepth)
        Select Case AppInor
            Case 0 ' 左右
                ' The mirrored side runs leftwards from Kline_X(33) on the start row Kline_Y(0).
                Call 插底左右(Kline_X(33), Kline_Y(0), InsSL, InsSW, PaperDepth, 0)
            Case Else
                Call 插勾底(Kline_X(33), Kline_Y(0), InsSL, InsSW, PaperDepth, 0)
        End Select
    End Sub
    ''' <summary>
    ''' Draws a side piece with a hook into crv: from (X, Y) it steps down to a notch, curls a small
    ''' hook, runs along the bottom and rises at D from the start. RL 1 runs rightwards and RL 0 is
    ''' its mirror; any other RL draws nothing.
    ''' </summary>
    Public Sub 插勾底(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal D As Single, ByVal PaperDep As Single, ByVal RL As Integer)
        Dim Kline_X(100) As Single  '前片形
        Dim Kline_Y(100) As Single  '前片形

        Dim ArcSU As Single = D / 2 + PaperDep
        Dim W4 As Single
        Dim W6 As Single, W7 As Single

        ' W4 is a quarter of W floored to hundredths and capped at D / 2, with W6 and W7 its half
        ' and quarter. Example W 4, D 3, PaperDep 0.1: ArcSU 1.6, W4 1, W6 0.5, W7 0.25.
        W4 = Int(W / 4 * 100) / 100
        If W4 > (D / 2) Then W4 = D / 2
        W6 = W4 / 2
        W7 = W6 / 2
        Select Case RL
            Case 1
                ' RL 1 traced from (0,0) with those values: (0,0), (1.6,-1.1), (1.35,-1.35),
                ' control (1.1,-1.6), (1.35,-1.6), (2.9,-1.6), (2.9,-0.1), (3,0).
                Kline_X(0) = X
                Kline_Y(0) = Y
                Kline_X(1) = Kline_X(0) + ArcSU
                Kline_Y(1) = Kline_Y(0) - (W4 + PaperDep)
                Kline_X(2) = Kline_X(1) - W7
                Kline_Y(2) = Kline_Y(1) - W7
                Kline_X(3) = Kline_X(1) - W6
                Kline_Y(3) = Kline_Y(1) - W6
                Kline_X(4) = Kline_X(1) - W7
                Kline_Y(4) = Kline_Y(1) - W6
                Kline_X(5) = Kline_X(0) + (D - PaperDep)
                Kline_Y(5) = Kline_Y(4)
                Kline_X(6) = Kline_X(5)
                Kline_Y(6) = Kline_Y(0) - PaperDep
                Kline_X(7) = Kline_X(0) + D
                Kline_Y(7) = Kline_Y(0)
                ' Three pieces go into crv in this order: points 0 to 2, a curve from point 2 to
                ' point 4 whose start control is point 3, and points 4 to 7; each starts where the
                ' previous one ended, so together they trace one continuous outline.
                LineGO1(Kline_X, Kline_Y, 0, 2, 0)

                crv.CreateSubPath(Kline_X(2), Kline_Y(2)).AppendCurveSegment2(Kline_X(4), Kline_Y(4),
                                         Kline_X(3), Kline_Y(3),
                                         Kline_X(4), Kline_Y(4))

                LineGO1(Kline_X, Kline_Y, 4, 7, 0)
            ' Mirror image along x: every x offset from X changes sign while the y offsets stay
            ' the same, so the piece runs leftwards and ends at X - D.
            Case 0
                Kline_X(0) = X
                Kline_Y(0) = Y
                Kline_X(1) = Kline_X(0) - ArcSU
                Kline_Y(1) = Kline_Y(0) - (W4 + PaperDep)
                Kline_X(2) = Kline_X(1) + W7
                Kline_Y(2) = Kline_Y(1) - W7
                Kline_X(3) = Kline_X(1) + W6
                Kline_Y(3) = Kline_Y(1) - W6
                Kline_X(4) = Kline_X(1) + W7
                Kline_Y(4) = Kline_Y(1) - W6
                Kline_X(5) = Kline_X(0) - (D - PaperDep)
                Kline_Y(5) = Kline_Y(4)
                Kline_X(6) = Kline_X(5)
                Kline_Y(6) = Kline_Y(0) - PaperDep
                Kline_X(7) = Kline_X(0) - D
                Kline_Y(7) = Kline_Y(0)

                LineGO1(Kline_X, Kline_Y, 0, 2, 0)

                crv.CreateSubPath(Kline_X(2), Kline_Y(2)).AppendCurveSegment2(Kline_X(4), Kline_Y(4),
                                         Kline_X(3), Kline_Y(3),
                                         Kline_X(4), Kline_Y(4))

                LineGO1(Kline_X, Kline_Y, 4, 7, 0)
        End Select


    End Sub

    ''' <summary>
    ''' Side piece without a hook: the notch wall turns through a quarter arc of radius W8 instead.
    ''' RL 1 runs right from (X, Y), RL 0 left, and any other RL draws nothing.
    ''' </summary>
    Public Sub 插底左右(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal D As Single, ByVal PaperDep As Single, ByVal RL As Integer)
        Dim Kline_X(100) As Single  '前片形
        Dim Kline_Y(100) As Single  '前片形
        Dim ArcSU As Single = D / 2 + PaperDep
        Dim W3 As Single
        Dim W4 As Single
        Dim W6 As Single, W7 As Single
        Dim W8 As Single

        ' W3 is two thirds of D floored, W4 a quarter of W floored and capped at D / 2, and W8 a
        ' ninth of W3 to tenths. Example W 4, D 3, PaperDep 0.1: W3 2, W4 1, W8 0.2, W7 0.25,
        ' ArcSU 1.6.
        W3 = Int(D / 3 * 100) / 100 * 2
        W4 = Int(W / 4 * 100) / 100
        If W4 > D / 2 Then W4 = D / 2
        W8 = Int(W3 / 9 * 10) / 10
        W6 = W4 / 2
        W7 = W6 / 2

        Select Case RL
            ' RL 1 traced from (0,0): (0,0), (1.6,-1.1), (1.6,-1.35), (1.8,-1.55) twice,
            ' (2.9,-1.55), (2.9,-0.1), (3,0).
            Case 1 '插底右
                Kline_X(0) = X
                Kline_Y(0) = Y
                Kline_X(1) = Kline_X(0) + ArcSU
                Kline_Y(1) = Kline_Y(0) - (W4 + PaperDep)
                Kline_X(2) = Kline_X(1)
                Kline_Y(2) = Kline_Y(1) - W7
                Kline_X(3) = Kline_X(2) + W8
                Kline_Y(3) = Kline_Y(2) - W8
                Kline_X(4) = Kline_X(3)
                Kline_Y(4) = Kline_Y(3)
                Kline_X(5) = Kline_X(0) + (D - PaperDep)
                Kline_Y(5) = Kline_Y(4)
                Kline_X(6) = Kline_X(5)
                Kline_Y(6) = Kline_Y(0) - PaperDep
                Kline_X(7) = Kline_X(0) + D
                Kline_Y(7) = Kline_Y(0)
                LineGO1(Kline_X, Kline_Y, 0, 2, 0)
                ' The arc starts at point 3 and, with RL 3 and Direction 0, ends W8 left and W8
                ' up, which is point 2, so the corner between the two line runs is filled by an
                ' arc drawn backwards.
                LeftRadianNew(Kline_X(3), Kline_Y(3), W8, 0, 3, 0)
                LineGO1(Kline_X, Kline_Y, 4, 7, 0)
            Case 0 '插底左
                Kline_X(0) = X
                Kline_Y(0) = Y
                Kline_X(1) = Kline_X(0) - ArcSU
                Kline_Y(1) = Kline_Y(0) - (W4 + PaperDep)
                Kline_X(2) = Kline_X(1)
                Kline_Y(2) = Kline_Y(1) - W7
                Kline_X(3) = Kline_X(2) - W8
                Kline_Y(3) = Kline_Y(2) - W8
                Kline_X(4) = Kline_X(3)
                Kline_Y(4) = Kline_Y(3)
                Kline_X(5) = Kline_X(0) - (D - PaperDep)
                Kline_Y(5) = Kline_Y(4)
                Kline_X(6) = Kline_X(5)
                Kline_Y(6) = Kline_Y(0) - PaperDep
                Kline_X(7) = Kline_X(0) - D
                Kline_Y(7) = Kline_Y(0)
                LineGO1(Kline_X, Kline_Y, 0, 2, 0)
                ' Here the arc starts at point 2, and RL 2 with Direction 1 ends it at (X2 - W8,
                ' Y2 - W8), which is point 3; point 4 repeats point 3, so the next run starts on
                ' the arc's end.
                LeftRadianNew(Kline_X(2), Kline_Y(2), W8, 0, 2, 1)
                LineGO1(Kline_X, Kline_Y, 4, 7, 0)
        End Select
    End Sub
    ''' <summary>
    ''' Draws the receiving piece into crv: a wall down from (X, Y), a slot between two shoulders
    ''' with rounded corners, and a wall back up at X + insSW. insSW sets the width and insSH the
    ''' depth.
    ''' </summary>
    Public Sub 插底母(ByVal X As Single, ByVal Y As Single, ByVal insSW As Single, ByVal insSH As Single, ByVal PaperDep As Single)
        Dim Kline_X(100) As Single  '前片形
        Dim Kline_Y(100) As Single  '前片形
        Dim W5 As Single
        Dim W3 As Single
        Dim W4 As Single
        Dim W6 As Single
        Dim W8 As Single

        ' W5 is two thirds of insSH floored, W3 a quarter of insSW floored and capped at insSH /
        ' 2, W4 = W3 - PaperDep, W6 half of insSH, and W8 a ninth of W5 to tenths. Example insSW
        ' 4, insSH 3, PaperDep 0.1: W5 2, W3 1, W4 0.9, W6 1.5, W8 0.2.
        W5 = Int(insSH / 3 * 100) / 100 * 2
        W3 = Int(insSW / 4 * 100) / 100
        If W3 > (insSH / 2) Then W3 = insSH / 2
        W4 = W3 - PaperDep
        W6 = Int((insSH / 2) * 100) / 100
        W8 = Int((W5 / 9) * 10) / 10
        ' Traced from (0,0): (0,0), (0.1,0), (0.1,-2), (0.8,-2), (1,-1.8) twice, (1,-1.5),
        ' (3,-1.5), (3,-1.8), (3.2,-2), (3.9,-2) twice, (3.9,0), (4,0).
        Kline_X(0) = X
        Kline_Y(0) = Y
        Kline_X(1) = Kline_X(0) + PaperDep
        Kline_Y(1) = Kline_Y(0)
        Kline_X(2) = Kline_X(1)
        Kline_Y(2) = Kline_Y(0) - W5
        Kline_X(3) = Kline_X(2) + (W4 - W8)
        Kline_Y(3) = Kline_Y(2)
        Kline_X(4) = Kline_X(3) + W8
        Kline_Y(4) = Kline_Y(3) + W8
        Kline_X(5) = Kline_X(4)
        Kline_Y(5) = Kline_Y(4)
        Kline_X(6) = Kline_X(5)
        Kline_Y(6) = Kline_Y(0) - W6
        ' The slot between points 6 and 7 is insSW - 2 × W3 wide, 2 in the example.
        Kline_X(7) = Kline_X(6) + (insSW - W3 * 2)
        Kline_Y(7) = Kline_Y(6)
        Kline_X(8) = Kline_X(7)
        Kline_Y(8) = Kline_Y(5)
        Kline_X(9) = Kline_X(8) + W8
        Kline_Y(9) = Kline_Y(5) - W8
        Kline_X(10) = Kline_X(9) + (W4 - W8)
        Kline_Y(10) = Kline_Y(9)
        Kline_X(11) = Kline_X(0) + insSW - PaperDep
        Kline_Y(11) = Kline_Y(10)
        Kline_X(12) = Kline_X(11)
        Kline_Y(12) = Kline_Y(1)
        Kline_X(13) = Kline_X(0) + insSW
        Kline_Y(13) = Kline_Y(0)
        LineGO1(Kline_X, Kline_Y, 0, 3, 0)
        '----------------------------
        LeftRadianNew(Kline_X(4), Kline_Y(4), W8, 0, 2, 1)
        LineGO1(Kline_X, Kline_Y, 5, 8, 0)
        LeftRadianNew(Kline_X(9), Kline_Y(9), W8, 0, 3, 1)
        LineGO1(Kline_X, Kline_Y, 9, 13, 0)
    End Sub
    ''' <summary>
    ''' Draws the inserting piece into crv: from (X, Y) down one side of a tongue, across its
    ''' rounded bottom and back up to (X + insSW, Y); index 5 is not set, and no range below
    ''' includes it.
    ''' </summary>
    Public Sub 插底公(ByVal X As Single, ByVal Y As Single, ByVal insSW As Single, ByVal insSH As Single, ByVal PaperDep As Single)
        Dim Kline_X(100) As Single  '前片形
        Dim Kline_Y(100) As Single  '前片形
        Dim W5 As Single
        Dim W3 As Single
        Dim W8 As Single
        Dim W6 As Single, W7 As Single

        ' Example insSW 4, insSH 3: W5 2, W3 1, W6 2, W7 1.5, W8 0.2, giving (0,0), (1,-1.5),
        ' (1,-1.8), (1.2,-2), (2.8,-2), then (3,-1.8), (3,-1.5), (4,0).
        W5 = Int(insSH / 3 * 100) / 100 * 2
        W3 = Int(insSW / 4 * 100) / 100
        If W3 > (insSH / 2) Then W3 = insSH / 2
        W6 = insSW - W3 * 2
        W7 = Int((insSH / 2) * 100) / 100
        W8 = Int((W5 / 9) * 10) / 10

        Kline_X(0) = X
        Kline_Y(0) = Y
        Kline_X(1) = Kline_X(0) + W3
        Kline_Y(1) = Kline_Y(0) - W7
        Kline_X(2) = Kline_X(1)
        Kline_Y(2) = Kline_Y(0) - (W5 - W8)
        Kline_X(3) = Kline_X(2) + W8
        Kline_Y(3) = Kline_Y(2) - W8
        Kline_X(4) = Kline_X(3) + (W6 - W8 * 2)
        Kline_Y(4) = Kline_Y(3)
        Kline_X(6) = Kline_X(4) + W8
        Kline_Y(6) = Kline_Y(4) + W8
        Kline_X(7) = Kline_X(6)
        Kline_Y(7) = Kline_Y(1)
        Kline_X(8) = Kline_X(0) + insSW
        Kline_Y(8) = Kline_Y(0)
        LineGO1(Kline_X, Kline_Y, 0, 2, 0)
        '----------------------------
        LeftRadianNew(Kline_X(3), Kline_Y(3), W8, 0, 3, 0)
        LineGO1(Kline_X, Kline_Y, 3, 4, 0)
        '----------------------------
        LeftRadianNew(Kline_X(6), Kline_Y(6), W8, 0, 2, 1)
        LineGO1(Kline_X, Kline_Y, 6, 8, 0)
    End Sub
    ''' <summary>
    ''' Sets the outline colour of sP from R and, in every branch, its width to DrawStar1.KlineWidth
    ''' / 10, so 3 gives 0.3; R is ByRef but only read.
    ''' </summary>
    Public Sub SetOutLineColor(ByRef R As Short, ByVal sP As Object)
        ' R 0 uses the DrawStar1.Knife CMYK set, R 1 the DrawStar1.Kline set, and any other value
        ' CMYK 100/100/100/100.
        If R = 0 Then
            With sP.Outline.Color
                .CMYKAssign(DrawStar1.KnifeC, DrawStar1.KnifeM, DrawStar1.KnifeY, DrawStar1.KnifeK)
            End With
        ElseIf R = 1 Then '切口値
            With sP.Outline.Color
                .CMYKAssign(DrawStar1.KlineC, DrawStar1.KlineM, DrawStar1.KlineY, DrawStar1.KlineK)
            End With
        Else
            With sP.Outline.Color
                .CMYKAssign(100, 100, 100, 100)
            End With
        End If
        sP.Outline.width = CDbl(DrawStar1.KlineWidth / 10)

    End Sub

    ''' <summary>
    ''' Builds a closed polygon shape from FirstIndex to LastIndex. The outline comes from
    ''' SetProperties with width argument 0 and colour CMYK 0/0/0/100, and the fill is uniform CMYK from C, M, y and K.
    ''' Returns the shape and leaves crv pointing at this new curve.
    ''' </summary>
    Public Function LineGOB(ByRef Lox() As Single, ByRef Loy() As Single, ByRef FirstIndex As Short, ByRef LastIndex As Short, ByRef C As Short, ByRef M As Short, ByRef y As Short, ByRef K As Short)
        Dim Obj, QQ As Object
        Dim i As Int16

        ' As in LineGO, a zero-length line provides the shape whose geometry CopyAssign replaces
        ' below.
        QQ = DRAW.ActiveLayer.CreateLineSegment(Lox(FirstIndex), Loy(FirstIndex), Lox(FirstIndex), Loy(FirstIndex))
        QQ.Fill.ApplyNoFill()

        ' Subpaths that earlier routines appended to crv are not carried into this shape, because
        ' crv is replaced before CopyAssign.
        crv = DRAW.ActiveDocument.CreateCurve
        With crv.CreateSubPath(Lox(FirstIndex), Loy(FirstIndex))
            For i = FirstIndex + 1 To LastIndex
                .AppendLineSegment(Lox(i), Loy(i))
            Next i
            ' Closing joins the last point back to point FirstIndex, so the caller need not repeat
            ' the first point in the arrays.
            .Closed = True
        End With

        ' 設定輪廓值
        QQ.Curve.CopyAssign(crv)
        Obj = DRAW.ActiveSelectionRange

        ' SetOutLineColor is not used here, so DrawStar1's knife and line colours and KlineWidth
        ' do not apply to this shape.
        QQ.Outline.SetProperties(0, DRAW.OutlineStyles(0), DRAW.CreateCMYKColor(0, 0, 0, 100), DRAW.ArrowHeads(0), DRAW.ArrowHeads(0), False, False, 0, 0, 0.0, 100)
        QQ.Fill.UniformColor.CMYKAssign(C, M, y, K)
        LineGOB = QQ

    End Function
    Public Sub GuideLine(ByRef LOCATEX As Single, ByRef xy As Short)
        ' xy 1 makes a vertical guide at x = LOCATEX through y 25 and y 90; xy 0 makes a
        ' horizontal guide at y = LOCATEX through x 32 and x 0; any other xy does nothing.
        Select Case xy
            Case 1 'Rectangular Line 横

                DRAW.ActiveDocument.activelayer.CreateGuide(LOCATEX, 25.0, LOCATEX, 90.0)


            Case 0

                DRAW.ActiveDocument.activelayer.CreateGuide(32.0, LOCATEX, 0.0, LOCATEX)
        End Select
    End Sub

    ''' <summary>
    ''' Draws a tick 0.5 long into crv, offset TickOffset (0.5) from (x, y): S 0 below, S 1 to the
    ''' left, S 2 to the right. S 3 runs from y + 0.5 back to y. Any other S leaves both points at
    ''' 0,0.
    ''' </summary>
    Public Sub DrawLineArta1(ByRef x As Single, ByRef y As Single, ByRef S As Single)      '矢印
        Dim Kline_X(10) As Single
        Dim Kline_Y(10) As Single
        Dim TickOffset As Object = 0.5
        If S = 0 Then
            Kline_X(1) = x
            Kline_Y(1) = y - TickOffset
            Kline_X(2) = Kline_X(1)
            Kline_Y(2) = Kline_Y(1) - 0.5
        ElseIf S = 1 Then
            Kline_X(1) = x - TickOffset
            Kline_Y(1) = y
            Kline_X(2) = Kline_X(1) - 0.5
            Kline_Y(2) = Kline_Y(1)
        ElseIf S = 2 Then
            Kline_X(1) = x + TickOffset
            Kline_Y(1) = y
            Kline_X(2) = Kline_X(1) + 0.5
            Kline_Y(2) = Kline_Y(1)
        ElseIf S = 3 Then
            Kline_X(1) = x
            Kline_Y(1) = y + TickOffset
            Kline_X(2) = Kline_X(1)
            Kline_Y(2) = Kline_Y(1) - 0.5
        End If

        ' Points 1 and 2 become one subpath of crv; no shape is created and COL 0 has no effect in
        ' LineGO1.
        LineGO1(Kline_X, Kline_Y, 1, 2, 0)

    End Sub

    Public Sub GuideLine1(ByRef LOCATEX As Single, ByRef xy As Short)
        ' Same idea through DrawStar1.Corelshell: xy 0 gives a guide through (10, LOCATEX) and (0,
        ' LOCATEX), xy 1 through (LOCATEX, 0) and (LOCATEX, 20), with the constants supplying
        ' those numbers; the last argument is False in both.
        Select Case xy
            Case 0 'Rectangular Line 横 
                DrawStar1.Corelshell.CreateGuidelineUsingTwoPoints(cdrMergeDivide, LOCATEX, cdrMergeNormal, LOCATEX, False)

            Case 1
                DrawStar1.Corelshell.CreateGuidelineUsingTwoPoints(LOCATEX, cdrMergeNormal, LOCATEX, cdrMergeBlue, False)
        End Select
    End Sub

    ''' <summary>
    ''' Draws an insert outline as short strokes through the DrawStar1.Corelshell BeginDrawCurve,
    ''' DrawCurveLineTo and EndDrawCurve calls, scaling every shell coordinate with
    ''' CorelCentimeters; the rounded corners come from LeftRadian, which creates shapes on DRAW's
    ''' active layer from the coordinates as they are.
    ''' </summary>
    Public Sub sInsertdow(ByVal x As Single, ByVal y As Single, ByVal lr As Single, ByVal InsSL As Single, ByVal InsSW As Single, ByVal InsSH As Single, ByVal fm As Form)
        Dim Obj As Object
        Dim EarY As Single, EarE As Single, EarC As Single
        Dim EarXU As Single, EarXD As Single, EarYU As Single
        Dim EarSU As Single, EarSD As Single, EarYD As Single
        Dim ArcFY As Single, ArcUF As Single
        Dim ArcYU As Single
        Dim EarXM As Single, EarYM As Single
        Dim TS As Single, W5 As Single
        Dim PaperDep As Single
        ' Paper thickness and Fix02 are fixed at 0.1 here, so PaperDep + Fix02 below is 0.2.
        PaperDep = 0.1
        Dim BLEar As Single
        Dim Fix02 As Single
        Dim W1 As Single, W3 As Single, W4 As Single
        Fix02 = 0.1

        ' Example InsSW 3, InsSH 4: W3 2, W4 1 (a quarter of InsSH, capped at InsSW / 2), W1 1.5,
        ' and BLEar Int(2.5) / 10 = 0.2, the radius passed to every LeftRadian call below.
        W3 = Int(InsSW / 3 * 100) / 100 * 2
        W4 = Int(InsSH / 4 * 100) / 100
        If W4 > (InsSW / 2) Then W4 = InsSW / 2
        W1 = Int((InsSW / 2) * 100) / 100
        BLEar = Int((W3 / 8) * 10) / 10
        ' ArcFY starts 0.1 in from x, or from x + InsSW when lr is not 0, and ArcYU lies InsSH -
        ' 0.2 further right.
        If lr = 0 Then '  右挿 作成
            ArcFY = x + PaperDep
            ArcUF = y
            ArcYU = ArcFY + InsSH - PaperDep * 2
        Else
            ArcFY = x + PaperDep + InsSW
            ArcUF = y
            ArcYU = ArcFY + InsSH - PaperDep * 2
        End If
        Obj = DrawStar1.Corelshell
        With Obj
            .BeginDrawCurve(CorelCentimeters(ArcFY), CorelCentimeters(ArcUF))
            .DrawCurveLineTo(CorelCentimeters(ArcFY), CorelCentimeters(ArcUF - W3))
            EarXM = ArcFY + (W4 - BLEar - (PaperDep + Fix02))
            EarYM = ArcUF - W3
            .DrawCurveLineTo(CorelCentimeters(EarXM), CorelCentimeters(EarYM))
        End With
        Obj = Nothing

        ' RL 2 with Direction 0 from (EarXM + BLEar, EarYM + BLEar) ends BLEar left and down, at
        ' (EarXM, EarYM), the point where the stroke above stopped.
        Call LeftRadian(EarXM + BLEar, EarYM + BLEar, BLEar, 0, 2, 0)
        Obj = DrawStar1.Corelshell

        With Obj
            .BeginDrawCurve(CorelCentimeters(EarXM + BLEar), CorelCentimeters(ArcUF - W3 + BLEar))
            .DrawCurveLineTo(CorelCentimeters(EarXM + BLEar), CorelCentimeters(ArcUF - W1))
            .DrawCurveLineTo(CorelCentimeters(ArcYU - W4 + (PaperDep + Fix02)), CorelCentimeters(ArcUF - W1))
            .DrawCurveLineTo(CorelCentimeters(ArcYU - W4 + (PaperDep + Fix02)), CorelCentimeters(ArcUF - W3 + BLEar))
            .EndDrawCurve()
        End With
        Obj = Nothing
        ' RL 3 ends BLEar left and up of its start, at (ArcYU - W4 + 0.2, ArcUF - W3 + BLEar),
        ' which is where the previous stroke ended.
        Call LeftRadian(ArcYU - W4 + (PaperDep + Fix02) + BLEar, ArcUF - W3, BLEar, 0, 3, 0)

        Obj = DrawStar1.Corelshell
        With Obj
            .BeginDrawCurve(CorelCentimeters(ArcYU - W4 + BLEar * 2), CorelCentimeters(ArcUF - W3))
            .DrawCurveLineTo(CorelCentimeters(ArcYU), CorelCentimeters(ArcUF - W3))
            .DrawCurveLineTo(CorelCentimeters(ArcYU), CorelCentimeters(ArcUF))
            .EndDrawCurve()
        End With

        '----------另面-------------------------
        TS = Int(InsSH / 2 * 100) / 100
        W5 = (W4 + (W4 / 2))
        If W5 > TS Then W5 = TS
        ' EarY lies InsSH - 0.1 right of ArcFY and EarE a further InsSW - 0.1; the strokes below
        ' drop from y to depth W5 between them.
        EarY = ArcFY + InsSH - PaperDep
        EarE = EarY + InsSW - PaperDep
        EarC = y
        With Obj
            .BeginDrawCurve(CorelCentimeters(EarY), CorelCentimeters(EarC))
            .DrawCurveLineTo(CorelCentimeters(EarY + W1), CorelCentimeters(EarC - W4))
            .DrawCurveLineTo(CorelCentimeters(EarY + W1), CorelCentimeters(EarC - W5 + BLEar))
            .EndDrawCurve()
        End With
        Obj = Nothing
        ' The arc from (EarY + W1 + BLEar, EarC - W5) ends at (EarY + W1, EarC - W5 + BLEar), the
        ' end of the stroke just drawn, and the next stroke starts back at the arc's start.
        Call LeftRadian(EarY + W1 + BLEar, EarC - W5, BLEar, 0, 3, 0)

        Obj = DrawStar1.Corelshell
        With Obj
            .BeginDrawCurve(CorelCentimeters(EarY + W1 + BLEar), CorelCentimeters(EarC - W5))
            .DrawCurveLineTo(CorelCentimeters(EarE), CorelCentimeters(EarC - W5))
            .DrawCurveLineTo(CorelCentimeters(EarE), CorelCentimeters(EarC))
            .EndDrawCurve()
        End With
        ' EarXU starts one paper thickness after EarE, and EarXD is InsSH further on.
        EarXU = EarE + PaperDep
        EarXD = EarE + InsSH + PaperDep
        EarYU = y
        With Obj
            .BeginDrawCurve(CorelCentimeters(EarXU), CorelCentimeters(EarYU))
            .DrawCurveLineTo(CorelCentimeters(EarXU + W4), CorelCentimeters(EarYU - W1))
            .DrawCurveLineTo(CorelCentimeters(EarXU + W4), CorelCentimeters(EarYU - W3 + BLEar))
            .EndDrawCurve()
        End With
        Obj = Nothing
        Call LeftRadian(EarXU + W4 + BLEar, EarYU - W3, BLEar, 0, 3, 0)

        Obj = DrawStar1.Corelshell
        With Obj
            .BeginDrawCurve(CorelCentimeters(EarXU + W4 + BLEar), CorelCentimeters(EarYU - W3))
            .DrawCurveLineTo(CorelCentimeters(EarXD - W4 - BLEar), CorelCentimeters(EarYU - W3))
        End With
        Obj = Nothing
        ' RL 2 from (EarXD - W4, EarYU - W3 + BLEar) ends at (EarXD - W4 - BLEar, EarYU - W3), the
        ' end of the stroke before it.
        Call LeftRadian(EarXD - W4, EarYU - W3 + BLEar, BLEar, 0, 2, 0)

        Obj = DrawStar1.Corelshell
        With Obj
            .BeginDrawCurve(CorelCentimeters(EarXD - W4), CorelCentimeters(EarYU - W3 + BLEar))
            .DrawCurveLineTo(CorelCentimeters(EarXD - W4), CorelCentimeters(EarYU - W1))
            .DrawCurveLineTo(CorelCentimeters(EarXD), CorelCentimeters(EarYU))
            .EndDrawCurve()
        End With

        ' The last section starts 0.1 after EarXD for lr 0, or at x + 0.1 otherwise, and spans
        ' InsSW - 0.1.
        If lr = 0 Then '  右挿 作成
            EarSU = EarXD + PaperDep
            EarYD = y
            EarSD = EarSU + InsSW - PaperDep
        Else      '左顯示
            EarSU = x + Fix02
            EarYD = y
            EarSD = EarSU + InsSW - PaperDep
        End If

        With Obj
            .BeginDrawCurve(CorelCentimeters(EarSD), CorelCentimeters(EarYD))
            .DrawCurveLineTo(CorelCentimeters(EarSD - W1), CorelCentimeters(EarYD - W4))
            .DrawCurveLineTo(CorelCentimeters(EarSD - W1), CorelCentimeters(EarYD - W5 + BLEar))
            .EndDrawCurve()
        End With
        Obj = Nothing
        ' Here the arc runs forward: it starts where the stroke above ended, and the next stroke
        ' starts at its end, (EarSD - W1 - BLEar, EarYD - W5).
        Call LeftRadian(EarSD - W1, EarYD - W5 + BLEar, BLEar, 0, 2, 0)

        Obj = DrawStar1.Corelshell
        With Obj
            .BeginDrawCurve(CorelCentimeters(EarSD - W1 - BLEar), CorelCentimeters(EarYD - W5))
            .DrawCurveLineTo(CorelCentimeters(EarSU), CorelCentimeters(EarYD - W5))
            .DrawCurveLineTo(CorelCentimeters(EarSU), CorelCentimeters(EarYD))
            .EndDrawCurve()
        End With
        Obj = Nothing

    End Sub
    ''' <summary>
    ''' Divides by 2.545 with no rounding, so 5.09 gives 2 and 0 gives 0; the result is Double
    ''' although the argument is Single.
    ''' </summary>
    Public Function CorelCentimeters(ByVal f As Single) As Double
        CorelCentimeters = f / 2.545
    End Function
    ''' <summary>
    ''' Adds one open subpath through points FirstIndex to LastIndex, both inclusive, to crv. It
    ''' creates no shape and sets no colour. With FirstIndex equal to LastIndex the subpath is a single point.
    ''' </summary>
    Public Sub LineGO1(ByRef Lox() As Single, ByRef Loy() As Single, ByRef FirstIndex As Short, ByRef LastIndex As Short, ByRef COL As Short)
        Dim i As Integer
        ' The subpath joins crv alongside earlier ones without being connected to them, so
        ' adjacent pieces meet only because their end coordinates match.
        With crv.CreateSubPath(Lox(FirstIndex), Loy(FirstIndex))
            For i = FirstIndex + 1 To LastIndex
                .AppendLineSegment(Lox(i), Loy(i))
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Like LineGO, except that the fill is removed after the geometry is copied in and no name is
    ''' assigned.
    ''' </summary>
    Public Sub LineGO2(ByRef Lox() As Single, ByRef Loy() As Single, ByRef FirstIndex As Short, ByRef LastIndex As Short, ByRef COL As Short)
        Dim Obj As Object
        Dim i As Integer
        Dim QQ As Object
        QQ = DRAW.ActiveLayer.CreateLineSegment(Lox(FirstIndex), Loy(FirstIndex), Lox(FirstIndex), Loy(FirstIndex))
        Obj = DRAW.ActiveDocument.CreateCurve
        With Obj.CreateSubPath(Lox(FirstIndex), Loy(FirstIndex))
            For i = FirstIndex + 1 To LastIndex
                .AppendLineSegment(Lox(i), Loy(i))
            Next i
        End With
        QQ.Curve.CopyAssign(Obj)
        QQ.Fill.ApplyNoFill()
        SetOutLineColor(COL, QQ)
    End Sub
    ''' <summary>
    ''' Computes the same end and control points as LeftRadian but appends the arc to crv as a
    ''' subpath instead of creating a shape. Example RL 3, Direction 0, RadiusLong 0.2 from
    ''' (1.8,-1.55): control (1.6,-1.55), end (1.6,-1.35).
    ''' </summary>
    Public Sub LeftRadianNew(ByRef Rad_X1 As Single, ByRef Rad_Y1 As Single, ByRef RadiusLong As Single, ByRef ControlSize As Single, ByRef RL As Short, ByRef Direction As Short)
        Dim Rad_X2 As Single, Rad_Y2 As Single, Rad_X3 As Single, Rad_Y3 As Single
        Dim ControlX As Single, ControlY As Single
        Dim SolidX As Single, SolidY As Single

        If Direction = 0 Then
            SolidX = RadiusLong
            SolidY = 0
        Else
            ControlX = 0
            ControlY = ControlSize
            SolidX = 0
            SolidY = RadiusLong
        End If
        Select Case RL
            Case 0
                Rad_X2 = Rad_X1
                Rad_Y2 = Rad_Y1 + RadiusLong - ControlY
                Rad_X3 = Rad_X1 + RadiusLong
                Rad_Y3 = Rad_Y1 + RadiusLong
            Case 1
                Rad_X2 = Rad_X1 + RadiusLong
                Rad_Y2 = Rad_Y1 - ControlY
                Rad_X3 = Rad_X1 + RadiusLong
                Rad_Y3 = Rad_Y1 - RadiusLong
            Case 2
                Rad_X3 = Rad_X1 - RadiusLong
                Rad_Y3 = Rad_Y1 - RadiusLong
                Rad_X2 = Rad_X1 + (SolidX - ControlX)
                Rad_Y2 = Rad_Y1 - (SolidY - ControlY)
            Case 3
                Rad_X2 = Rad_X1 - RadiusLong - ControlX
                Rad_Y2 = Rad_Y1 + ControlY
                Rad_X3 = Rad_X1 - RadiusLong
                Rad_Y3 = Rad_Y1 + RadiusLong
            Case 4
                Rad_X3 = Rad_X1 + RadiusLong
                Rad_Y3 = Rad_Y1 - RadiusLong
                Rad_X2 = Rad_X3 - ControlSize
                Rad_Y2 = Rad_Y3
            Case 5
                Rad_X3 = Rad_X1 - RadiusLong
                Rad_Y3 = Rad_Y1 - RadiusLong
                Rad_X2 = Rad_X3 + (RadiusLong - ControlSize)
                Rad_Y2 = Rad_Y3
        End Select
        ' Here the computed point is the start's control and the end point doubles as the end's
        ' own control, the opposite end of the segment from where LeftRadian puts it.
        With crv.CreateSubPath(Rad_X1, Rad_Y1)
            .AppendCurveSegment2(Rad_X3, Rad_Y3,
                                 Rad_X2, Rad_Y2,
                                 Rad_X3, Rad_Y3)

        End With

    End Sub

    ''' <summary>
    ''' Same ear layouts as BoxEarNew, except that B_Size is read from DrawStar1.B_Size, the points
    ''' go into crv through LineGO1 instead of becoming a shape, and the base corners are written
    ''' back to DrawStar1 afterwards.
    ''' </summary>
    Public Sub BoxEarNew1(ByVal x As Single, ByVal y As Single, ByVal EarSize1 As Single, ByVal BoxWidthSize As Single, ByVal A_Size As Single, ByRef val As Single, ByVal LR As Short, ByVal Dh As Short)
        Dim Kline_X1(10) As Single
        Dim Kline_Y1(10) As Single
        Dim EarSize As Single = EarSize1
        Dim A_SizeMM As Single = A_Size / 2
        Select Case LR
            Case 0
                Kline_X1(1) = x
                If Dh = DstLeft Then
                    Kline_Y1(1) = y - A_SizeMM
                Else
                    Kline_Y1(1) = y
                End If
                ' Unlike BoxEarNew, point 2 sits A_SizeMM below y whatever Dh is, so with Dh other
                ' than DstLeft the first edge slopes down from (x, y).
                Kline_X1(2) = x + DrawStar1.B_Size
                Kline_Y1(2) = y - A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) + EarSize * 0.2
                Kline_X1(4) = Kline_X1(1) + EarSize * 0.2
                Kline_Y1(4) = Kline_Y1(2) + EarSize
                Kline_X1(5) = Kline_X1(1) + BoxWidthSize - A_Size
                Kline_Y1(5) = Kline_Y1(4)
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) + BoxWidthSize
                ' Dh 2 keeps the end on that lowered base line; any other value brings it back to
                ' y.
                If Dh = 2 Then
                    Kline_Y1(7) = Kline_Y1(6)
                Else
                    Kline_Y1(7) = y
                End If
            Case 1
                Kline_X1(1) = x
                ' With DstLeft the whole base, points 1 to 6, starts A_SizeMM down; otherwise the
                ' drop begins at point 2.
                If Dh = DstLeft Then
                    Kline_Y1(1) = y - A_SizeMM
                Else
                    Kline_Y1(1) = y
                End If
                Kline_X1(2) = x + A_Size
                If Dh = DstLeft Then
                    Kline_Y1(2) = Kline_Y1(1)
                Else
                    Kline_Y1(2) = Kline_Y1(1) - A_SizeMM
                End If
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) + EarSize
                Kline_X1(4) = Kline_X1(1) + BoxWidthSize - EarSize * 0.2
                Kline_Y1(4) = Kline_Y1(3)
                Kline_X1(5) = Kline_X1(1) + BoxWidthSize - DrawStar1.B_Size
                Kline_Y1(5) = Kline_Y1(2) + EarSize * 0.2
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) + BoxWidthSize
                If Dh = 2 Then
                    Kline_Y1(7) = y - A_SizeMM
                Else
                    Kline_Y1(7) = y
                End If
            Case 2
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x - A_Size
                Kline_Y1(2) = Kline_Y1(1) + A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) - EarSize
                Kline_X1(4) = Kline_X1(1) - (BoxWidthSize - EarSize * 0.2)
                Kline_Y1(4) = Kline_Y1(3)
                Kline_X1(5) = Kline_X1(1) - (BoxWidthSize - DrawStar1.B_Size)
                Kline_Y1(5) = Kline_Y1(1) - EarSize * 0.2
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) - BoxWidthSize
                If Dh = DstLeft Then
                    Kline_Y1(7) = y + A_SizeMM
                Else
                    Kline_Y1(7) = y
                End If
            Case 3
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x - DrawStar1.B_Size
                Kline_Y1(2) = Kline_Y1(1) + A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) - EarSize * 0.2
                Kline_X1(4) = Kline_X1(2) - EarSize * 0.2
                Kline_Y1(4) = y - EarSize
                Kline_X1(5) = Kline_X1(1) - (BoxWidthSize - A_Size)
                Kline_Y1(5) = Kline_Y1(4)
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) - BoxWidthSize
                If Dh = DstLeft Then
                    Kline_Y1(7) = Kline_Y1(2)
                Else
                    Kline_Y1(7) = Kline_Y1(1)
                End If
            Case 4
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x - DrawStar1.B_Size
                Kline_Y1(2) = Kline_Y1(1) + A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) - EarSize * 0.2
                Kline_X1(4) = Kline_X1(2) - EarSize * 0.2
                Kline_Y1(4) = y - EarSize
                Kline_X1(5) = Kline_X1(1) - (BoxWidthSize - A_Size)
                Kline_Y1(5) = Kline_Y1(4)
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) - BoxWidthSize
                Kline_Y1(7) = Kline_Y1(1)
            Case 5
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x - A_Size
                Kline_Y1(2) = Kline_Y1(1) + A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) - EarSize
                Kline_X1(4) = Kline_X1(1) - (BoxWidthSize - EarSize * 0.2)
                Kline_Y1(4) = Kline_Y1(3)
                Kline_X1(5) = Kline_X1(1) - (BoxWidthSize - DrawStar1.B_Size)
                Kline_Y1(5) = Kline_Y1(1) - EarSize * 0.2
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) - BoxWidthSize
                Kline_Y1(7) = Kline_Y1(2)

            Case 6
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x + DrawStar1.B_Size
                Kline_Y1(2) = Kline_Y1(1) - A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) + EarSize * 0.2
                Kline_X1(4) = Kline_X1(1) + EarSize * 0.2
                Kline_Y1(4) = Kline_Y1(2) + EarSize
                Kline_X1(5) = Kline_X1(1) + BoxWidthSize - A_Size
                Kline_Y1(5) = Kline_Y1(4)
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) + BoxWidthSize
                If Dh <> 2 Then
                    Kline_Y1(7) = Kline_Y1(1)
                Else
                    Kline_Y1(7) = Kline_Y1(1) - A_SizeMM
                End If
        End Select
        LineGO1(Kline_X1, Kline_Y1, 1, 7, 0)  '插底
        ' DrawStar1.Kline_X and Kline_Y, elements 1 and 2, receive the base corners, points 2 and
        ' 6, overwriting what they held; this happens for any LR, and an LR with no case writes
        ' 0,0.
        DrawStar1.Kline_X(1) = Kline_X1(2)
        DrawStar1.Kline_Y(1) = Kline_Y1(2)
        DrawStar1.Kline_X(2) = Kline_X1(6)
        DrawStar1.Kline_Y(2) = Kline_Y1(6)
    End Sub

    ''' <summary>
    ''' Ear with a tapered shoulder and a curved step, drawn into crv. LR 0 to 3 build ten points
    ''' and a curve between points 5 and 6; LR 5 and 6 draw straight seven-point ears.
    ''' </summary>
    Public Sub BoxEarNew2(ByVal x As Single, ByVal y As Single, ByVal EarSize1 As Single, ByVal BoxWidthSize As Single, ByVal A_Size As Single, ByVal B_Size As Single, ByVal LR As Short, ByVal Dh As Short)
        Dim Kline_X1(10) As Single   '前片形
        Dim Kline_Y1(10) As Single   '前片形
        Dim EarSize As Single = EarSize1
        Dim E1 As Single
        Dim E2 As Single
        Dim E5 As Single
        Dim ExtraX As Single, ExtraY As Single
        Dim F55 As Single
        ' Derived sizes: E1 is a fifth of EarSize, E2 half of E1, E5 0.6 of E1, and F55 two and a
        ' half times B_Size. Example EarSize 2, B_Size 0.5: E1 0.4, E2 0.2, E5 0.24, F55 1.25.
        E1 = EarSize1 * 0.2
        E2 = E1 / 2
        E5 = E1 * 0.6
        Dim A_SizeMM As Single = A_Size / 2
        F55 = B_Size * 2.5
        Dim ExtraE As Single
        ' ExtraE = E2 / (EarSize - E2) × 2E5, 0.2 / 1.8 × 0.48 ≈ 0.053 with the example values; it
        ' offsets the curve's control point from point 5 or 6. With EarSize 0 this is 0 / 0, which
        ' for Single gives NaN rather than an error.
        ExtraE = E2 / (EarSize - E2) * (E5 * 2)
        Select Case LR
            ' Case 0 with x 0, y 0, EarSize 2, BoxWidthSize 10, A_Size 1, B_Size 0.5, Dh DstRight:
            ' (0,0), (0.5,-0.5), (0.5,-0.1), (0.74,0.3), (0.98,1.3), (1.18,1.5), (8.75,1.5),
            ' (8.75,0.75), (10,-0.5), (10,0), with the control at about (1.033,1.5).
            Case 0
                Kline_X1(1) = x
                If Dh = DstLeft Then
                    Kline_Y1(1) = y - A_SizeMM
                Else
                    Kline_Y1(1) = y
                End If

                Kline_X1(2) = x + B_Size
                Kline_Y1(2) = y - A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) + E1
                Kline_X1(4) = Kline_X1(3) + E5
                Kline_Y1(4) = Kline_Y1(3) + E1
                Kline_X1(5) = Kline_X1(4) + E5
                Kline_Y1(5) = Kline_Y1(2) + EarSize - E2
                Kline_X1(6) = Kline_X1(5) + E2
                Kline_Y1(6) = Kline_Y1(2) + EarSize
                Kline_X1(7) = Kline_X1(1) + BoxWidthSize - F55
                Kline_Y1(7) = Kline_Y1(6)
                Kline_X1(8) = Kline_X1(7)
                Kline_Y1(8) = Kline_Y1(2) + F55
                Kline_X1(9) = Kline_X1(1) + BoxWidthSize
                Kline_Y1(9) = Kline_Y1(2)
                Kline_X1(10) = Kline_X1(1) + BoxWidthSize
                Kline_Y1(10) = y

                ExtraX = Kline_X1(5) + ExtraE
                ExtraY = Kline_Y1(6)
            ' Case 1 reverses case 0: the 45-degree taper of F55 is at the start, and the curved
            ' step and the two E5 slopes are at the far end, with the control ExtraE left of point
            ' 6 at point 5's height.
            Case 1
                Kline_X1(1) = x
                If Dh = DstLeft Then
                    Kline_Y1(1) = y - A_SizeMM
                Else
                    Kline_Y1(1) = y
                End If
                Kline_X1(2) = Kline_X1(1)
                Kline_Y1(2) = Kline_Y1(1) - A_SizeMM
                Kline_X1(3) = Kline_X1(2) + F55
                Kline_Y1(3) = Kline_Y1(2) + F55
                Kline_X1(4) = Kline_X1(3)
                Kline_Y1(4) = Kline_Y1(2) + EarSize
                Kline_X1(5) = Kline_X1(1) + BoxWidthSize - (B_Size + E2 + E5 * 2)
                Kline_Y1(5) = Kline_Y1(2) + EarSize
                Kline_X1(6) = Kline_X1(5) + E2
                Kline_Y1(6) = Kline_Y1(5) - E2
                Kline_X1(7) = Kline_X1(6) + E5
                Kline_Y1(7) = Kline_Y1(2) + E1 * 2
                Kline_X1(8) = Kline_X1(7) + E5
                Kline_Y1(8) = Kline_Y1(2) + E1
                Kline_X1(9) = Kline_X1(8)
                Kline_Y1(9) = Kline_Y1(2)
                Kline_X1(10) = Kline_X1(1) + BoxWidthSize
                If Dh = 2 Then
                    Kline_Y1(10) = Kline_Y1(1) - A_SizeMM
                Else
                    Kline_Y1(10) = Kline_Y1(1)
                End If

                ExtraX = Kline_X1(6) - ExtraE
                ExtraY = Kline_Y1(5)
            ' Case 1 turned half round: x decreases and the ear hangs EarSize below a base
            ' A_SizeMM above point 1; DstLeft sends the end to the base line instead of y.
            Case 2
                Kline_X1(1) = x
                If Dh = DstLeft Then
                    Kline_Y1(1) = y
                Else
                    Kline_Y1(1) = y
                End If
                Kline_X1(2) = Kline_X1(1)
                Kline_Y1(2) = Kline_Y1(1) + A_SizeMM
                Kline_X1(3) = Kline_X1(2) - F55
                Kline_Y1(3) = Kline_Y1(2) - F55
                Kline_X1(4) = Kline_X1(3)
                Kline_Y1(4) = Kline_Y1(2) - EarSize
                Kline_X1(5) = Kline_X1(1) - (BoxWidthSize - (B_Size + E2 + E5 * 2))
                Kline_Y1(5) = Kline_Y1(2) - EarSize
                Kline_X1(6) = Kline_X1(5) - E2
                Kline_Y1(6) = Kline_Y1(5) + E2
                Kline_X1(7) = Kline_X1(6) - E5
                Kline_Y1(7) = Kline_Y1(2) - E1 * 2
                Kline_X1(8) = Kline_X1(7) - E5
                Kline_Y1(8) = Kline_Y1(2) - E1
                Kline_X1(9) = Kline_X1(8)
                Kline_Y1(9) = Kline_Y1(2)
                Kline_X1(10) = Kline_X1(1) - BoxWidthSize
                If Dh = DstLeft Then
                    Kline_Y1(10) = Kline_Y1(9)
                Else
                    Kline_Y1(10) = Kline_Y1(1)
                End If

                ExtraX = Kline_X1(6) + ExtraE
                ExtraY = Kline_Y1(5)
            ' Case 0 turned half round; DstLeft raises the start, and with it the whole base, by
            ' A_SizeMM, while the end returns to y in both cases.
            Case 3
                Kline_X1(1) = x
                If Dh = DstLeft Then
                    Kline_Y1(1) = y + A_SizeMM
                Else
                    Kline_Y1(1) = y
                End If
                Kline_X1(2) = x - B_Size
                Kline_Y1(2) = Kline_Y1(1) + A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) - E1
                Kline_X1(4) = Kline_X1(3) - E5
                Kline_Y1(4) = Kline_Y1(3) - E1
                Kline_X1(5) = Kline_X1(4) - E5
                Kline_Y1(5) = Kline_Y1(2) - (EarSize - E2)
                Kline_X1(6) = Kline_X1(5) - E2
                Kline_Y1(6) = Kline_Y1(2) - EarSize
                Kline_X1(7) = Kline_X1(1) - (BoxWidthSize - F55)
                Kline_Y1(7) = Kline_Y1(6)
                Kline_X1(8) = Kline_X1(7)
                Kline_Y1(8) = Kline_Y1(2) - F55
                Kline_X1(9) = Kline_X1(1) - BoxWidthSize
                Kline_Y1(9) = Kline_Y1(2)
                Kline_X1(10) = Kline_X1(1) - BoxWidthSize
                Kline_Y1(10) = y
                ExtraX = Kline_X1(5) - ExtraE
                ExtraY = Kline_Y1(6)
            ' Matches BoxEarNew's case 5 point for point, using the B_Size argument.
            Case 5
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x - A_Size
                Kline_Y1(2) = Kline_Y1(1) + A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) - EarSize
                Kline_X1(4) = Kline_X1(1) - (BoxWidthSize - EarSize * 0.2)
                Kline_Y1(4) = Kline_Y1(3)
                Kline_X1(5) = Kline_X1(1) - (BoxWidthSize - B_Size)
                Kline_Y1(5) = Kline_Y1(1) - (EarSize * 0.2)
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(2)
                Kline_X1(7) = Kline_X1(1) - BoxWidthSize
                Kline_Y1(7) = Kline_Y1(2)
            Case 6
                Kline_X1(1) = x
                Kline_Y1(1) = y
                Kline_X1(2) = x + B_Size
                Kline_Y1(2) = Kline_Y1(1) - A_SizeMM
                Kline_X1(3) = Kline_X1(2)
                Kline_Y1(3) = Kline_Y1(2) + (EarSize * 0.2)
                Kline_X1(4) = Kline_X1(1) + (EarSize * 0.2) + 0.5
                Kline_Y1(4) = Kline_Y1(3) + 0.5
                Kline_X1(5) = Kline_X1(1) + BoxWidthSize - A_Size
                Kline_Y1(5) = Kline_Y1(4) - 0.5
                Kline_X1(6) = Kline_X1(5)
                Kline_Y1(6) = Kline_Y1(4)
                Kline_X1(7) = Kline_X1(1) + BoxWidthSize
                If Dh <> 2 Then
                    Kline_Y1(7) = Kline_Y1(1)
                Else
                    Kline_Y1(7) = Kline_Y1(1) - A_SizeMM
                End If
        End Select
        ' LR 5 and 6 are the straight ears of BoxEarNew1, seven points with no shoulder curve.
        If LR >= 5 Then LineGO1(Kline_X1, Kline_Y1, 1, 7, 0) : Exit Sub
        ' For LR 0 to 3 the outline goes into crv as three subpaths: points 1 to 5, the curve, and
        ' points 6 to 10.
        LineGO1(Kline_X1, Kline_Y1, 1, 5, 0)
        With crv.CreateSubPath(Kline_X1(5), Kline_Y1(5))

            ' The curve ends at point 6; its start control is (ExtraX, ExtraY) and its end control
            ' is point 6 itself, so the bend is set by ExtraE alone.
            .AppendCurveSegment2(Kline_X1(6), Kline_Y1(6),
                                 ExtraX, ExtraY,
                                 Kline_X1(6), Kline_Y1(6))

        End With
        LineGO1(Kline_X1, Kline_Y1, 6, 10, 0)
        ' Only LR 0 to 3 reach this write-back, which stores points 2 and 9, the two ends of the
        ' base, in DrawStar1.Kline_X and Kline_Y elements 1 and 2; the Exit Sub above leaves them
        ' unchanged for LR 5 and 6.
        DrawStar1.Kline_X(1) = Kline_X1(2)
        DrawStar1.Kline_Y(1) = Kline_Y1(2)
        DrawStar1.Kline_X(2) = Kline_X1(9)
        DrawStar1.Kline_Y(2) = Kline_Y1(9)

    End Sub
    ''' <summary>
    ''' Same layout as TongueLine, drawn into crv with mainModule.TongueBuckle1, and returns nothing.
    ''' </summary>
    Public Sub TongueLine1(ByRef x As Single, ByRef y As Single, ByRef L As Single, ByRef TL As Single, ByRef tw As Single, ByRef TR As Single, ByRef UpDown As String)

        Dim Kline_X(20) As Single  '前片形
        Dim Kline_Y(20) As Single  '前片形
        Dim TH As Single
        Select Case UpDown
            Case "up"
                TH = TL
            Case "down"
                TH = -TL
        End Select
        Kline_X(0) = x
        Kline_Y(0) = y
        Kline_X(1) = Kline_X(0) + (L - tw) / 2
        Kline_Y(1) = Kline_Y(0)
        Kline_X(2) = Kline_X(1) + tw
        Kline_Y(2) = Kline_Y(1)
        Kline_X(3) = Kline_X(0) + L
        Kline_Y(3) = Kline_Y(1)
        LineGO1(Kline_X, Kline_Y, 0, 1, 0)
        ' The buckle is anchored at the gap's left end, (Kline_X(1), y - TH), between the two
        ' straight pieces, so crv receives left piece, buckle, right piece in that order.
        mainModule.TongueBuckle1(Kline_X(1), Kline_Y(1) - TH, TL, tw, TR, UpDown)
        LineGO1(Kline_X, Kline_Y, 2, 3, 0)

    End Sub

End Module
