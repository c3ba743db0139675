#Region "使用注意事項"
'CorelDRAW 9 API, VBA 使用手冊
'CorelDRAW 9 物件的屬性與方法
''' <summary>
'''  外箱 A1,A5 A1A5
''' </summary>
''' <remarks></remarks>
#End Region

Imports DrawStar.Module1
Imports DrawStar.ColorChangeClass
Imports DrawStar.DrawStar1
Imports DrawStar.mainModule 
Imports DrawStar.Module2

''' <summary>
''' Draws the flat layout of a corrugated outer box in the open CorelDRAW document, in one of three
''' flap styles picked by the A1, A5 or A1A5 radio buttons. Go開始繪製 runs A1外箱繪製, which reads length,
''' width and height, sets the board allowance PaperDep and flap heights H1 to H8, fills the shared
''' corner arrays AX/AY, and draws the outline from 外箱耳朵 flaps plus the glue tab. It then calls K線
''' for creases and, per check box, 導線, 裁切線 and 標示尺寸. All of these read AX/AY, H1 to H8 and
''' InsertSize, so they must run after A1外箱繪製 sets them. Each drawing routine creates an empty curve
''' crv and a shape SX, adds segments through helper calls, then copies crv into SX.
''' </summary>
Public Class BA023_Frm_外箱
    ''' <summary>
    ''' Corner points of the layout: indices 0 to 4 run left to right along the top fold, and 5 to 9
    ''' run right to left along the bottom fold, each step being a length or width panel.
    ''' </summary>
    Private AX(50) As Single
    Private AY(50) As Single
    Private Ply As Single 'A1外箱板厚
    ''' <summary>
    ''' Shape being built; each drawing routine reassigns it and copies the shared curve crv into it
    ''' once all segments are added.
    ''' </summary>
    Private SX 'A1外箱鈑
    ''' <summary>
    ''' Crease endpoints from K線, stored in pairs (1,2), (3,4) up to (23,24); index 0 is unused.
    ''' </summary>
    Private KLineX(40) As Single
    Private kLineY(40) As Single
    
    Private D7 As Single
    Private D13 As Single
    Private TunkoW As Single
    Private TunkoH As Single
    ''' <summary>
    ''' Board allowance: 0.3, 0.2 or 0.35 from the flute choice, or the custom depth divided by 10;
    ''' it insets flap and crease ends at each panel edge.
    ''' </summary>
    Private PaperDep As Single
    ''' <summary>
    ''' Glue tab width from 零件.取得糊邊尺寸 for the box height; it shifts the layout right and widens the
    ''' page.
    ''' </summary>
    Private InsertSize As Single
    ''' <summary>
    ''' Origin of AX(0)/AY(0), the upper left corner of the first panel, set 1 unit in from the page
    ''' edge past the glue tab and the flaps.
    ''' </summary>
    Private MoveX, MoveY As Single
    Private SideSize As Single = 1.5
    ''' <summary>
    ''' Page size from A1外箱繪製, reused by 標示尺寸 to place dimension lines.
    ''' </summary>
    Private wid_size, heig_size As Single
    ''' <summary>
    ''' H1 to H4 are the top flap heights for the panels at AX(0) to AX(3); H5 to H8 are the bottom
    ''' flap heights for the panels at AX(6) to AX(9).
    ''' </summary>
    Private H1 As Single
    Private H2 As Single
    Private H3 As Single
    Private H4 As Single
    Private H5 As Single
    Private H6 As Single
    Private H7 As Single
    Private H8 As Single

#Region "三裁切線"
    ''' <summary>
    ''' Puts cut marks around the outline on the cut-line layer, then locks that layer.
    ''' </summary>
    Sub 裁切線() '裁切線  
        ' The glue tab width pushes the left-edge marks out past the tab.
        Dim CutInset As Single = InsertSize '底裁作為內墊片 
        DRAW.ActivePage.Layers(My.Resources.裁切線).Activate()
        '**********建立曲線物件
        crv = DRAW.ActiveDocument.CreateCurve
        '**********建立圖素物件
        SX = DRAW.ActiveLayer.CreateLineSegment(AX(1), AY(1) + DrawStar1.sh, AX(1), AY(1) + DrawStar1.sh)
        'A1背面與右側A5面之裁切線******************************************************
        Call DrawLineArta1(AX(0), AY(0) + H2 + 0.5, 3) '本身上缺角抺平於切線上(A)
        ' Flag 3 marks sit at each top fold x, 0.5 above the top flap height H2.
        Call DrawLineArta1(AX(1), AY(0) + H2 + 0.5, 3) '本身上缺角抺平於切線上(B)
        Call DrawLineArta1(AX(2), AY(0) + H2 + 0.5, 3) '本身上缺角抺平於切線上(C)
        Call DrawLineArta1(AX(3), AY(0) + H2 + 0.5, 3) '本身上缺角抺平於切線上(D)
        Call DrawLineArta1(AX(4), AY(0) + H2 + 0.5, 3) '本身上缺角抺平於切線上(E)底線
        ' Only A5 needs the extra top mark at H2, because its length and width flaps differ; A1A5
        ' adds only the bottom H5 level.
        Select Case True
            Case RadioA1.Checked
            Case RadioA5.Checked
                Call DrawLineArta1(AX(4), AY(4) + H2, 2)
                Call DrawLineArta1(AX(4), AY(5) - H5, 2) '修整左側上加一斷
            Case Else
                Call DrawLineArta1(AX(4), AY(5) - H5, 2)
        End Select
        ' Flag 2 marks run down the right edge at AX(4): flap height, top fold, bottom fold and
        ' bottom flap.
        Call DrawLineArta1(AX(4), AY(4) + H1, 2)
        Call DrawLineArta1(AX(4), AY(4), 2)
        Call DrawLineArta1(AX(5), AY(5), 2) '本身上缺角抺平於切線上(F)
        Call DrawLineArta1(AX(5), AY(5) - H1, 2) '本身上缺角抺平於切線上(F)
        ' Flag 0 marks sit under each bottom fold, 0.5 below the bottom flap H5.
        Call DrawLineArta1(AX(5), AY(5) - (H5 + 0.5), 0) '本身上缺角抺平於切線上(G)底缺口
        Call DrawLineArta1(AX(6), AY(5) - (H5 + 0.5), 0) '本身上缺角抺平於切線上(H)底紙耳A1對左側
        Call DrawLineArta1(AX(7), AY(5) - (H5 + 0.5), 0) '本身上缺角抺平於切線上(I)底缺角
        Call DrawLineArta1(AX(8), AY(5) - (H5 + 0.5), 0) '本身上缺角抺平於切線上(J)底紙耳A1對右側
        Call DrawLineArta1(AX(9), AY(5) - (H5 + 0.5), 0) '本身上缺角抺平於切線上(K)
        Select Case True
            Case RadioA1.Checked
            Case RadioA5.Checked
                Call DrawLineArta1(AX(0) - CutInset, AY(0) + H2, 1)
                Call DrawLineArta1(AX(9) - CutInset, AY(9) - H5, 1) '修整左側上加一斷
            Case Else
                Call DrawLineArta1(AX(9) - CutInset, AY(9) - H5, 1)
        End Select
        ' Flag 1 marks mirror the right-edge ones on the left, offset by CutInset.
        Call DrawLineArta1(AX(0) - CutInset, AY(0) + H1, 1)
        Call DrawLineArta1(AX(0) - CutInset, AY(0), 1)
        Call DrawLineArta1(AX(9) - CutInset, AY(9), 1)
        Call DrawLineArta1(AX(9) - CutInset, AY(9) - H1, 1)
        '<Plane /> 定義向量一物件平面
        SX.Curve.CopyAssign(crv)
        '**********將曲線與圖素結合成組
        SX.Fill.ApplyNoFill() '不填滿顏色
        DRAW.ActivePage.Layers(My.Resources.裁切線).Editable = False '管控圖層鎖定，無可編輯
    End Sub
