' Draws a flat layout for a box whose size is read from the form, then adds optional layers on
' top. Go開始繪製 calls 畚箕盒繪製, which reads the sizes, sets the page size and the AX(0)/AY(0) origin,
' and builds the outer cut outline as one curve. It then calls K線 and whichever of 製稿圖層, 導線, 裁切線
' and 標示尺寸 are checked. Those later methods read the origin, SD, wid_size and heig_size set in
' 畚箕盒繪製, so they only give correct output after it has run. The shared crv curve is rebuilt in
' each drawing method and copied into SX when that method ends.
Imports System.Runtime.InteropServices.Marshal
Public Class BA028_Frm_本稽盒2
    Inherits frmBase

    ''' <summary>
    ''' Anchor point arrays shared across methods. Only index 0 is read outside 畚箕盒繪製, and that
    ''' method sets only indices 0, 4, 5 and 8 to 11.
    ''' </summary>
    Private AX(50) As Single
    Private AY(50) As Single
    Private Ply As Single       '版厚
    ''' <summary>
    ''' Declared without a type, so it is an Object used late-bound. It holds the shape that
    ''' receives each finished crv.
    ''' </summary>
    Private SX               '指派變數
    Private SD As Single        '插口
    ''' <summary>
    ''' Offset of the origin from the page corner, which leaves a margin of one unit on the left and
    ''' bottom.
    ''' </summary>
    Private MoveX As Single  '移動X軸
    Private MoveY As Single  '移動Y軸
    ''' <summary>
    ''' Page width and height. 標示尺寸 also uses them to place its dimension lines.
    ''' </summary>
    Private wid_size As Single
    Private heig_size As Single
    ''' <summary>
    ''' Reopens BA000_Box before closing this form.
    ''' </summary>
    Public Overrides Sub CloseMe()
        Call BA000_Box.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts cut marks just outside the layout edges: four along the top, three on each side and
    ''' four along the bottom. The marks sit at the panel boundary x values and at the y values
    ''' AY(0)+SH, AY(0) and AY(0)-SD.
    ''' </summary>
    Public Sub 裁切線()
        Dim TopY As Single, BottomY As Single, LeftX As Single, RightX As Single

        DRAW.ActivePage.Layers(My.Resources.裁切線).Activate '作用圖層為裁切線
        crv = DRAW.ActiveDocument.CreateCurve

        ' A zero-length placeholder shape whose curve is replaced by crv at the end of this
        ' method.
        SX = DRAW.ActiveLayer.CreateLineSegment(AX(1), AY(1) + SH, AX(1), AY(1) + SH)
        ' The top marks sit 0.5 above the top edge. The bottom marks sit exactly on the bottom
        ' edge at AY(0)-SD.
        TopY = AY(0) + SH + 0.5
        BottomY = AY(0) - SD
        LeftX = AX(0)
        RightX = AX(0) + SW + SH + SH

        Call DrawLineArta1(AX(0), TopY, 3)
        Call DrawLineArta1((AX(0) + SH), TopY, 3)
        Call DrawLineArta1((AX(0) + SH + SW), TopY, 3)
        Call DrawLineArta1((AX(0) + SH + SW + SH), TopY, 3)

        Call DrawLineArta1(LeftX, AY(0), 1)
        Call DrawLineArta1(LeftX, (AY(0) + SH), 1)
        Call DrawLineArta1(LeftX, ((AY(0)) - SD), 1)

        Call DrawLineArta1(AX(0), BottomY, 0)
        Call DrawLineArta1((AX(0) + SH), BottomY, 0)
        Call DrawLineArta1((AX(0) + SH + SW), BottomY, 0)
        Call DrawLineArta1((AX(0) + SH + SW + SH), BottomY, 0)

        Call DrawLineArta1(RightX, (AY(0) + SH), 2)
        Call DrawLineArta1(RightX, AY(0), 2)
        Call DrawLineArta1(RightX, ((AY(0)) - SD), 2)
        SX.Curve.CopyAssign(crv)
        SX.Fill.ApplyNoFill()
        ' Locks the cut-line layer once the marks are drawn.
        DRAW.ActivePage.Layers(My.Resources.裁切線).Editable = False


    End Sub

    Public Overrides Sub Go開始繪製()
        ' Stops the whole run if OpenDRAW reports failure.
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        畚箕盒繪製()
        Call DrawStar1.全螢幕預覽()
    End Sub

    ''' <summary>
    ''' Text box values are divided by 10. For example, SW "100", SH "50" and SD "30" give 10, 5 and
    ''' 3, so the page becomes 10+5*2+2 = 22 wide and 5+3+2 = 10 high, with AY(0) = 4.
    ''' </summary>
    Public Sub 畚箕盒繪製()
        DrawStar1.SW = Val(txtSW.Text) / 10
        DrawStar1.SH = Val(txtSH.Text) / 10
        SD = Val(TxtSD.Text) / 10
        Ply = 0.1 '版厚

        ' Picks A_Size and B_Size from the radio buttons. If none is checked, both keep whatever
        ' values they already had.
        If RadioButtonA1A.Checked = True Then
            DrawStar1.A_Size = 0
            DrawStar1.B_Size = 0.1
        ElseIf RadioButtonA2A.Checked = True Then
            DrawStar1.A_Size = 0.15
            DrawStar1.B_Size = 0.15
        ElseIf RadioButtonA3A.Checked = True Then
            DrawStar1.A_Size = 0.2
            DrawStar1.B_Size = 0.2
        ElseIf RadioButtonA4A.Checked = True Then

            DrawStar1.A_Size = Val(Tex_PaperDepthA.Text) / 10
            DrawStar1.B_Size = Val(Tex_PaperDepthA.Text) / 10
        End If

        Dim JGW0 As Single '夾位尺寸
        Dim JGH0 As Single
        ' With B_Size 0.2 and SH 5, JGW0 is 0.1 and JGH0 is 4.8.
        JGW0 = DrawStar1.B_Size / 2
        JGH0 = DrawStar1.SH - DrawStar1.B_Size '組合後的高度(內徑)

        wid_size = DrawStar1.SW + DrawStar1.SH * 2 + 2
        heig_size = DrawStar1.SH + SD + 2
        MoveY = SD + 1
        MoveX = 1
        ' The page must exist before its size is set and its layer is activated. All outline parts
        ' that follow are drawn on the 尺寸台紙 layer.
        SetNewPage()
        DrawStar1.doc1.MasterPage.SetSize(wid_size, heig_size)
        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate


        AX(0) = MoveX  'AX(0) = 1
        AY(0) = MoveY
        ' Points 4 and 5 are the top edge between the two ears. Each end is inset by JGW0, so the
        ' span is SW-B_Size long.
        AX(4) = AX(0) + SH + JGW0
        AY(4) = AY(0) + SH
        AX(5) = AX(4) + SW - JGW0 * 2
        AY(5) = AY(4)
        ' Point 8 is the right-hand corner at AX(0)+SW+2*SH. Point 9 copies it, and 左右側邊 uses it
        ' as the origin for the right side.
        AX(8) = AX(0) + SW + SH + SH
        AY(8) = AY(0)
        AX(9) = AX(8)
        AY(9) = AY(8)
        ' Points 10 and 11 form the bottom edge, SW long, at AY(0)-SD.
        AX(10) = AX(0) + SH
        AY(10) = AY(0) - SD
        AX(11) = AX(10) + SW
        AY(11) = AY(10)

        '--------------------------------------
        crv = DRAW.ActiveDocument.CreateCurve
        ' The placeholder receives the assembled outline below. The next steps add, in order, the
        ' left side, the left ear, the top edge, the right ear, the right side and the bottom
        ' edge.
        SX = DRAW.ActiveLayer.CreateLineSegment _
             (AX(0), AY(0), AX(0), AY(0))  '建構四個基準點(繪圖時自由參考)
        左右側邊(AX(0) + SH, AY(0), SW, SD, SH, DrawStar1.B_Size, DsLeft)

        零件.BoxEarNew4(AX(0) + SH, AY(0) + SH, JGH0, SH, DrawStar1.A_Size, DrawStar1.B_Size, 3, 1)

        Call LineGO1(AX, AY, 4, 5, 0)

        零件.BoxEarNew4(AX(8) - SH, AY(8) + SH, JGH0, SH, DrawStar1.A_Size, DrawStar1.B_Size, 1, 1)
        左右側邊((AX(9) - SH), AY(9), SW, SD, SH, DrawStar1.B_Size, dsRight)

        Call LineGO1(AX, AY, 10, 11, 0)


        ' Copies the whole accumulated outline into one shape and gives it outline color 0.
        SX.Curve.CopyAssign(crv)
        SX.Fill.ApplyNoFill()
        SX.Selected = True
        Call SetOutLineColor(0, SX)
        SX.Selected = False

        ' K線 does not switch layers, so its lines land on the 尺寸台紙 layer that is still active
        ' here. For this reason it must run before the optional methods that activate other
        ' layers.
        Call K線()
        If Chk_Buld_A.Checked = True Then
            Call 製稿圖層()
        End If
        If Chk_GuideLine_A.Checked = True Then

            Call 導線()

        End If
        If Chk_CutLine_A.Checked = True Then

            Call 裁切線()

        End If
        If Chk_Dimension_A.Checked = True Then
            Call 標示尺寸()
        End If
    End Sub

    ''' <summary>
    ''' Draws one side panel. It runs up along a vertical edge to the top, down D-H/4, turns through
    ''' a rounded corner of size H/4, and then runs level for H-H/4. RL chooses whether the shape is
    ''' built toward the left or the right.
    ''' </summary>
    Sub 左右側邊(ByVal X As Single, ByVal Y As Single, ByVal W As Single, _
                 ByVal D As Single, ByVal H As Single, ByVal PaperDep As Single, _
                 ByVal RL As Integer)
        ' These local arrays hide the class fields, so the shared anchor points are not changed
        ' here.
        Dim AX(10) As Single
        Dim AY(10) As Single
        Dim Hsize As Single
        ' With H 5 and D 3, Hsize is 1.25 and the corner ends at Y-3. That places it level with
        ' the bottom edge drawn from AY(10).
        Hsize = H / 4
        Select Case RL
            Case DsLeft
                AX(0) = X           'AX(0) = 1
                AY(0) = Y
                AX(1) = AX(0) - SH
                AY(1) = AY(0)
                AX(2) = AX(1)
                AY(2) = AY(1) - (D - Hsize)
                AX(3) = AX(2) + Hsize
                AY(3) = AY(2) - Hsize
                AX(4) = AX(3) + (H - Hsize)
                AY(4) = AY(3)

                Call LineGO1(AX, AY, 0, 2, 0)

                ' The curve goes from point 2 to point 3. Its first control point is directly
                ' below point 2, at the height of point 3, so the corner bulges toward the square
                ' corner.
                crv.CreateSubPath(AX(2), AY(2)).AppendCurveSegment2(AX(3), AY(3), _
                                            AX(2), AY(2) - Hsize, _
                                            AX(3), AY(3))

                Call LineGO1(AX, AY, 3, 4, 0)

            Case dsRight
                AX(0) = X           'AX(0) = 1
                AY(0) = Y
                AX(1) = AX(0) + SH
                AY(1) = AY(0)
                AX(2) = AX(1)
                AY(2) = AY(1) - (D - Hsize)
                AX(3) = AX(2) - Hsize
                AY(3) = AY(2) - Hsize
                AX(4) = AX(3) - (H - Hsize)
                AY(4) = AY(3)

                Call LineGO1(AX, AY, 0, 2, 0)

                crv.CreateSubPath(AX(2), AY(2)).AppendCurveSegment2(AX(3), AY(3), _
                                            AX(2), AY(2) - Hsize, _
                                            AX(3), AY(3))

                Call LineGO1(AX, AY, 3, 4, 0)

        End Select
    End Sub

    ''' <summary>
    ''' Draws five fold lines into a new shape: two verticals inside the ears, the top edge of the
    ''' bottom panel, and its two side edges down to AY(0)-SD.
    ''' </summary>
    Sub K線()

        ' These local arrays hide the fields, so Me.AX and Me.AY are used to read the origin.
        Dim AX(12) As Single
        Dim AY(12) As Single

        crv = DRAW.ActiveDocument.CreateCurve
        SX = DRAW.ActiveLayer.CreateLineSegment _
            (Me.AX(0), Me.AY(0), Me.AX(0), Me.AY(0)) '建構四個基準點(繪圖時自由參考)
        '--------------------------------------

        AX(1) = Me.AX(0) + SH + DrawStar1.B_Size / 2
        ' The vertical runs from AY(0)+1.5*B_Size up to AY(0)+SH-B_Size. With B_Size 0.2 and SH 5,
        ' that is from +0.3 to +4.8.
        AY(1) = Me.AY(0) + DrawStar1.B_Size * 1.5
        AX(2) = AX(1)
        AY(2) = AY(1) + (SH - DrawStar1.B_Size * 1.5 - DrawStar1.B_Size)

        Call LineGO1(AX, AY, 1, 2, 1)

        AX(3) = Me.AX(0) + SH + SW - DrawStar1.B_Size / 2
        AY(3) = AY(1)
        AX(4) = AX(3)
        AY(4) = AY(2)

        Call LineGO1(AX, AY, 3, 4, 1)

        AX(5) = Me.AX(0) + SH
        AY(5) = Me.AY(0)
        AX(6) = AX(5) + SW
        AY(6) = AY(5)

        Call LineGO1(AX, AY, 5, 6, 1)

        AX(7) = Me.AX(0) + SH
        AY(7) = Me.AY(0)
        AX(8) = AX(7)
        AY(8) = AY(7) - SD
        Call LineGO1(AX, AY, 7, 8, 1)

        AX(9) = Me.AX(0) + SH + SW
        AY(9) = Me.AY(0)
        AX(10) = AX(9)
        AY(10) = AY(9) - SD
        Call LineGO1(AX, AY, 9, 10, 1)

        SX.Curve.CopyAssign(crv)
        SX.Fill.ApplyNoFill()
        ' The fixed name lets this fold-line shape be found later by name.
        SX.Name = "Dstr_Boxk_Line"

        SX.Selected = True

        Call SetOutLineColor(1, SX)
    End Sub

    ''' <summary>
    ''' Draws four closed outlines on the 製稿圖層 layer, each enlarged by 0.5 on its outer sides: the
    ''' left panel, the top panel, the right panel and the bottom panel.
    ''' </summary>
    Sub 製稿圖層()
        DRAW.ActivePage.Layers(My.Resources.製稿圖層).Activate
        Dim AX(80) As Single '圖形學點位置變數(X)
        Dim AY(80) As Single '圖形學點位置變數(Y)

        ' The left panel spans from AX(0)-0.5 to AX(0)+SH, and from AY(0)+0.5 down to
        ' AY(0)-SD-0.5.
        AX(1) = Me.AX(0) - 0.5
        AY(1) = Me.AY(0) + 0.5
        AX(2) = AX(1) + SH
        AY(2) = AY(1)
        AX(3) = AX(2) + 0.5
        AY(3) = Me.AY(0)
        AX(4) = AX(3)
        AY(4) = AY(3) - (SD + 0.5)
        AX(5) = AX(1)
        AY(5) = AY(4)
        Call LineGOB(AX, AY, 1, 5, 0, 10, 0, 0) '圓弧連續畫
        ' The top panel spans from AX(0)+SH-0.5 to AX(0)+SH+SW+0.5, and from AY(0)+0.5 to
        ' AY(0)+SH+0.5.
        AX(6) = AX(3)
        AY(6) = AY(3)
        AX(7) = AX(6) - 0.5
        AY(7) = AY(6) + 0.5
        AX(8) = AX(7)
        AY(8) = AY(7) + SH
        AX(9) = AX(8) + SW + 0.5 + 0.5
        AY(9) = AY(8)
        AX(10) = AX(9)
        AY(10) = AY(7)
        AX(11) = AX(10) - 0.5
        AY(11) = AY(6)
        Call LineGOB(AX, AY, 6, 11, 10, 10, 0, 0) '圓弧連續畫
        ' The right panel starts at AX(0)+SH+SW and reaches down to AY(0)-SD-0.5.
        AX(12) = AX(11)
        AY(12) = AY(11)
        AX(13) = AX(12) + 0.5
        AY(13) = AY(12) + 0.5
        AX(14) = AX(13) + SH
        AY(14) = AY(13)
        AX(15) = AX(14)
        AY(15) = AY(14) - (SD + 0.5 + 0.5)
        AX(16) = AX(12)
        AY(16) = AY(15)
        Call LineGOB(AX, AY, 12, 16, 0, 10, 0, 0) '圓弧連續畫
        AX(17) = AX(6)
        AY(17) = AY(6)
        AX(18) = AX(17) + SW
        AY(18) = AY(17)
        AX(19) = AX(18)
        AY(19) = AY(18) - (SD + 0.5)
        AX(20) = AX(17)
        AY(20) = AY(19)
        AX(21) = AX(17)
        AY(21) = AY(17)
        Call LineGOB(AX, AY, 17, 21, 10, 0, 10, 0) '圓弧連續畫
    End Sub

    ''' <summary>
    ''' Places guides on every panel edge and on the 0.5 offsets used by 製稿圖層. The second argument
    ''' is 1 for the x positions and 0 for the y positions.
    ''' </summary>
    Public Sub 導線()


        Call GuideLine(AX(0) - 0.5, 1)
        Call GuideLine(AX(0), 1)
        Call GuideLine(AX(0) + SH - 0.5, 1)
        Call GuideLine(AX(0) + SH, 1)
        Call GuideLine(AX(0) + SH + SW, 1)
        Call GuideLine(AX(0) + SH + SW + 0.5, 1)
        Call GuideLine(AX(0) + SH + SW + SH, 1)
        Call GuideLine(AX(0) + SH + SW + SH + 0.5, 1)

        '====================垂直線
        Call GuideLine(AY(0), 0)
        Call GuideLine(AY(0) + 0.5, 0)
        Call GuideLine(AY(0) + SH, 0)
        Call GuideLine(AY(0) + SH + 0.5, 0)

        Call GuideLine(AY(0) - SD, 0)
        Call GuideLine(AY(0) - SD - 0.5, 0)
    End Sub

    Private Sub 本稽盒2frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.畚箕盒II
        PictureBox1.Image = My.Resources.PIC_畚箕盒平面圖型2
    End Sub

    Private Sub Label23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label23.Click

    End Sub

    ''' <summary>
    ''' Draws three width dimensions and two height dimensions. The width dimensions are offset by
    ''' half the page height plus 1, and the height dimensions by half the page width plus 2.
    ''' </summary>
    Public Sub 標示尺寸()
        Dim heig_size_Half As Single
        Dim wid_size_Half As Single
        heig_size_Half = heig_size / 2
        wid_size_Half = wid_size / 2
        Dim tmp_obj As Object
        If Chk_Dimension_A.Checked = True Then
            DRAW.ActivePage.Layers(My.Resources.尺寸標示).Activate
            SizelineW1((AX(0)), (AY(0)), AX(0) + SH, heig_size_Half + 1, 0)
            SizelineW1(AX(0) + SH, AY(0) + SH, AX(0) + SH + SW, heig_size_Half + 1, 0)
            SizelineW1(AX(0) + SH + SW, AY(0) + SH, AX(0) + SH + SW + SH, heig_size_Half + 1, 0)

            SizelineH1((AY(0)), AX(0) + SW + SH, AY(0) + SH, wid_size_Half + 2, 0, 0)
            SizelineH1((AY(0)), AX(0) + SW + SH + SH, ((AY(0))) - SD, wid_size_Half + 2, 0, 0)

            ' Once the dimensions are drawn, the dimension layer is made locked, unprintable and
            ' hidden, through a late-bound Object.
            tmp_obj = DRAW.ActivePage.Layers(My.Resources.尺寸標示)
            tmp_obj.Editable = False
            tmp_obj.Printable = False
            tmp_obj.Visible = False
            tmp_obj = Nothing
        End If
    End Sub


End Class
