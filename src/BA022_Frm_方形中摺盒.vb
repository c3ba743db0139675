''' <summary>
''' Draws a square 中摺盒 box layout in the drawing host from the sizes typed into the form. Go開始繪製
''' opens the drawing and then runs 方形中摺盒. That method reads the inputs and computes every key point
''' into the shared AX/AY arrays. It then draws the outline with two 舌扣一 tabs and two 舌扣插孔 slots,
''' and draws the fold lines through k線. Depending on the checkboxes, 製稿圖層, 導線 and 裁切線 then add
''' further layers, and like k線 they read AX/AY, so they give meaningful output only after 方形中摺盒 has
''' filled the arrays in the same run. Each drawing method builds a fresh crv curve and a
''' placeholder sX shape, and copies the curve into sX.
''' </summary>
Public Class BA022_Frm_方形中摺盒

    '--- 類別程式碼

    Private AX(50) As Single
    ''' <summary>
    ''' AX/AY hold the layout's key points at indices 0 to 48, all in the divided-by-10 units, and
    ''' every later drawing method reads them by index.
    ''' </summary>
    Private AY(50) As Single
    Private InsertSize As Single
    Private earsize As Single
    ''' <summary>
    ''' Reassigned in 方形中摺盒, so every drawn offset uses 0.1: the jog size H2 = 0.4 and the inset of
    ''' the side panel.
    ''' </summary>
    Private PLY As Single
    ''' <summary>
    ''' All eight are derived from SW alone; see the worked values where they are computed.
    ''' </summary>
    Private H1, H2, H3, H4, H5, H6, H7, H8 As Single

    ''' <summary>
    ''' Fold-line endpoints that k線 draws two at a time; slots 23 to 26 are filled from
    ''' Kline_X/Kline_Y right after each 舌扣一 call.
    ''' </summary>
    Private KLineX(40) As Single
    Private KLineY(40) As Single

    ''' <summary>
    ''' Tab width and height; TunkoW also centres tabs and slots on SW-long edges, leaving (SW −
    ''' TunkoW)/2 on each side.
    ''' </summary>
    Private TunkoW As Single
    Private TunkoH As Single

    ''' <summary>
    ''' Shows BA000_Box before closing, so closing this form leads back to it.
    ''' </summary>
    Public Overrides Sub CloseMe()
        BA000_Box.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' If OpenDRAW returns False nothing is drawn; otherwise the form is minimized first.
    ''' </summary>
    Public Overrides Sub Go開始繪製()
        If Not OpenDRAW() Then
            Exit Sub
        Else
            Me.WindowState = FormWindowState.Minimized
            方形中摺盒()
        End If
    End Sub

    Public Sub 方形中摺盒()

        Dim bgX As Single, bgY As Single

        Dim 天Y As Single, lineX As Single

        PLY = 0.2

        ' Val takes the leading number of the text and gives 0 for empty or non-numeric text, so
        ' "90" gives SW = 9 while an empty box collapses every derived size to 0.
        SW = CSng(Val(txtSW.Text) / 10)
        SH = CSng(Val(txtSH.Text) / 10)

        TunkoW = CSng(Val(TextBox6.Text) / 10)
        TunkoH = CSng(Val(TextBox5.Text) / 10)

        ' From here on PLY is 0.1 for all geometry below.
        PLY = 0.1

        ' H1 = SW·√2 and H4 = (H1/3)/√2 = SW/3, so H5 = 2SW/9, H6 = SW/3, H7 = SW/9 and H8 =
        ' SW/12; for SW = 9 this gives H1 ≈ 12.73, H3 ≈ 4.24, H4 = 3, H5 = 2, H6 = 3, H7 = 1 and
        ' H8 = 0.75.
        H1 = Math.Sqrt((SW ^ 2) + (SW ^ 2))
        H2 = PLY * 4
        H3 = H1 / 3
        H4 = Math.Sqrt((H3 ^ 2) / 2)
        H5 = H4 / 3 * 2
        H6 = SW - H4 * 2
        H7 = H6 / 3
        H8 = H6 / 4


        '--- 計算糊邊(膠水)大小
        InsertSize = 取得糊邊尺寸(SH)

        '---計算耳位大小
        If SH >= 10 Then
            earsize = SH * 0.35
        ElseIf SH >= 7 And SH < 10 Then
            earsize = SH * 0.55
        ElseIf SH > 5 And SH < 7 Then
            earsize = SH * 0.7
        ElseIf SH <= 5 And SH > 2 Then
            earsize = SH * 0.7
        ElseIf SH <= 2 Then
            earsize = SH * 0.8
        End If

        If earsize >= SW / 2 Then earsize = SW / 2 - 0.2

        ' Points span x from 1 to 1 + 2(SW+SH) and y from TunkoH+1 to TunkoH+1 + 2(SW+SH), so the
        ' square page leaves TunkoH+1 beyond the far x edge and below AY(0); for example SW = 9,
        ' SH = 3 and TunkoH = 2 give 28.
        bgX = (SW + SH) * 2 + TunkoH + 2
        bgY = (SW + SH) * 2 + TunkoH + 2

        天Y = TunkoH + 1
        lineX = 1

        Call SetNewPage()

        doc1.MasterPage.SetSize(bgX, bgY)
        '----- 輸出尺寸資訊
        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()

        crv = DRAW.ActiveDocument.CreateCurve
        ' The placeholder sits at whatever AX(0)/AY(0) held before, which is 0 on the first run
        ' because they are set below; the position does not matter because CopyAssign later
        ' replaces its curve.
        sX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))

        AX(0) = lineX
        AY(0) = 天Y

        '1
        AX(1) = AX(0)
        ' Point 1 is SH above point 0; points 2 to 5 form a stepped jog of size H2 about the
        ' diagonal at H4 from point 1, for example point 2 = point 1 + (2.6, 3) and point 5 =
        ' point 1 + (3, 3.4) when SW = 9.
        AY(1) = AY(0) + SH
        '2
        AX(2) = AX(1) + H4 - H2
        AY(2) = AY(1) + H4
        AX(3) = AX(1) + H4 - (H2 / 2)
        AY(3) = AY(1) + H4 - (H2 / 2)
        AX(4) = AX(1) + H4 + (H2 / 2)
        AY(4) = AY(1) + H4 + (H2 / 2)
        AX(5) = AX(1) + H4
        AY(5) = AY(1) + H4 + H2
        ''9
        AX(10) = AX(1) + SW
        ' Point 10 is point 1 moved by (SW, SW), and points 6 to 9 mirror the jog back from it.
        AY(10) = AY(1) + SW
        '8
        AX(6) = AX(10) - H4 - H2
        AY(6) = AY(10) - H4
        AX(7) = AX(10) - H4 - (H2 / 2)
        AY(7) = AY(10) - H4 - (H2 / 2)
        AX(8) = AX(10) - H4 + (H2 / 2)
        AY(8) = AY(10) - H4 + (H2 / 2)
        AX(9) = AX(10) - H4
        AY(9) = AY(10) - H4 + H2
        '10
        AX(11) = AX(10) + SH
        ' Point 11 is SH to the right of point 10, and point 12 is SH above 11; points 13 to 21
        ' repeat the pattern of points 2 to 10 starting from point 12.
        AY(11) = AY(10)
        '11
        '1
        AX(12) = AX(11)
        AY(12) = AY(11) + SH
        '2
        AX(13) = AX(12) + H4 - H2
        AY(13) = AY(12) + H4
        AX(14) = AX(12) + H4 - (H2 / 2)
        AY(14) = AY(12) + H4 - (H2 / 2)
        AX(15) = AX(12) + H4 + (H2 / 2)
        AY(15) = AY(12) + H4 + (H2 / 2)
        AX(16) = AX(12) + H4
        AY(16) = AY(12) + H4 + H2
        ''9
        AX(21) = AX(12) + SW
        AY(21) = AY(12) + SW
        '8
        AX(17) = AX(21) - H4 - H2
        AY(17) = AY(21) - H4
        AX(18) = AX(21) - H4 - (H2 / 2)
        AY(18) = AY(21) - H4 - (H2 / 2)
        AX(19) = AX(21) - H4 + (H2 / 2)
        AY(19) = AY(21) - H4 + (H2 / 2)
        AX(20) = AX(21) - H4
        AY(20) = AY(21) - H4 + H2
        '0
        AX(22) = AX(21) + SH
        AY(22) = AY(21)
        'plus
        AX(23) = AX(22)
        ' AY(22) − AY(12) = SW, so points 23 and 24 sit (SW − TunkoW)/2 in from the ends of that
        ' edge and are TunkoW apart: SW = 9 and TunkoW = 5 give a 2 inset and a gap of 5.
        AY(23) = AY(22) - ((SW - TunkoW) / 2)
        AX(25) = AX(22)
        AY(25) = AY(12)
        AX(24) = AX(22)
        AY(24) = AY(25) + ((SW - TunkoW) / 2)

        '-1
        AX(26) = AX(25) - SH
        ' AX(25) = AX(21) + SH, so point 26 lies straight below point 21, and point 27 is SH lower
        ' again at AY(11).
        AY(26) = AY(25)
        AX(27) = AX(26)
        AY(27) = AY(11)
        '1
        AX(28) = AX(27) - PLY
        ' Points 28 to 36 trace a panel inset by PLY, with (SH − PLY)/2 steps for its angled
        ' corners; SH = 3 puts point 29 1.45 right of 28, and point 30 2.9 right of 28 and 1.45
        ' down.
        AY(28) = AY(27) - PLY
        AX(29) = AX(28) + (SH - PLY) / 2
        AY(29) = AY(28)
        AX(30) = AX(28) + (SH - PLY)
        AY(30) = AY(28) - (SH - PLY) / 2
        AX(31) = AX(30)
        ' The total drop from point 28 to point 31 works out to SW − 2·PLY, for example 8.8 when
        ' SW = 9.
        AY(31) = AY(30) - (SW - PLY * 2 - (SH - PLY) / 2)
        '0
        AX(32) = AX(28)
        ' Points 32 and 33 are the same point.
        AY(32) = AY(31)
        '-1
        AX(33) = AX(28)
        AY(33) = AY(31)
        '1
        AX(34) = AX(33)
        AY(34) = AY(33) - (SH - PLY)
        ' AX(36) ends at AX(28) − (SW − PLY), which equals AX(11), so points 36, 37 and 38 share a
        ' column with point 11.
        AX(35) = AX(34) - (SW - PLY - (SH - PLY) / 2)
        AY(35) = AY(34)
        AX(36) = AX(35) - (SH - PLY) / 2
        AY(36) = AY(35) + (SH - PLY) / 2
        '0
        AX(37) = AX(36)
        AY(37) = AY(32)
        '-1
        AX(38) = AX(37)
        ' Point 38 is level with point 1, and point 39 brings the path back to point 10's column.
        AY(38) = AY(1)
        '--Last 'CreateLine Point0
        AX(39) = AX(10)
        AY(39) = AY(38)

        '--* 新增摺耳線 *
        '1
        AX(40) = AX(39)
        ' Point 40 duplicates 39; point 41 is SH lower, at (AX(0) + SW, AY(0)).
        AY(40) = AY(39)
        '2
        AX(41) = AX(40)
        AY(41) = AY(40) - SH
        ' Points 42 and 43 lie on the edge y = AY(0) and are TunkoW apart, each (SW − TunkoW)/2
        ' from edge ends 41 and 44, where point 44 equals point 0.
        AX(42) = AX(41) - ((SW - TunkoW) / 2)
        AY(42) = AY(41)
        'plus
        AX(44) = AX(0)
        AY(44) = AY(0)
        AX(43) = AX(44) + ((SW - TunkoW) / 2)
        AY(43) = AY(44)
        '-1
        AX(45) = AX(37) + ((SW - TunkoW) / 2)
        AY(45) = AY(37)
        AX(46) = AX(45) + TunkoW
        AY(46) = AY(45)

        ' The slot from point 47 to point 48 is TunkoW long and runs downward along x = AX(28).
        AX(47) = AX(28)
        AY(47) = AY(27) - ((SW - TunkoW) / 2)
        AX(48) = AX(47)
        AY(48) = AY(47) - TunkoW

        ' The outline is assembled as LineGO1 index ranges joined by curves 1→2, 5→6, 9→10, 12→13,
        ' 16→17 and 20→21; each piece starts at the point where the previous one ended.
        LineGO1(AX, AY, 0, 1, 0)

        crv.CreateSubPath(AX(1), AY(1)).AppendCurveSegment2(AX(2), AY(2), AX(1), AY(1) + H5, AX(2) - H5, AY(2))
        LineGO1(AX, AY, 2, 5, 0)

        crv.CreateSubPath(AX(5), AY(5)).AppendCurveSegment2(AX(6), AY(6), AX(5) + H8, AY(5) + H7, AX(6) - H7, AY(6) - H8)
        LineGO1(AX, AY, 6, 9, 0)
        crv.CreateSubPath(AX(9), AY(9)).AppendCurveSegment2(AX(10), AY(10), AX(9), AY(9) + H5, AX(10) - H5, AY(10))

        LineGO1(AX, AY, 10, 12, 0)
        crv.CreateSubPath(AX(12), AY(12)).AppendCurveSegment2(AX(13), AY(13), AX(12), AY(12), AX(13) - H7, AY(13) - H8)

        LineGO1(AX, AY, 13, 16, 0)
        crv.CreateSubPath(AX(16), AY(16)).AppendCurveSegment2(AX(17), AY(17), AX(16), AY(16) + H5, AX(17) - H5, AY(17))
        LineGO1(AX, AY, 17, 20, 0)

        crv.CreateSubPath(AX(20), AY(20)).AppendCurveSegment2(AX(21), AY(21), AX(20) + H8, AY(20) + H7, AX(21), AY(21))

        LineGO1(AX, AY, 21, 23, 0)

        '--** TUNKO '***

        Call 舌扣一(AX(23), AY(23), TunkoW, TunkoH, PLY, 2)
        ' The tab's fold endpoints are copied at once into KLineX/KLineY 23 and 24 (and 25 and 26
        ' after the second tab) for k線.
        KLineX(23) = Kline_X(1)
        KLineY(23) = Kline_Y(1)
        KLineX(24) = Kline_X(2)
        KLineY(24) = Kline_Y(2)

        ' This range covers the inset panel and passes through the repeated points 32/33 and
        ' 39/40.
        LineGO1(AX, AY, 24, 42, 0)

        Call 舌扣一(AX(43), AY(43), TunkoW, TunkoH, PLY, 0)
        KLineX(25) = Kline_X(1)
        KLineY(25) = Kline_Y(1)
        KLineX(26) = Kline_X(2)
        KLineY(26) = Kline_Y(2)

        LineGO1(AX, AY, 43, 44, 0)

        '--** TUNKO 插孔線 '***
        Call 舌扣插孔(AX(45), AY(45), TunkoW, PLY * 2, 1)
        ' Both slots are TunkoW long and PLY·2 = 0.2 wide, one at point 45 with mode 1 and one at
        ' point 47 with mode 2.
        Call 舌扣插孔(AX(47), AY(47), TunkoW, PLY * 2, 2)

        '----------******
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        sX.Selected = True

        ' Outline color code 0 marks the cut outline, while k線 uses code 1.
        Call SetOutLineColor(0, sX)

        ' k線 must follow the 舌扣一 calls because it draws KLineX/KLineY pairs 23–24 and 25–26.
        k線()

        If Chk_Buld_A.Checked = True Then
            製稿圖層()
        End If

        If Chk_GuideLine_A.Checked = True Then
            導線()
        End If

        If Chk_CutLine_A.Checked = True Then
            裁切線()
        End If

    End Sub


    ''' <summary>
    ''' Draws filled areas on the 製稿圖層 layer, mostly pushed 0.5 outside the outline points, using
    ''' local BX/BY arrays with 81 slots.
    ''' </summary>
    Public Sub 製稿圖層()

        DRAW.ActivePage.Layers(My.Resources.製稿圖層).Activate() '作用圖層

        ' 製稿圖層 壓 構溝線 
        Dim BX(80) As Single
        Dim BY(80) As Single

        BX(1) = AX(0) - 0.5
        BY(1) = AY(0) - 0.5
        BX(2) = AX(1) - 0.5
        BY(2) = AY(1)
        BX(3) = AX(40)
        BY(3) = AY(40)
        BX(4) = AX(40) + 0.5
        BY(4) = AY(40) - 0.5
        BX(5) = AX(41) + 0.5
        BY(5) = AY(41) - 0.5
        BX(6) = AX(0) - 0.5
        BY(6) = AY(0) - 0.5
        LineGOB(BX, BY, 1, 6, 0, 10, 0, 0)

        BX(7) = AX(10)
        BY(7) = AY(10) + 0.5
        BX(8) = AX(11) - 0.5
        BY(8) = AY(11) + 0.5
        BX(9) = AX(11)
        BY(9) = AY(11)
        BX(10) = AX(38)
        BY(10) = AY(38)
        BX(11) = AX(38) - 0.5
        BY(11) = AY(38) - 0.5
        BX(12) = AX(39) + 0.5
        BY(12) = AY(39) - 0.5
        BX(13) = AX(39)
        BY(13) = AY(39)
        LineGOB(BX, BY, 7, 13, 10, 0, 0, 0)

        BX(14) = AX(11)
        BY(14) = AY(11)
        ' AY(27) equals AY(11), so this is point 27 itself.
        BX(15) = AX(27)
        BY(15) = AY(11)
        BX(16) = AX(33)
        BY(16) = AY(33)
        BX(17) = AX(37)
        BY(17) = AY(37)
        LineGOB(BX, BY, 14, 17, 10, 10, 0, 0)

        '-------
        BX(18) = AX(27)
        BY(18) = AY(27)
        BX(19) = AX(28) + 0.5
        BY(19) = AY(28) + 0.5
        BX(20) = AX(29) + 0.5
        BY(20) = AY(29) + 0.5
        BX(21) = AX(30) + 0.5
        BY(21) = AY(30) + 0.5
        ''
        BX(22) = AX(31) + 0.5
        BY(22) = AY(31) - 0.5
        ''
        '1
        BX(23) = AX(33) + 0.5
        BY(23) = AY(33) - 0.5
        '0
        BX(24) = AX(33)
        BY(24) = AY(33)
        BX(25) = AX(28)
        BY(25) = AY(28)

        LineGOB(BX, BY, 18, 25, 0, 10, 0, 0)

        BX(26) = AX(37)
        BY(26) = AY(37)
        BX(27) = AX(33)
        BY(27) = AY(33)
        BX(28) = AX(33) + 0.5
        BY(28) = AY(33) - 0.5
        BX(29) = AX(34) + 0.5
        BY(29) = AY(34) - 0.5
        '1
        BX(30) = AX(35) - 0.5
        BY(30) = AY(35) - 0.5
        '0
        '1
        BX(31) = AX(36) - 0.5
        BY(31) = AY(36) - 0.5
        '0
        BX(32) = AX(38) - 0.5
        BY(32) = AY(38) - 0.5
        BX(33) = AX(38)
        BY(33) = AY(38)

        LineGOB(BX, BY, 26, 33, 10, 0, 10, 0)

        BX(34) = AX(12)
        BY(34) = AY(12)
        BX(35) = AX(26)
        BY(35) = AY(26)
        BX(36) = AX(26) + 0.5
        BY(36) = AY(26) - 0.5
        BX(37) = AX(26) + 0.5
        BY(37) = AY(26) - 0.5
        BX(38) = AX(28) + 0.5
        BY(38) = AY(28) + 0.5
        BX(39) = AX(27)
        BY(39) = AY(27)
        BX(40) = AX(11)
        BY(40) = AY(11)
        BX(41) = AX(11) - 0.5
        BY(41) = AY(11) - 0.5
        BX(42) = AX(12) - 0.5
        BY(42) = AY(12)
        BX(43) = AX(12)
        BY(43) = AY(12)
        LineGOB(BX, BY, 34, 43, 10, 0, 10, 0)

        BX(44) = AX(21)
        BY(44) = AY(21) + 0.5
        BX(45) = AX(22) + 0.5
        BY(45) = AY(22) + 0.5
        BX(46) = AX(25) + 0.5
        BY(46) = AY(25) - 0.5
        BX(47) = AX(26) + 0.5
        BY(47) = AY(26) - 0.5
        BX(48) = AX(26)
        BY(48) = AY(26)
        BX(49) = AX(21)
        BY(49) = AY(21)
        LineGOB(BX, BY, 44, 49, 0, 10, 10, 0)

        ' The closed panel follows the outline curves but spans the jogs 2–5 and 6–9 with a single
        ' curve from 51 to 52 that uses the 5→6 control offsets; setting Closed joins point 55
        ' (point 1) back to point 50, 0.5 to its left.
        BX(50) = AX(1) - 0.5
        BY(50) = AY(1)
        BX(51) = AX(2)
        BY(51) = AY(2) + 0.5
        BX(52) = AX(9) - 0.5
        BY(52) = AY(9)
        BX(53) = AX(10)
        BY(53) = AY(10) + 0.5
        BX(54) = AX(40)
        BY(54) = AY(40)

        BX(55) = AX(1)
        BY(55) = AY(1)

        crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))

        With crv.CreateSubPath(BX(50), BY(50))
            .AppendCurveSegment2(BX(51), BY(51), BX(50), BY(50) + H5, BX(51) - (H5 + 0.5), BY(51))
            .AppendCurveSegment2(BX(52), BY(52), BX(51) + H8, BY(51) + H7, BX(52) - H7, BY(52) - H8)
            .AppendCurveSegment2(BX(53), BY(53), BX(52), BY(52) + H5, BX(53) - (H5 + 0.5), BY(53))

            .AppendLineSegment(BX(54), BY(54))
            .AppendLineSegment(BX(55), BY(55))
            .Closed = True
        End With

        sX.Fill.ApplyNoFill()
        sX.Curve.CopyAssign(crv)

        ' Sets a zero-width black outline; the fill color CMYK 10,10,0,0 is applied afterward.
        sX.Outline.SetProperties(0, DRAW.OutlineStyles(0), DRAW.CreateCMYKColor(0, 0, 0, 100), DRAW.ArrowHeads(0), DRAW.ArrowHeads(0), _
        False, False, 0, 0, 0.0, 100)

        sX.Fill.UniformColor.CMYKAssign(10, 10, 0, 0)

        ' The second panel repeats the first from point 12 and closes at point 26.
        BX(57) = AX(12) - 0.5
        BY(57) = AY(12)
        BX(58) = AX(16) - 0.5
        BY(58) = AY(16)
        BX(59) = AX(17)
        BY(59) = AY(17) + 0.5
        BX(60) = AX(21)
        BY(60) = AY(21) + 0.5
        BX(61) = AX(26)
        BY(61) = AY(26)

        crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))

        With crv.CreateSubPath(BX(57), BY(57))
            .AppendCurveSegment2(BX(58), BY(58), BX(57), BY(57), BX(58) - H7, BY(58) - H8)
            .AppendCurveSegment2(BX(59), BY(59), BX(58), BY(58) + (H5 + 0.5), BX(59) - (H5 + 0.5), BY(59))
            .AppendCurveSegment2(BX(60), BY(60), BX(59) + H8, BY(59) + H7, BX(60), BY(60))

            .AppendLineSegment(BX(61), BY(61))
            .Closed = True
        End With

        sX.Fill.ApplyNoFill()
        sX.Curve.CopyAssign(crv)

        sX.Outline.SetProperties(0, DRAW.OutlineStyles(0), DRAW.CreateCMYKColor(0, 0, 0, 100), DRAW.ArrowHeads(0), DRAW.ArrowHeads(0), _
        False, False, 0, 0, 0.0, 100)

        sX.Fill.UniformColor.CMYKAssign(10, 10, 0, 0) ' 舌扣

    End Sub

    ''' <summary>
    ''' Each KLineX/KLineY pair is drawn as a separate fold line in mode 1, and the finished shape
    ''' is named Dstr_Boxk_Line.
    ''' </summary>
    Public Sub k線()

        crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))

        ' Pair 1–2 runs from point 10 to point 40, the same position as 39.
        KLineX(1) = AX(10)
        KLineY(1) = AY(10)
        KLineX(2) = AX(40)
        KLineY(2) = AY(40)
        LineGO1(KLineX, KLineY, 1, 2, 1)
        KLineX(3) = AX(11)
        KLineY(3) = AY(11)
        KLineX(4) = AX(37)
        KLineY(4) = AY(37)
        LineGO1(KLineX, KLineY, 3, 4, 1)
        KLineX(5) = AX(21)
        KLineY(5) = AY(21)
        KLineX(6) = AX(26)
        KLineY(6) = AY(26)
        LineGO1(KLineX, KLineY, 5, 6, 1)
        KLineX(7) = AX(28)
        KLineY(7) = AY(28)
        KLineX(8) = AX(47)
        KLineY(8) = AY(47)
        LineGO1(KLineX, KLineY, 7, 8, 1)
        KLineX(9) = AX(12)
        KLineY(9) = AY(12)
        KLineX(10) = AX(26)
        KLineY(10) = AY(26)
        LineGO1(KLineX, KLineY, 9, 10, 1)
        KLineX(11) = AX(11)
        KLineY(11) = AY(11)
        KLineX(12) = AX(27)
        KLineY(12) = AY(27)
        LineGO1(KLineX, KLineY, 11, 12, 1)
        KLineX(13) = AX(37)
        KLineY(13) = AY(37)
        KLineX(14) = AX(45)
        KLineY(14) = AY(45)
        LineGO1(KLineX, KLineY, 13, 14, 1)
        KLineX(15) = AX(1)
        KLineY(15) = AY(1)
        KLineX(16) = AX(40)
        KLineY(16) = AY(40)
        LineGO1(KLineX, KLineY, 15, 16, 1)
        KLineX(17) = AX(11)
        KLineY(17) = AY(11)
        KLineX(18) = AX(33)
        KLineY(18) = AY(33)
        LineGO1(KLineX, KLineY, 17, 18, 1)

        KLineX(19) = AX(48)
        KLineY(19) = AY(48)
        KLineX(20) = AX(32)
        KLineY(20) = AY(32)
        LineGO1(KLineX, KLineY, 19, 20, 1)

        KLineX(21) = AX(46)
        KLineY(21) = AY(46)
        KLineX(22) = AX(33)
        KLineY(22) = AY(33)
        LineGO1(KLineX, KLineY, 21, 22, 1)

        ' These pairs were filled by 方形中摺盒 after the tab calls, so they are stale or zero without
        ' that run.
        LineGO1(KLineX, KLineY, 23, 24, 1)
        LineGO1(KLineX, KLineY, 25, 26, 1)

        '---複製曲線
        sX.Curve.CopyAssign(crv)

        sX.Fill.ApplyNoFill()

        sX.Name = "Dstr_Boxk_Line"
        sX.Selected = True

        Call SetOutLineColor(1, sX)

    End Sub

    ''' <summary>
    ''' Mode 1 is used with X positions and mode 0 with Y positions; the ±0.5 lines match the
    ''' offsets used in 製稿圖層.
    ''' </summary>
    Public Sub 導線()

        Call GuideLine(AX(0) - 0.5, 1)
        Call GuideLine(AX(0), 1)
        Call GuideLine(AX(10), 1)
        Call GuideLine(AX(10) + 0.5, 1)
        Call GuideLine(AX(11), 1)
        Call GuideLine(AX(11) - 0.5, 1)
        Call GuideLine(AX(21), 1)
        Call GuideLine(AX(21) + 0.5, 1)
        Call GuideLine(AX(22), 1)
        Call GuideLine(AX(22) + 0.5, 1)
        Call GuideLine(AX(28), 1)
        Call GuideLine(AX(30), 1)

        Call GuideLine(AY(0) - 0.5, 0)
        Call GuideLine(AY(0), 0)
        Call GuideLine(AY(1), 0)
        Call GuideLine(AY(1) + 0.5, 0)
        Call GuideLine(AY(10), 0)
        Call GuideLine(AY(10) + 0.5, 0)
        Call GuideLine(AY(12), 0)
        Call GuideLine(AY(12) - 0.5, 0)
        Call GuideLine(AY(21), 0)
        Call GuideLine(AY(21) + 0.5, 0)

    End Sub

    ''' <summary>
    ''' Crop marks go on the 裁切線 layer through DrawLineArta1 with codes 0 to 3, grouped by code, and
    ''' the layer is locked at the end.
    ''' </summary>
    Public Sub 裁切線()

        DRAW.ActivePage.Layers(My.Resources.裁切線).Activate() '作用圖層

        crv = DRAW.ActiveDocument.CreateCurve
        ' The placeholder position does not matter because CopyAssign later replaces its curve.
        sX = DRAW.ActiveLayer.CreateLineSegment(AX(1), AY(1) + SH, AX(1), AY(1) + SH)

        '裁切線
        '1
        Call DrawLineArta1(AX(1), AY(1) + 0.5, 3)
        ' Marks with code 3 are drawn 0.5 above each point.
        Call DrawLineArta1(AX(10), AY(10) + 0.5, 3)
        Call DrawLineArta1(AX(12), AY(12) + 0.5, 3)
        Call DrawLineArta1(AX(21), AY(21) + 0.5, 3)
        Call DrawLineArta1(AX(22), AY(22) + 0.5, 3)

        '1
        Call DrawLineArta1(AX(22), AY(22), 2)
        Call DrawLineArta1(AX(23) + 0.5, AY(23), 2)
        Call DrawLineArta1(AX(24) + 0.5, AY(24), 2)
        Call DrawLineArta1(AX(25), AY(25), 2)

        Call DrawLineArta1(AX(29), AY(29), 2)
        Call DrawLineArta1(AX(30), AY(30), 2)
        Call DrawLineArta1(AX(31), AY(31), 2)
        Call DrawLineArta1(AX(34), AY(34), 2)

        Call DrawLineArta1(AX(41), AY(41), 2)

        '0
        Call DrawLineArta1(AX(0), AY(0), 0)
        Call DrawLineArta1(AX(43), AY(43) - 0.5, 0)
        Call DrawLineArta1(AX(42), AY(42) - 0.5, 0)
        Call DrawLineArta1(AX(41), AY(41), 0)
        Call DrawLineArta1(AX(36), AY(36), 0)
        Call DrawLineArta1(AX(35), AY(35), 0)
        Call DrawLineArta1(AX(34), AY(34), 0)
        Call DrawLineArta1(AX(31), AY(31), 0)

        '1
        Call DrawLineArta1(AX(0), AY(0), 1)
        Call DrawLineArta1(AX(1), AY(1), 1)
        Call DrawLineArta1(AX(10) - 0.5, AY(10), 1)
        Call DrawLineArta1(AX(12), AY(12), 1)
        Call DrawLineArta1(AX(21), AY(21), 1)

        '----
        '-------------------------
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()

        DRAW.ActivePage.Layers(My.Resources.裁切線).Editable = False

    End Sub

    Private Sub 方形中摺盒frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the preview image shown on the form.
        Me.PictureBox1.Image = My.Resources.方形中摺盒平面圖
    End Sub

    Private Sub BuldChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuldChk.CheckedChanged

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub Label23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label23.Click

    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged

    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged

    End Sub

End Class