#End Region

    '關閉視窗重新設定
    Public Overrides Sub CloseMe()
        BA001_外箱.Show()
        Me.Close()
    End Sub
             
    Public Overrides Sub Go開始繪製()
        Try
            '檢查是否有圖檔
            If OpenDRAW() = False Then Exit Sub
            ' The form is minimized before drawing starts and the cursor is reset once it is done.
            Me.WindowState = FormWindowState.Minimized
            A1外箱繪製()
            Me.Cursor = Cursors.Default
            DrawStar1.全螢幕預覽()
        Catch ex As Exception
            ' Any exception from the drawing steps is shown in a message box and ends the run.
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Computes all geometry from the form inputs, then draws the outline and creases, plus guides,
    ''' cut marks and dimensions when their boxes are checked.
    ''' </summary>
    Sub A1外箱繪製()
        '儲存開始設定參數
        DrawStar1.sl = Val(txtSL.Text) / 10
        ' Inputs are divided by 10, so an entry of 300 becomes 30; Val gives 0 for non-numeric
        ' text.
        DrawStar1.Sw = Val(TxtSW.Text) / 10
        DrawStar1.sh = Val(txtSH.Text) / 10
        Ply = 0.1
        '對應選擇
        If RadioButtonA1A.Checked Then
            PaperDep = 0.3
        ElseIf RadioButtonA2A.Checked Then
            PaperDep = 0.2
        ElseIf RadioButtonA3A.Checked Then
            PaperDep = 0.35
        Else
            PaperDep = Val(Tex_PaperDepthA.Text) / 10
        End If
        InsertSize = 零件.取得糊邊尺寸(DrawStar1.sh)
        '匡列面向****************************************************
        If RadioA1.Checked Then
            ' A1: every flap is half the width, so opposite flaps meet in the middle; Sw 20 gives
            ' H1 to H8 of 10.
            H1 = DrawStar1.Sw / 2
            H2 = DrawStar1.Sw / 2
            H3 = DrawStar1.Sw / 2
            H4 = DrawStar1.Sw / 2
            H5 = DrawStar1.Sw / 2
            H6 = DrawStar1.Sw / 2
            H7 = DrawStar1.Sw / 2
            H8 = DrawStar1.Sw / 2
        ElseIf RadioA5.Checked Then
            ' A5: length panels get flaps from the width and width panels from the length, both
            ' less one board depth; Sw 20, sl 30 and PaperDep 0.3 give H1 9.85 and H2 14.85.
            H1 = (DrawStar1.Sw - PaperDep) / 2
            H2 = (DrawStar1.sl - PaperDep) / 2
            H3 = H1
            H4 = H2
            H5 = H2
            H6 = H1
            H7 = H2
            H8 = H1
        Else
            ' A1A5: all top flaps are Sw/2, while the bottom flaps on the width panels, H5 and H7,
            ' are sl/2.
            H1 = DrawStar1.Sw / 2
            H2 = DrawStar1.Sw / 2
            H3 = DrawStar1.Sw / 2
            H4 = DrawStar1.Sw / 2
            H5 = DrawStar1.sl / 2
            H6 = DrawStar1.Sw / 2
            H7 = DrawStar1.sl / 2
            H8 = DrawStar1.Sw / 2
        End If
        ' Width is two lengths, two widths, the glue tab and a 1-unit margin each side; height is
        ' the body plus the top flap H2, the bottom flap H5 and margins, so sl 30, Sw 20, sh 25 in
        ' A1 give 25+10+10+2 = 47.
        wid_size = (DrawStar1.sl * 2) + (DrawStar1.Sw * 2) + InsertSize + 2
        heig_size = DrawStar1.sh + (H2 + H5) + 2
        ' The top fold is placed 1 unit above the bottom flap tip: 1+25+10 = 36 in the example,
        ' putting the bottom fold at 11 and the flap tip at 1. In A1 and A5 H2 equals H5, so all
        ' three branches give the same result.
        If RadioA1.Checked Then
            MoveY = 1 + DrawStar1.sh + H2
        ElseIf RadioA5.Checked Then
            MoveY = 1 + DrawStar1.sh + H2
        Else
            MoveY = 1 + DrawStar1.sh + H5
        End If
        MoveX = 1 + InsertSize
        Call SetNewPage()
        doc1.MasterPage.SetSize(wid_size, heig_size)  '將工作頁面設定與工作區大小一樣，
        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()  '模板圖層
        AX(0) = MoveX
        AY(0) = MoveY
        'A1色箱面
        AX(1) = AX(0) + DrawStar1.sl
        ' Top corners step right by length, width, length, width, so AX(4) is the right edge.
        AY(1) = AY(0)
        'A5側邊
        AX(2) = AX(1) + DrawStar1.Sw
        AY(2) = AY(0)
        '向右為正
        AX(3) = AX(2) + DrawStar1.sl
        AY(3) = AY(0)
        AX(4) = AX(3) + DrawStar1.Sw
        AY(4) = AY(0)
        '小短邊
        AX(5) = AX(4)
        ' Bottom corners step back left from the right edge, so AX(6) to AX(9) share x with AX(3)
        ' down to AX(0), one body height lower.
        AY(5) = AY(4) - DrawStar1.sh
        AX(6) = AX(5) - DrawStar1.Sw  'B側邊，小短邊
        AY(6) = AY(5)
        'c後短邊A1
        AX(7) = AX(6) - DrawStar1.sl
        AY(7) = AY(6)
        'D外箱側邊A5與A右面
        AX(8) = AX(7) - DrawStar1.Sw
        AY(8) = AY(7)
        AX(9) = AX(8) - DrawStar1.sl  'D外箱側邊A5與A右面
        AY(9) = AY(8)

        '**********建立曲線物件
        crv = DRAW.ActiveDocument.CreateCurve
        '**********建立圖素物件
        SX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        外箱耳朵(AX(0), AY(0), DrawStar1.sl, H1, PaperDep, 0) 'A1耳朵
        外箱耳朵(AX(1), AY(1), DrawStar1.Sw, H2, PaperDep, 0) 'A5耳朵
        外箱耳朵(AX(2), AY(2), DrawStar1.sl, H3, PaperDep, 0) 'A1耳朵
        外箱耳朵(AX(3), AY(3), DrawStar1.Sw, H4, PaperDep, 0) 'A5耳朵
        ' The right edge joins corner 4 to corner 5; the flaps after it use flag 1 so they open
        ' downward.
        LineGO1(AX, AY, 4, 5, 0)
        外箱耳朵(AX(6), AY(6), DrawStar1.Sw, H5, PaperDep, 1) 'A5耳朵
        外箱耳朵(AX(7), AY(7), DrawStar1.sl, H6, PaperDep, 1) 'A1耳朵
        外箱耳朵(AX(8), AY(8), DrawStar1.Sw, H7, PaperDep, 1) 'A5耳朵
        外箱耳朵(AX(9), AY(9), DrawStar1.sl, H8, PaperDep, 1) 'A1耳朵
        '********側邊紙厚屬性**********(右面)-----------
        PastSide(AX(0), AY(0), DrawStar1.sh, InsertSize, "L")
        '<Plane /> 定義向量一物件平面
        SX.Curve.CopyAssign(crv) '將來源物件之幾何參數複寫至本物件
        '**********將曲線與圖素結合成組
        SX.Fill.ApplyNoFill() '不填滿顏色
        SX.Selected = True
        ' Outline color index 0; K線 uses 1 for the creases.
        SetOutLineColor(0, SX)
        '畫K.Line
        '**********建立曲線物件
        crv = DRAW.ActiveDocument.CreateCurve
        '**********建立圖素物件「插入面K.Line-1」
        SX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        'A1色箱面
        K線()
        '出血紳彩######################################################################
        If Chk_GuideLine_A.Checked = True Then
            導線()
        End If

        '裁切線################################出血線##################################
        If Chk_CutLine_A.Checked = True Then
            裁切線()  ' 裁切線，  A3壓線
        End If

        If Chk_Dimension_A.Checked Then
            標示尺寸()  '顯示尺寸
        End If

    End Sub
    ''' <summary>
    ''' Draws all creases as one separate shape named Dstr_Boxk_Line, built through crv like the
    ''' outline.
    ''' </summary>
    Sub K線()
        '**********建立曲線物件
        crv = DRAW.ActiveDocument.CreateCurve
        '**********建立圖素物件「插入面K.Line-1」
        SX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        'A1色箱面
        KLineX(1) = AX(0) + PaperDep : kLineY(1) = AY(0)
        ' Each horizontal crease starts PaperDep past the panel fold and stops PaperDep short of
        ' the next, matching the flap base; sl 30 and PaperDep 0.3 span fold+0.3 to fold+29.7.
        KLineX(2) = KLineX(1) + (DrawStar1.sl - (PaperDep * 2)) : kLineY(2) = kLineY(1)
        LineGO1(KLineX, kLineY, 1, 2, 1)
        KLineX(3) = AX(1) + PaperDep : kLineY(3) = AY(1)
        KLineX(4) = KLineX(3) + (DrawStar1.Sw - (PaperDep * 2)) : kLineY(4) = kLineY(3)
        LineGO1(KLineX, kLineY, 3, 4, 1)
        'A1色箱面
        KLineX(5) = AX(2) + PaperDep : kLineY(5) = AY(2)
        KLineX(6) = KLineX(5) + (DrawStar1.sl - (PaperDep * 2)) : kLineY(6) = kLineY(5)
        LineGO1(KLineX, kLineY, 5, 6, 1)
        'A5側邊
        KLineX(7) = AX(3) + PaperDep : kLineY(7) = AY(3)
        KLineX(8) = KLineX(7) + (DrawStar1.Sw - (PaperDep * 2)) : kLineY(8) = kLineY(7)
        LineGO1(KLineX, kLineY, 7, 8, 1)
        '底A5側邊
        KLineX(9) = AX(6) + PaperDep : kLineY(9) = AY(6)
        ' Bottom creases start from AX(6) to AX(9), which share x with the top folds.
        KLineX(10) = KLineX(9) + (DrawStar1.Sw - (PaperDep * 2)) : kLineY(10) = kLineY(9)
        LineGO1(KLineX, kLineY, 9, 10, 1)
        '底K.LINE 4條
        '底A1色箱面
        KLineX(11) = AX(7) + PaperDep : kLineY(11) = AY(7)
        KLineX(12) = KLineX(11) + (DrawStar1.sl - (PaperDep * 2)) : kLineY(12) = kLineY(11)
        LineGO1(KLineX, kLineY, 11, 12, 1)
        '底A5側邊
        KLineX(13) = AX(8) + PaperDep : kLineY(13) = AY(8)
        KLineX(14) = KLineX(13) + (DrawStar1.Sw - (PaperDep * 2)) : kLineY(14) = kLineY(13)
        LineGO1(KLineX, kLineY, 13, 14, 1)
        '底大紙邊
        '底A1色箱面
        KLineX(15) = AX(9) + PaperDep : kLineY(15) = AY(9)
        KLineX(16) = KLineX(15) + (DrawStar1.sl - (PaperDep * 2)) : kLineY(16) = kLineY(15)
        LineGO1(KLineX, kLineY, 15, 16, 1)
        '直向K.Line
        KLineX(17) = AX(0) : kLineY(17) = AY(0)
        ' Vertical creases at AX(0) to AX(3) run down one body height; the right edge belongs to
        ' the outline instead.
        KLineX(18) = KLineX(17) : kLineY(18) = kLineY(17) - DrawStar1.sh
        LineGO1(KLineX, kLineY, 17, 18, 1)
        KLineX(19) = AX(1) : kLineY(19) = AY(1)
        KLineX(20) = KLineX(19) : kLineY(20) = kLineY(19) - DrawStar1.sh
        LineGO1(KLineX, kLineY, 19, 20, 1)
        KLineX(21) = AX(2) : kLineY(21) = AY(2)
        KLineX(22) = KLineX(21) : kLineY(22) = kLineY(21) - DrawStar1.sh
        LineGO1(KLineX, kLineY, 21, 22, 1)
        KLineX(23) = AX(3) : kLineY(23) = AY(3)
        KLineX(24) = KLineX(23) : kLineY(24) = kLineY(23) - DrawStar1.sh
        LineGO1(KLineX, kLineY, 23, 24, 1)
        '<Plane /> 定義向量一物件平面
        SX.Curve.CopyAssign(crv) '將來源物件之幾何參數複寫至本物件
        '**********將曲線與圖素結合成組
        SX.Fill.ApplyNoFill() '不填滿顏色
        SX.Name = "Dstr_Boxk_Line"
        SX.Selected = True
        SetOutLineColor(1, SX)

    End Sub
    ''' <summary>
    ''' Draws four outlines on the draft layer from AX/AY points offset by 0.5; each is a
    ''' consecutive RX/RY index range passed to LineGOB with its own flag set.
    ''' </summary>
    Public Sub 製稿圖層()
        DRAW.ActivePage.Layers(My.Resources.製稿圖層).Activate()
        Dim RX(80) As Single
        Dim RY(80) As Single
        '- Fire Lid蓋面
        RX(1) = AX(37) - 0.5 : RY(1) = AY(37) + 0.5
        RX(2) = AX(42) : RY(2) = AY(42) + 0.5
        RX(3) = AX(27) : RY(3) = AY(27) - 0.5
        RX(4) = AX(32) - 0.5 : RY(4) = AY(32) - 0.5
        RX(5) = AX(37) - 0.5 : RY(5) = AY(37) '多一個線點，把最後起點與最後終點合併
        LineGOB(RX, RY, 1, 5, 0, 10, 0, 0)
        '-
        RX(6) = AX(0) : RY(6) = AY(0)
        RX(7) = AX(6) : RY(7) = AY(6)
        RX(8) = AX(20) : RY(8) = AY(20)
        RX(9) = AX(26) : RY(9) = AY(26)
        LineGOB(RX, RY, 6, 9, 10, 10, 0, 0)
        '- 前面板
        RX(10) = AX(7) : RY(10) = AY(7) + 0.5 '箱面左上開始角
        RX(11) = AX(12) + 0.5 : RY(11) = AY(12) + 0.5
        RX(12) = AX(13) + 0.5 : RY(12) = AY(13) - 0.5
        RX(13) = AX(19) : RY(13) = AY(19) - 0.5 '箱面左上開始角
        LineGOB(RX, RY, 10, 13, 0, 10, 0, 0)
        '- 出窗A1正面蓋面
        RX(14) = AX(0) : RY(14) = AY(0) '出窗左上開始角
        RX(15) = AX(0) : RY(15) = AY(0) + 0.5 '出窗左上開始角
        RX(16) = AX(3) : RY(16) = AY(3) + 0.5
        RX(17) = AX(6) : RY(17) = AY(6) + 0.5
        RX(18) = AX(6) : RY(18) = AY(6) '出窗左上開始角
        LineGOB(RX, RY, 14, 18, 10, 0, 10, 0)
        '- 出窗A1背面蓋面
        RX(19) = AX(26) : RY(19) = AY(26) '出窗左上開始角
        RX(20) = AX(20) : RY(20) = AY(20)
        RX(21) = AX(20) : RY(21) = AY(20) - 0.5
        RX(22) = AX(23) : RY(22) = AY(23) - 0.5
        RX(23) = AX(26) : RY(23) = AY(26) - 0.5 '出窗左上開始角
        LineGOB(RX, RY, 19, 23, 10, 0, 10, 0)

    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
   
    ''' <summary>
    ''' Adds guides at the glue tab edge, each top fold, and the fold and flap levels; x values use
    ''' flag 1 and y values use flag 0.
    ''' </summary>
    Public Sub 導線()
        ''''出血紳彩畫K.Line
        GuideLine((AX(0) - InsertSize), 1)
        GuideLine(AX(0), 1)
        GuideLine(AX(1), 1)
        GuideLine(AX(2), 1)
        GuideLine(AX(3), 1)
        GuideLine(AX(4), 1)
        ' As in 裁切線, only A5 and A1A5 need the extra flap levels, since in A1 every flap equals
        ' H1.
        Select Case True
            Case RadioA1.Checked
            Case RadioA5.Checked
                GuideLine((AY(0) + H2), 0)
                GuideLine((AY(9) - H5), 0) '修整左側上加一斷
            Case Else
                GuideLine((AY(9) - H5), 0)
        End Select
        GuideLine((AY(0) + H1), 0)
        GuideLine(AY(0), 0)
        GuideLine(AY(9), 0)
        GuideLine((AY(9) - H8), 0)

    End Sub
       
    ''' <summary>
    ''' Matches SoftTitle against the three style names to pick the preview image and preselect the
    ''' style; an unmatched title changes neither.
    ''' </summary>
    Private Sub 外箱frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = SoftTitle
        Chk_Buld_A.Visible = False '隱藏裁切導線讓做為糊邊上血勾選時才出現
        Select Case SoftTitle
            Case My.Resources.外箱A1型
                PictureBox1.Image = My.Resources.PIC_外箱A1平面圖
                RadioA1.Checked = True
            Case My.Resources.外箱A5型
                PictureBox1.Image = My.Resources.PIC_外箱A5平面圖
                RadioA5.Checked = True
            Case My.Resources.外箱上A1下A5型
                PictureBox1.Image = My.Resources.PIC_外箱A1A5平面圖
                RadioA1A5.Checked = True
        End Select
        ' Relabels the three flute radios; A1外箱繪製 gives them PaperDep 0.3, 0.2 and 0.35 in that
        ' order.
        RadioButtonA1A.Text = "A楞"
        RadioButtonA2A.Text = "B楞"
        RadioButtonA3A.Text = "AB楞"
    End Sub

    Private Sub Label23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label23.Click

    End Sub
   
    ''' <summary>
    ''' Draws one flap as an open five-segment path spanning W: PaperDep right, up or down daH,
    ''' across W less two PaperDep, back, then PaperDep right; UpDn 0 draws upward and any other
    ''' value downward.
    ''' </summary>
    Sub 外箱耳朵(ByVal X As Single, ByVal Y As Single, _
                  ByVal W As Single, ByVal H As Single, ByVal PaperDep As Single, ByVal UpDn As Integer)
        Dim EarX(5) As Single
        Dim EarY(5) As Single
        Dim daw As Double
        ' Example: W 30 with PaperDep 0.3 gives a flap top of 29.4.
        daw = W - (PaperDep * 2)

        Dim daH As Single
        daH = H
        ' Flap height grows with the flute: H plus half PaperDep for the first choice, H alone for
        ' the second, H plus PaperDep otherwise; H 10 with PaperDep 0.3 gives 10.15 for the first.
        If RadioButtonA1A.Checked Then
            daH = H + PaperDep / 2
        ElseIf RadioButtonA2A.Checked Then
            daH = H
        ElseIf RadioButtonA3A.Checked Then
            daH = H + PaperDep
        Else
            daH = H + PaperDep
        End If

        EarX(0) = X
        EarY(0) = Y
        '<Region > === 左上斜邊 ===
        Select Case UpDn
            Case 0 ''畫上緣面
                EarX(1) = EarX(0) + PaperDep
                EarY(1) = EarY(0)
                EarX(2) = EarX(1)
                EarY(2) = EarY(1) + daH
                EarX(3) = EarX(2) + daw
                EarY(3) = EarY(2)
                EarX(4) = EarX(3)
                EarY(4) = EarY(3) - daH
                EarX(5) = EarX(4) + PaperDep
                EarY(5) = EarY(4)
            Case Else '畫下緣面
                EarX(1) = EarX(0) + PaperDep
                EarY(1) = EarY(0)
                EarX(2) = EarX(1)
                EarY(2) = EarY(1) - daH
                EarX(3) = EarX(2) + daw
                EarY(3) = EarY(2)
                EarX(4) = EarX(3)
                EarY(4) = EarY(3) + daH
                EarX(5) = EarX(4) + PaperDep
                EarY(5) = EarY(4)
        End Select
        LineGO1(EarX, EarY, 0, 5, 0)
    End Sub

    ''' <summary>
    ''' Adds dimension lines for the four panel widths above the layout and for the flap heights at
    ''' the sides, then locks, hides and disables printing of the dimension layer.
    ''' </summary>
    Sub 標示尺寸()
        'A1箱外尺寸長寬高   '需考慮糊邊的尺寸
        Dim HX As Single
        Dim HY As Single
        ' Half the page size sets how far out the dimension lines sit; the left ones also add
        ' InsertSize to clear the glue tab.
        HY = (heig_size / 2)
        HX = (wid_size / 2)
        If Chk_Dimension_A.Checked Then
            DRAW.ActivePage.Layers(My.Resources.尺寸標示).Activate()  '標註尺寸圖層
            Call SizelineW1(AX(0), AY(0), AX(1), (HY + 1), 0)
            Call SizelineW1(AX(1), AY(1), AX(2), (HY + 1), 0)
            Call SizelineW1(AX(2), AY(2), AX(3), (HY + 1), 0)
            Call SizelineW1(AX(3), AY(3), AX(4), (HY + 1), 0)
            '**********************************長**************
            Call SizelineH1(AY(0), AX(0), AY(9), -(HX + InsertSize + 2), 0, 0)
            ' Left-side flap dimensions measure a fixed Sw/2 from the folds; only A5 adds
            ' right-side dimensions for H2 and H5.
            Call SizelineH1(AY(0) + DrawStar1.Sw / 2, AX(0), AY(0), -(HX + InsertSize + 2), 0, 0)
            Call SizelineH1(AY(9) - DrawStar1.Sw / 2, AX(9), AY(9), -(HX + InsertSize + 2), 0, 0)
            Select Case True
                Case RadioA1.Checked
                Case RadioA5.Checked
                    Call SizelineH1(AY(4), AX(4), AY(4) + H2, (HX + 2), 0, 0)
                    Call SizelineH1(AY(5), AX(5), AY(5) - H5, (HX + 2), 0, 0)
                Case Else
            End Select

            With DRAW.ActivePage.Layers(My.Resources.尺寸標示)
                .Editable = False  '管控圖層鎖定，無可編輯
                .Printable = False
                .Visible = False
            End With

        End If

    End Sub

End Class
