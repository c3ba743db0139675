' Draws die-cut outlines for a one-piece handle box: a lid edge with a centred tongue tab and a
' small notch, a curved ear, a rear-ear outline, and a dovetail hanging panel with two butterfly
' slots. Each routine fills X/Y point arrays step by step and passes index ranges to
' LineGO1/LineGOB, with corner arcs from LeftRadianNew. They share module-level sizes (SW, SL),
' the curve crv and the layer DRAW. HangPart also writes crease points into Kline_X/Kline_Y.
Partial Module mainModule
    '手提盒側邊燕尾底
    Public Sub 一體成型手提盒上蓋型2(ByVal x As Single, ByVal y As Single, ByVal PapelSize As Single, ByVal Lr As Integer, ByVal tonFlg As Single)
        Dim x1 As Single, y1 As Single, x2 As Single, rC As Single
        Dim TX() As Single
        Dim TY() As Single
        Dim nS As Single, txtX As Single, txtY As Single, String12 As String, MbkGET As Single
        Dim nL As Single, L1 As Single, L2 As Single, L3 As Single, L4 As Single, L5 As Single, L6 As Single
        Dim lx(30) As Single
        Dim ly(30) As Single
        Dim EleSize As Single, EleTab As Single, Tabsize As Single, Actsize As Single
        Dim no1Size As Single, no2Size As Single, no3LSize As Single, no3USize As Single
        Dim txtOff As Single, rOffset As Single

        Dim objects(20) As Object '記錄該段所建立的物件列表以利後續進行焊接
        ReDim TX(30)
        ReDim TY(30)
        nS = SW / 2
        ' Tab width nL depends on SL: SL=30 gives 10, SL=16 gives 4 and SL=9 gives 3. The "> 20"
        ' case must be tested before "> 10".
        Select Case SL
            Case Is > 20
                nL = 10
            Case Is > 10
                nL = SL / 4
            Case Else
                nL = SL / 3
        End Select
        ' A long side (SL at least SW+nL+2) sets the shoulder MbkGET to half of SW. Example: SW=8,
        ' SL=30 gives nL=10, MbkGET=4, L1≈2.667, L2≈1.333. Otherwise everything scales from SL:
        ' SL=12, SW=10 gives nL=3, MbkGET=3, L1=2, L2=1, L3=1/3, L5=8.
        If SL >= SW + nL + 2 Then
            MbkGET = SW / 2
            L1 = MbkGET / 3 * 2
            L2 = L1 / 2
            If L2 < 0.5 Then L2 = 0.5
            L5 = 10
            L3 = 0.5
        Else
            MbkGET = ((SL - nL) / 2) / 3 * 2
            L1 = MbkGET / 3 * 2
            L2 = L1 / 2
            If L2 < 0.5 Then L2 = 0.5
            L3 = L2 / 3
            L5 = SL - (L1 * 2)
            If L5 > 10 Then L5 = 10
        End If
        ' Flat run between the shoulder and the tab: (30-10)/2-4 = 6 in the first example.
        String12 = ((SL - nL) / 2) - (MbkGET)
        x1 = nS
        L4 = L2
        y1 = nS
        ' Step height L6 scales half of SW by the share of the shoulder left after L1. With SW=8
        ' this is 4/4*(4-2.667)≈1.333.
        L6 = SW / 2 / MbkGET * (MbkGET - L1)
        EleSize = nL
        EleTab = EleSize / 3
        TX(0) = x
        TY(0) = y
        ' The left edge runs from the origin down to where the L2 corner arc begins, so the arc
        ' closes it exactly at y+nS.
        TX(1) = TX(0)
        TY(1) = TY(0) + nS - L2
        LineGO1(TX, TY, 0, 1, 0)
        TX(3) = x
        TY(3) = y + nS - L2
        LeftRadianNew(TX(3), TY(3), L2, rOffset, 0, 0)
        TX(4) = x + L2
        TY(4) = y + nS
        TX(5) = TX(4) + (L1 - (L2 + L3))
        TY(5) = TY(4)
        txtX = x + (L1 - (L2 - L3))
        LineGO1(TX, TY, 4, 5, 0)
        LeftRadianNew(TX(5), TY(5), L3, rOffset, 1, 1)
        TX(6) = TX(5) + L3
        TY(6) = TY(5) - L3
        TX(7) = TX(6)
        TY(7) = y + nS - L6
        txtY = txtX - txtOff + L2 + rC
        L4 = nS - L6
        Tabsize = L6
        Actsize = txtY * Tabsize / L4 + txtY

        TX(8) = TX(6) + (MbkGET - L1)
        TY(8) = y + nS
        TX(9) = TX(8) + String12 - 0.3
        TY(9) = y + nS
        ' Lr=0 puts a tongue tab of width nL centred on SL, with 0.3 gaps on both sides. Any other
        ' value joins points 6 to 15 as one edge with no tab.
        If Lr = 0 Then
            TX(10) = TX(9) + 0.3
            TY(10) = TY(9)
            LineGO1(TX, TY, 6, 10, 0)
            lx(10) = x + ((SL - nL) / 2)
            ly(10) = y + nS - 0.2
            lx(11) = x + ((SL - nL) / 2) + nL
            ly(11) = y + nS - 0.2
            OBJECTS(6) = 舌扣一(TX(10), TY(10), nL, EleTab, PapelSize, 1) '這是建立 1.左2.右 的啦
            TX(11) = TX(10) + nL
            TY(11) = TY(10)
            TX(12) = TX(11) + 0.3
            TY(12) = y + nS
            TX(13) = x + (SL - MbkGET)
            TY(13) = TY(12)
            TX(14) = x + (SL - L1)
            TY(14) = TY(7)
            TX(15) = TX(14)
            TY(15) = TY(6)
            LineGO1(TX, TY, 11, 15, 0)
        Else
            TX(10) = TX(9)
            TY(10) = TY(9)
            TX(11) = TX(10)
            TY(11) = TY(10)
            TX(12) = TX(11) + 0.3
            TY(12) = y + nS
            TX(13) = x + (SL - MbkGET)
            TY(13) = TY(12)
            TX(14) = x + (SL - L1)
            TY(14) = TY(7)
            TX(15) = TX(14)
            TY(15) = TY(6)
            LineGO1(TX, TY, 6, 15, 0)
        End If
        LeftRadianNew(TX(15), TY(15), L3, rOffset, 0, 0)
        TX(16) = TX(15) + L3
        TY(16) = TY(5)
        ' The right straight piece reuses the left one's length TX(5)-TX(4), which keeps the
        ' outline mirrored.
        TX(17) = TX(16) + (TX(5) - TX(4))
        TY(17) = TY(16)
        LineGO1(TX, TY, 16, 17, 0)
        x2 = x + SL - L2
        y1 = y + nS
        ' The right corner uses radius L2, the same as the left corner arc.
        rC = L2
        LeftRadianNew(TX(17), TY(17), rC, rOffset, 1, 1)
        TX(19) = x + SL
        TY(19) = TY(17) - rC
        TX(20) = x + SL
        TY(20) = y + nS - L2
        TX(21) = x + SL
        TY(20) = y
        LineGO1(TX, TY, 19, 20, 0)
        no1Size = 2.5
        If SW <= 7 Then no1Size = 2
        no2Size = nL
        no3LSize = y + nS / 2 - no1Size / 2
        no3USize = x + SL / 2 - no2Size / 2
        ' A notch of width L5 is centred on the top edge: it starts at x+(SL-L5)/2 with radius 1.
        OBJECTS(12) = SKOfunction(TX(1) + (SL - L5) / 2, TY(0), L5, 1)
    End Sub
    '手提盒上蓋耳用;
    Public Function handBoxEar(ByVal x As Single, ByVal y As Single, ByVal EARSIZE1 As Single, ByVal BoxWidthSize As Single, ByVal P_depth As Single)
        Dim Btx() As Single
        Dim Bty() As Single
        Dim Bobject(10) As Object
        Dim addSize As Single
        Dim i As Single
        ReDim Btx(30)
        ReDim Bty(30)
        ' addSize is both the rise and the run of each curved shoulder on the ear.
        addSize = 1
        Btx(0) = x
        Bty(0) = y
        Btx(1) = x + P_depth
        Bty(1) = y - P_depth
        Btx(2) = Btx(1) + addSize
        Bty(2) = Bty(1) + EARSIZE1 - addSize
        ' Control-point offset for the shoulder curves. With addSize=1 and EARSIZE1=5 it is 1/4 =
        ' 0.25.
        i = addSize / ((EARSIZE1 - addSize) / addSize)
        Btx(3) = Btx(2) + addSize
        Bty(3) = Bty(0) + EARSIZE1
        LineGO1(Btx, Bty, 0, 2, 0)
        With crv.CreateSubPath(Btx(2), Bty(2))
            .AppendCurveSegment2(Btx(3), Bty(3), Btx(2) + i, Bty(3), Btx(3), Bty(3))
        End With
        ' The top edge takes away both diagonals and both shoulders. With BoxWidthSize=20 and
        ' P_depth=1 it is 14, so the right diagonal ends at x+19 and the last point lands at x+20.
        Btx(4) = Btx(3) + BoxWidthSize - ((addSize * 2) + P_depth) * 2
        Bty(4) = Bty(3)
        LineGO1(Btx, Bty, 3, 4, 0)
        Btx(5) = Btx(4) + addSize
        Bty(5) = Bty(2)
        ' The right shoulder mirrors the left one, so its control point is offset by -i from
        ' Btx(5).
        With crv.CreateSubPath(Btx(4), Bty(4))
            .AppendCurveSegment2(Btx(5), Bty(5), Btx(5) - i, Bty(4), Btx(5), Bty(5))
        End With

        Btx(6) = Btx(5) + addSize
        Bty(6) = Bty(0) - P_depth
        LineGO1(Btx, Bty, 5, 6, 0)
        Btx(7) = Btx(0) + BoxWidthSize
        Bty(7) = Bty(0)
        LineGO1(Btx, Bty, 6, 7, 0)
        Return Bobject(8)
    End Function
    '二行書寬度小字
    Public Function SKOfunction(ByVal x As Single, ByVal y As Single, ByVal L As Single, ByVal r As Single)
        Dim tx(10), ty(10) As Single
        Dim ob(7) As Object
        tx(1) = x
        ty(1) = y
        tx(2) = tx(1)
        ' The notch goes up by r and across L-2r, then comes back down. The end x is x+L, so L=10
        ' with r=1 gives a 10-wide notch.
        ty(2) = ty(1) + r
        LineGO1(tx, ty, 1, 2, 0)
        LeftRadianNew(tx(2), ty(2), 1, 0, 0, 0)
        tx(3) = tx(2) + r
        ty(3) = ty(2) + r
        tx(4) = tx(3) + L - (r * 2)
        ty(4) = ty(3)
        LineGO1(tx, ty, 3, 4, 0)
        LeftRadianNew(tx(4), ty(4), r, 0, 1, 1)
        tx(5) = tx(4) + r
        ty(5) = ty(4) - r
        tx(6) = tx(5)
        ty(6) = ty(1)
        LineGO1(tx, ty, 5, 6, 0)
        Return ob(6)
    End Function
    Public Sub HandboxLRearOutLine(ByVal LOCATEX As Single, ByVal LocateY As Single, ByVal EarHeight As Single, ByVal RL As Integer)
        Dim X() As Single
        Dim Y() As Single
        Dim addX As Single
        ReDim X(30)
        ReDim Y(30)
        ' RL=-1 widens the outline by 0.5. Its height is always EarHeight plus 0.5.
        If RL = -1 Then
            addX = 0.5
        Else
            addX = 0
        End If
        X(1) = LOCATEX
        Y(1) = LocateY
        X(2) = LOCATEX
        Y(2) = LocateY + EarHeight + 0.5
        X(3) = LOCATEX + SW + addX
        Y(3) = LocateY + EarHeight + 0.5
        X(4) = LOCATEX + SW + addX
        Y(4) = LocateY
        ' Only points 1 to 4 are used, giving three sides (up, across, down); the base stays open.
        LineGOB(X, Y, 1, 4, 10, 10, 0, 0)
    End Sub
    '燕尾底:透明窗一體成型;
    Public Sub HangPart(ByVal x As Single, ByVal y As Single, ByVal SW As Single, ByVal SH As Single, ByVal Yb As Single)
        Dim TempX() As Single, TempY() As Single
        Dim objects(10) As Object
        ReDim TempX(20)
        ReDim TempY(20)
        TempX(1) = x
        TempY(1) = y

        TempX(2) = x + Yb
        TempY(2) = y

        TempX(3) = TempX(2) 'top left hand corner
        TempY(3) = TempY(1) + SH

        TempX(4) = TempX(3) 'bottom left coner = locking point
        TempY(4) = TempY(3) + SH

        TempX(5) = TempX(4) + 1 'ear edge
        TempY(5) = TempY(4) + 1

        ' The ear edge insets by 1 on each side. It ends at x+SW-Yb-1, mirroring TempX(5)=x+Yb+1.
        TempX(6) = TempX(5) + (SW - (Yb * 2) - 2) 'bottom right hand corner
        TempY(6) = TempY(5)

        ' The right locking point sits at x+SW-Yb, symmetric with the left one at x+Yb.
        TempX(7) = TempX(4) + SW - (Yb * 2)
        TempY(7) = TempY(4)

        TempX(8) = TempX(7)
        TempY(8) = TempY(3)

        TempX(9) = TempX(7)
        TempY(9) = TempY(2)

        TempX(10) = TempX(1) + SW ' end of blueside
        TempY(10) = TempY(2)
        LineGO1(TempX, TempY, 1, 10, 0)

        TempX(11) = TempX(3)
        TempY(11) = TempY(3)
        TempX(12) = TempX(8)
        TempY(12) = TempY(8)
        TempX(13) = TempX(2)
        TempY(13) = TempY(2)
        TempX(14) = TempX(9)
        TempY(14) = TempY(9)
        ' The two crease lines are stored as point pairs: (3,8) at depth SH and (2,9) along the
        ' top.
        Kline_X(1) = TempX(3)
        Kline_Y(1) = TempY(3)
        Kline_X(2) = TempX(8)
        Kline_Y(2) = TempY(8)
        Kline_X(3) = TempX(2)
        Kline_Y(3) = TempY(2)
        Kline_X(4) = TempX(9)
        Kline_Y(4) = TempY(9)

        ' Two butterfly slots are centred on SW, 1.8 above and 1.8 below the SH crease, and face
        ' opposite ways.
        OBJECTS(4) = Butterfly(TempX(1) + (SW / 2), TempY(11) - 1.8, 3, 1, 0)
        OBJECTS(5) = Butterfly(TempX(1) + (SW / 2), TempY(11) + 1.8, 3, 1, 1)
    End Sub
    '燕尾狀功能;
    Public Function Butterfly(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal H As Single, ByVal UporDown As Integer)
        Dim Object1 As Object, Object2 As Object, Object3 As Object
        Dim y1 As Single
        ' With any UporDown other than 0 or 1, y1 stays 0 and the circle sits at the rectangle's
        ' centre.
        Select Case UporDown
            Case 0
                y1 = H / 4
            Case 1
                y1 = -(H / 4)
        End Select
        ' The rectangle is W wide and H/2 tall, centred on (X,Y). The circle of radius H/2 is
        ' centred on its top or bottom edge.
        Object1 = DRAW.ActiveLayer.CreateRectangle(X - W / 2, Y + H / 4, X + W / 2, Y - H / 4, 90, 90, 90, 90)
        Object2 = DRAW.ActiveLayer.CreateEllipse2(X, Y + y1, H / 2, H / 2, 90.0, 90.0, False)
        ' The layer's first shape is welded with the rectangle. Both source shapes are then
        ' deleted so that only the welded outline stays.
        Object3 = DRAW.ActiveLayer.Shapes(1).Weld(Object1, True, True)
        Object1.Delete()
        Object2.Delete()
        SetOutLineColor(0, Object3)
        Return Object3
    End Function
End Module
