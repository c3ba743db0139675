' Builds box die-line pieces in the DRAW document. Each routine fills X/Y point arrays from its
' sizes, then draws them segment by segment through LineGO1/LineGO and rounds corners through
' LeftRadianNew/LeftRadian; LeftRadianSimple instead appends curves to crv directly. UP_lid draws
' an insert lid and its fold line, and TongueLineHolu supplies a notched fold when a tongue width
' is given. UP_lid1 forwards to UP_lid so the fold can come back in caller arrays. handBoxupr
' derives a handle-box top from DrawStar1.SL and DrawStar1.SW, stores its slot line in
' DrawStar1.Kline_X/Kline_Y, and combines the active selection into one named shape. CheckCorel
' creates the application object in DrawStar1.Corelshell and tells the user when that fails.
Imports System.Math
Partial Module mainModule

    ''' <summary>
    ''' Draws one rounded corner from (Rad_X1, Rad_Y1) to a point RadiusLong away on both axes. RL
    ''' picks the quadrant and Direction decides whether ControlSize shifts the control point along
    ''' X (0) or Y (other values). For example, with RL=0, RadiusLong=1, ControlSize=0.3 and
    ''' Direction=0, the control point is (x+0.3, y+1) and the end is (x+1, y+1).
    ''' </summary>
    Sub LeftRadianSimple(ByVal Rad_X1 As Single, ByVal Rad_Y1 As Single, ByVal RadiusLong As Single, _
                     ByVal ControlSize As Single, ByVal RL As Integer, ByVal Direction As Integer)
        Dim Xline, YLine As Single
        Dim X1, X2, Y1, Y2 As Single
        If Direction = 0 Then
            Xline = ControlSize : YLine = 0
        Else
            Xline = 0 : YLine = ControlSize
        End If
        Select Case RL
            Case 0
                X1 = Rad_X1 + Xline
                Y1 = Rad_Y1 + RadiusLong - YLine
                X2 = Rad_X1 + RadiusLong
                Y2 = Rad_Y1 + RadiusLong
            Case 1
                X2 = Rad_X1 + RadiusLong
                Y2 = Rad_Y1 - RadiusLong
                ' Here the control point is placed relative to the end point. With RadiusLong=1,
                ' ControlSize=0.3 and Direction=0, the end is (x+1, y-1) and the control point is
                ' (x+1, y+0.3).
                X1 = X2 + YLine
                Y1 = Y2 + RadiusLong + Xline
            Case 2
                X1 = Rad_X1 - Xline
                Y1 = Rad_Y1 - RadiusLong + YLine
                X2 = Rad_X1 - RadiusLong
                Y2 = Rad_Y1 - RadiusLong
            Case 3
                ' With RadiusLong=1, ControlSize=0.3 and Direction=0, this gives control (x-1.3,
                ' y) and end (x-1, y+1).
                X1 = Rad_X1 - RadiusLong - Xline
                X2 = Rad_X1 - RadiusLong
                Y2 = Rad_Y1 + RadiusLong
                Y1 = Y2 - (RadiusLong - YLine)
        End Select
        Select Case RL
            Case 0, 2
                ' Each call opens a new subpath on crv at the corner's start point.
                crv.CreateSubPath(Rad_X1, Rad_Y1).AppendCurveSegment2(X2, Y2, X1, Y1, X2, Y2)
            Case Else
                crv.CreateSubPath(Rad_X1, Rad_Y1).AppendCurveSegment2(X2, Y2, X1, Y1, X2, Y2)
        End Select
    End Sub
    Sub UsersName(ByVal loctx As Single, ByVal locty As Single, ByVal Namestr As String)
        Dim W As Object
        ' Activating each page first makes ActiveLayer refer to that page, so the label is placed
        ' at the same coordinates on every page.
        For Each W In DRAW.ActiveDocument.Pages
            W.Activate()
            W.ActiveLayer.CreateArtisticText(loctx, locty, "DrawStar 設計之星  Size: " & Namestr, Font:="Arial", Size:=12)
        Next
    End Sub
    ''' <summary>
    ''' Draws a fold line of length L that has a trapezoid notch tw wide and 0.2 deep at its centre.
    ''' With "up", x=0, L=5 and tw=2, the points are 0, 1.5, (1.6, +0.2), (3.4, +0.2), 3.5 and 5.
    ''' "down" mirrors this to the left and downward. Any other UpDownT leaves every point at 0.
    ''' </summary>
    Function TongueLineHolu(ByVal x As Single, ByVal y As Single, ByVal L As Single, _
                           ByVal tw As Single, ByVal UpDownT As String)
        Dim Xt(20) As Single, Yt(20) As Single
        Dim Shape(10)
        Select Case UpDownT
            Case "up"
                Xt(0) = x : Yt(0) = y
                Xt(1) = Xt(0) + (L - tw) / 2 : Yt(1) = Yt(0)
                Xt(2) = Xt(1) + 0.1 : Yt(2) = Yt(0) + 0.2
                Xt(3) = Xt(1) + tw - 0.1 : Yt(3) = Yt(2)
                Xt(4) = Xt(1) + tw : Yt(4) = Yt(1)
                Xt(5) = Xt(0) + L : Yt(5) = Yt(1)
            Case "down"
                Xt(0) = x : Yt(0) = y
                Xt(1) = Xt(0) - (L - tw) / 2 : Yt(1) = Yt(0)
                Xt(2) = Xt(1) - 0.1 : Yt(2) = Yt(0) - 0.2
                Xt(3) = Xt(1) - (tw - 0.1) : Yt(3) = Yt(2)
                Xt(4) = Xt(1) - tw : Yt(4) = Yt(1)
                Xt(5) = Xt(0) - L : Yt(5) = Yt(1)
        End Select
        LineGO1(Xt, Yt, 0, 1, 1)
        LineGO1(Xt, Yt, 1, 4, 0)
        LineGO1(Xt, Yt, 4, 5, 1)
        Return Shape(2)
    End Function
    Sub UP_lid(ByRef x As Single, ByRef y As Single, ByRef w As Single, ByRef H As Single, _
               ByRef InsertSize As Single, ByRef Tw As Single, ByRef UD As Short,
               Optional ByVal KX() As Single = Nothing, Optional ByVal KY() As Single = Nothing)
        Dim XL(30) As Single, Yl(30) As Single
        Dim LR As Single
        Dim CornerRadius As Single
        ' CornerRadius is two thirds of InsertSize, floored to one decimal. InsertSize=1.5 gives
        ' 1.0, and InsertSize=1 gives 0.6.
        CornerRadius = Int(InsertSize / 3 * 2 * 10) / 10
        ' UD=0 builds the lid upward from (x, y): the fold sits at height H, and the top edge at
        ' H+InsertSize spans x to x+w. UD=1 mirrors this downward and leftward.
        Select Case UD
            Case 0
                XL(1) = x : Yl(1) = y
                XL(2) = XL(1) : Yl(2) = Yl(1) + H
                XL(3) = XL(1) : Yl(3) = Yl(2) + (InsertSize - CornerRadius)
                XL(4) = XL(3) + CornerRadius : Yl(4) = Yl(3) + CornerRadius
                XL(5) = XL(3) + (w - CornerRadius) : Yl(5) = Yl(4)
                XL(6) = XL(5) + CornerRadius : Yl(6) = Yl(5) - CornerRadius
                XL(7) = XL(6) : Yl(7) = Yl(2)
                XL(8) = XL(6) : Yl(8) = Yl(1)

                ' Points 11-13 and 14-16 are 0.8-long ticks along the fold at each side, each
                ' turning 0.2 back toward the base.
                XL(11) = XL(2) : Yl(11) = Yl(2)
                XL(12) = XL(11) + 0.8 : Yl(12) = Yl(11)
                XL(13) = XL(12) : Yl(13) = Yl(12) - 0.2

                XL(14) = XL(7) : Yl(14) = Yl(7)
                XL(15) = XL(14) - 0.8 : Yl(15) = Yl(14)
                XL(16) = XL(15) : Yl(16) = Yl(12) - 0.2

                ' The fold runs between the tick ends, 0.1 below height H.
                XL(9) = XL(12) : Yl(9) = Yl(11) - 0.1
                XL(10) = XL(15) : Yl(10) = Yl(9)
                LineGO1(XL, Yl, 1, 3, 0)
                ' LR is never assigned, so 0 reaches the corner helpers.
                LeftRadianNew(XL(3), Yl(3), CornerRadius, LR, 0, 0)

                LineGO1(XL, Yl, 4, 5, 0)
                LeftRadianNew(XL(5), Yl(5), CornerRadius, LR, 1, 1)
                LineGO1(XL, Yl, 6, 8, 0)

                LineGO1(XL, Yl, 11, 13, 0)
                LineGO1(XL, Yl, 14, 16, 0)
                If KX IsNot Nothing Then
                    ' The fold is handed back in KX/KY: points 1-2, or 1-4 around the tongue,
                    ' which alone is drawn.
                    KX(1) = XL(9) : KY(1) = Yl(9) : KX(2) = XL(10) : KY(2) = Yl(10)
                    If Tw <> 0 Then
                        ' This centres the tongue gap on the fold. With XL(9)=0.8, XL(10)=9.2 and
                        ' Tw=2, KX(2)=4.0 and KX(4)=6.0.
                        KX(2) = XL(9) + (XL(10) - XL(9) - Tw) / 2 : KX(3) = XL(10) : KY(3) = Yl(10)
                        KX(4) = KX(2) + Tw : KY(4) = Yl(10)
                        XL(17) = KX(2) : Yl(17) = Yl(9)
                        ' The notch rises 0.2 and is inset 0.1 at each end, the same shape
                        ' TongueLineHolu draws with "up".
                        XL(18) = XL(17) + 0.1 : Yl(18) = Yl(17) + 0.2
                        XL(19) = KX(4) - 0.1 : Yl(19) = Yl(18)
                        XL(20) = KX(4) : Yl(20) = Yl(17)
                        LineGO1(XL, Yl, 17, 20, 0)
                    End If
                ElseIf Tw = 0 Then
                    LineGO1(XL, Yl, 9, 10, 1)
                Else
                    TongueLineHolu(XL(9), Yl(9), XL(10) - XL(9), Tw, "up")
                End If
            ' This branch does not consult KX/KY, so the fold is always drawn.
            Case 1
                XL(1) = x : Yl(1) = y
                XL(2) = XL(1) : Yl(2) = Yl(1) - H
                XL(3) = XL(1) : Yl(3) = Yl(2) - (InsertSize - CornerRadius)
                XL(4) = XL(3) - CornerRadius : Yl(4) = Yl(3) - CornerRadius
                XL(5) = XL(3) - (w - CornerRadius) : Yl(5) = Yl(4)
                XL(6) = XL(5) - CornerRadius : Yl(6) = Yl(3)
                XL(7) = XL(6) : Yl(7) = Yl(2)
                XL(8) = XL(6) : Yl(8) = Yl(1)
                XL(11) = XL(2) : Yl(11) = Yl(2)
                XL(12) = XL(11) - 0.8 : Yl(12) = Yl(11)
                XL(13) = XL(12) : Yl(13) = Yl(12) + 0.2

                XL(14) = XL(7) : Yl(14) = Yl(7)
                XL(15) = XL(14) + 0.8 : Yl(15) = Yl(14)
                XL(16) = XL(15) : Yl(16) = Yl(12) + 0.2

                XL(9) = XL(12) : Yl(9) = Yl(11) + 0.1
                XL(10) = XL(15) : Yl(10) = Yl(9)
                LineGO(XL, Yl, 1, 3, 0)
                LeftRadian(XL(3), Yl(3), CornerRadius, LR, 2, 1)
                LineGO(XL, Yl, 4, 5, 0)
                LeftRadian(XL(5), Yl(5), CornerRadius, LR, 3, 0)
                LineGO(XL, Yl, 6, 8, 0)

                LineGO(XL, Yl, 11, 13, 0)
                LineGO(XL, Yl, 14, 16, 0)
                ' The points run leftward here, so XL(9)-XL(10) is the positive length that
                ' TongueLineHolu expects with "down".
                If Tw = 0 Then LineGO(XL, Yl, 9, 10, 1) Else TongueLineHolu(XL(9), Yl(9), XL(9) - XL(10), Tw, "down")
        End Select
    End Sub
    ''' <summary>
    ''' UP_lid that hands its fold back in KX/KY instead of drawing it.
    ''' </summary>
    Function UP_lid1(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal H As Single,
                     ByVal InsertSize As Single, ByVal Tw As Single, ByVal UD As Short, ByVal KX() As Single, ByVal KY() As Single)
        ' Arrays passed ByVal still refer to the caller's arrays, so the fold points written by
        ' UP_lid reach the caller. The scalar sizes are copies, so UP_lid's ByRef parameters
        ' cannot change the caller's values.
        UP_lid(x, y, w, H, InsertSize, Tw, UD, KX, KY)
        Return Nothing
    End Function
    Function CheckCorel() As Boolean
        CheckCorel = True

        ' Any error raised while creating the object jumps to CreateFailed, which leaves the
        ' result False.
        On Error GoTo CreateFailed
        DrawStar1.Corelshell = CreateObject(DrawStar1.Corelvision)
        ' Default error handling is restored before the normal exit.
        On Error GoTo 0
        Exit Function
' The message asks the user to confirm that DRAW is installed, or to start it before running the
' program.
CreateFailed:   CheckCorel = False
        MsgBox("啟動 DRAW  失敗,請先確認您的系統有安裝這個版本的DRAW, 或者,您可以嘗試先啟動DRAW 再執行DrawStar " & Chr(13) & Chr(10), , )
    End Function
    Sub DrawLineArt(ByVal x As Single, ByVal y As Single, ByVal S As Single)
        Dim x1, x2, y1, y2, A As Single
        Dim XL(30) As Single, Yl(30) As Single
        A = 0.5
        ' S picks a 0.5-long tick that starts 0.5 away from (x, y): 0 is toward -Y, 1 toward -X, 2
        ' toward +X, 3 toward +Y. S=2 with x=3 gives (3.5, y) to (4, y). Any other S leaves all
        ' ends at 0.
        Select Case S
            Case 0 : x1 = x : y1 = y - A : x2 = x1 : y2 = y1 - 0.5
            Case 1 : x1 = x - A : y1 = y : x2 = x1 - 0.5 : y2 = y1
            Case 2 : x1 = x + A : y1 = y : x2 = x1 + 0.5 : y2 = y1
            Case 3 : x1 = x : y1 = y + A : x2 = x1 : y2 = y1 + 0.5
        End Select
        XL(1) = x1 : Yl(1) = y1 : XL(2) = x2 : Yl(2) = y2
        LineGO1(XL, Yl, 1, 2, 1)
    End Sub
    Function handBoxupr(ByVal x As Single, ByVal y As Single, _
                        ByVal EARSIZE1 As Single, ByVal BoxWidthSize As Single, ByVal lr As Integer, _
                        ByVal S_tanSize_W As Single, ByVal Typ As Short)
        Dim ESKsize, BoxAa As Single
        Dim XcHex(30) As Single, YcHex(30) As Single, BoxTool As String
        Dim CornerRadius, RadLR, CDA, DA As Single
        Dim XL1(30) As Single, Yl1(30) As Single, XL(30) As Single, Yl(30) As Single, tanGNum As Single
        Dim sh(30)

        ' DA is the slot length. SL=15 gives 5, and any SL above 20 gives 10.
        If DrawStar1.SL > 20 Then
            DA = 10
        Else : DA = DrawStar1.SL / 3
        End If
        ' When SL fits SW+DA+2, the side flaps take half of SW. With SL=15, SW=6 and DA=5:
        ' BoxAa=3, ESKsize=2, CDA=1 and CornerRadius=0.5. Otherwise BoxAa comes from the length
        ' left beside the slot. SL=10 and SW=6 give BoxAa≈2.22 and CornerRadius≈0.25.
        If DrawStar1.SL >= DrawStar1.SW + DA + 2 Then
            BoxAa = DrawStar1.SW / 2 : ESKsize = BoxAa / 3 * 2 : CDA = ESKsize / 2
            If CDA < 0.5 Then CDA = 0.5
            CornerRadius = 0.5
        Else
            BoxAa = (DrawStar1.SL - DA) / 2 / 3 * 2
            ESKsize = BoxAa / 3 * 2 : CDA = ESKsize / 2
            If CDA < 0.5 Then CDA = 0.5
            CornerRadius = CDA / 3
        End If

        ' BoxTool is a String, so this number becomes text and is read back by CDbl at XcHex(9).
        ' With SL=15 it is 2.
        BoxTool = (DrawStar1.SL - DA) / 2 - BoxAa
        XcHex(0) = x : YcHex(0) = y

        XcHex(1) = XcHex(0) : YcHex(1) = YcHex(0) + BoxWidthSize - CDA
        LineGO1(XcHex, YcHex, 0, 1, 0)
        ' Because ESKsize is two thirds of BoxAa, this always equals SW/6, the drop from the top
        ' edge to point 7.
        tanGNum = DrawStar1.SW / 2 / BoxAa * (BoxAa - ESKsize)

        XcHex(3) = x : YcHex(3) = y + BoxWidthSize - CDA
        LeftRadianNew(XcHex(3), YcHex(3), CDA, RadLR, 0, 0)

        XcHex(4) = x + CDA : YcHex(4) = y + BoxWidthSize
        XcHex(5) = XcHex(4) + (ESKsize - (CDA + CornerRadius)) : YcHex(5) = YcHex(4)
        LineGO1(XcHex, YcHex, 4, 5, 0)
        LeftRadianNew(XcHex(5), YcHex(5), CornerRadius, RadLR, 1, 1)

        ' Point 6 lands at x+ESKsize. The edge drops to point 7, then slants back up to the top
        ' edge at x+BoxAa (point 8).
        XcHex(6) = XcHex(5) + CornerRadius : YcHex(6) = YcHex(5) - CornerRadius
        XcHex(7) = XcHex(6) : YcHex(7) = y + BoxWidthSize - tanGNum

        XcHex(8) = XcHex(6) + (BoxAa - ESKsize) : YcHex(8) = y + BoxWidthSize
        XcHex(9) = XcHex(8) + CDbl(BoxTool) - 0.3 : YcHex(9) = y + BoxWidthSize
        If lr = 0 Then

            ' Point 10 ends a 0.3-wide slope into the slot recess, which lies 0.2 below the top
            ' edge and starts at x+(SL-DA)/2.
            XcHex(10) = XcHex(9) + 0.3 : YcHex(10) = y + BoxWidthSize - 0.2
            LineGO1(XcHex, YcHex, 6, 10, 0)
            XL1(10) = x + (DrawStar1.SL - DA) / 2 : Yl1(10) = y + BoxWidthSize - 0.2
            XL1(11) = x + (DrawStar1.SL - DA) / 2 + DA : Yl1(11) = y + BoxWidthSize - 0.2
            sh(6) = SKOfunction(XL1(10), Yl1(10), DA, 1)

            ' The slot's end points are published in DrawStar1.Kline_X/Kline_Y, entries 1 and 2.
            DrawStar1.Kline_X(1) = XL1(10)
            DrawStar1.Kline_Y(1) = Yl1(10)

            DrawStar1.Kline_X(2) = XL1(11)
            DrawStar1.Kline_Y(2) = Yl1(11)

            XcHex(11) = XcHex(10) + (DA) : YcHex(11) = YcHex(10)
            XcHex(12) = XcHex(11) + 0.3 : YcHex(12) = y + BoxWidthSize
            XcHex(13) = x + (DrawStar1.SL - BoxAa) : YcHex(13) = YcHex(12)
            XcHex(14) = x + (DrawStar1.SL - ESKsize) : YcHex(14) = YcHex(7)
            XcHex(15) = XcHex(14) : YcHex(15) = YcHex(6)
            LineGO1(XcHex, YcHex, 11, 15, 0)
            If Typ = 0 Then
                ' The hole is S_tanSize_W wide and centred on the slot.
                sh(9) = 插孔(XL1(10) + DA / 2 - S_tanSize_W / 2, Yl1(10), S_tanSize_W, 0.2, 1)
            End If
        Else
            ' Points 9, 10 and 11 coincide, so the top edge runs straight past the slot position
            ' with no recess.
            XcHex(10) = XcHex(9) : YcHex(10) = YcHex(9)
            XcHex(11) = XcHex(10) : YcHex(11) = YcHex(10)
            XcHex(12) = XcHex(11) + 0.3 : YcHex(12) = y + BoxWidthSize
            XcHex(13) = x + (DrawStar1.SL - BoxAa) : YcHex(13) = YcHex(12)
            XcHex(14) = x + (DrawStar1.SL - ESKsize) : YcHex(14) = YcHex(7)
            XcHex(15) = XcHex(14) : YcHex(15) = YcHex(6)
            LineGO1(XcHex, YcHex, 6, 15, 0)

        End If
        LeftRadianNew(XcHex(15), YcHex(15), CornerRadius, RadLR, 0, 0)

        XcHex(16) = XcHex(15) + CornerRadius : YcHex(16) = YcHex(5)
        XcHex(17) = XcHex(16) + (XcHex(5) - XcHex(4)) : YcHex(17) = YcHex(16)
        LineGO1(XcHex, YcHex, 16, 17, 0)

        LeftRadianNew(XcHex(17), YcHex(17), CDA, RadLR, 1, 1)

        ' The right side mirrors the left side, running from CDA below the top edge down to y.
        XL(0) = x + DrawStar1.SL : Yl(0) = y + BoxWidthSize - CDA
        XL(1) = x + DrawStar1.SL : Yl(1) = y
        LineGO1(XL, Yl, 0, 1, 0)

        Dim SSBeeL, SSBeeW, SSBeeY, SSBeeX As Single

        ' The central hole is DA wide and centred in the box. It is 2.5 long, or 2 when SW is 7 or
        ' less.
        SSBeeL = 2.5 : If DrawStar1.SW <= 7 Then SSBeeL = 2
        SSBeeW = DA : SSBeeY = y + BoxWidthSize / 2 - SSBeeL / 2 : SSBeeX = x + DrawStar1.SL / 2 - SSBeeW / 2
        If Typ = 0 Then
            sh(14) = 插孔(SSBeeX, SSBeeY, SSBeeW, SSBeeL, 0)
        Else
            sh(14) = SKOfunction(XcHex(10), YcHex(0), DA, 1)
        End If
        ' Whatever DRAW.ActiveSelection holds at this point becomes one shape named
        ' "HandBox_Line", which is returned.
        sh(15) = DRAW.ActiveSelection.Combine
        sh(15).Name = "HandBox_Line"
        Return sh(15)
    End Function

End Module
