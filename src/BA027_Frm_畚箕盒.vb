''' <summary>
''' Draws a flat box layout from the width, height and depth typed into the form: a row of SH, SW
''' and SH panels above an SD-deep strip, with ears on the two outer panels and rounded lower outer
''' corners. Go開始繪製 runs 畚箕盒繪製, which sizes the page and fills the shared AX/AY point arrays. K線,
''' 製稿圖層, 導線, 裁切線 and 標示尺寸 then read those same points, so they only give correct output after it.
''' Each outline is built by collecting segments into the shared crv curve and then copying that
''' curve onto a placeholder segment held in SX.
''' </summary>
Public Class BA027_Frm_畚箕盒
    Inherits frmBase


    ''' <summary>
    ''' Outline points shared across methods; 畚箕盒繪製 sets indices 0 and 4 to 11, and the later
    ''' drawing methods read them back.
    ''' </summary>
    Private AX(50) As Single
    Private AY(50) As Single
    Dim Ply As Single
    ''' <summary>
    ''' Untyped, so every shape call on it is late bound; it holds whichever shape the current
    ''' method is building.
    ''' </summary>
    Dim SX
    Dim SD As Single
    Dim MoveX As Single
    Dim MoveY As Single

    ''' <summary>
    ''' Page size including a 1-unit margin on every side; 標示尺寸 places its dimension lines at half
    ''' of these values.
    ''' </summary>
    Dim wid_size As Single
    Dim heig_size As Single

    Public Overrides Sub CloseMe()
        BA000_Box.Show()
        Me.Close()
    End Sub
    Public Sub 裁切線()
        DRAW.ActivePage.Layers(My.Resources.裁切線).Activate()

        crv = DRAW.ActiveDocument.CreateCurve
        SX = DRAW.ActiveLayer.CreateLineSegment(AX(1), AY(1) + SH, AX(1), AY(1) + SH)

        '拉出線
        DrawLineArta1(AX(0), AY(0) + SH + 0.5, 3)
        ' Top marks sit 0.5 above the top edge, one at each of the four vertical panel edges; the
        ' last argument is 3 for top, 1 for left, 0 for bottom and 2 for right.
        DrawLineArta1(AX(0) + SH, AY(0) + SH + 0.5, 3)
        DrawLineArta1(AX(0) + SH + SW, AY(0) + SH + 0.5, 3)
        DrawLineArta1(AX(0) + SH + SW + SH, AY(0) + SH + 0.5, 3)

        DrawLineArta1(AX(0), AY(0), 1)
        DrawLineArta1(AX(0), AY(0) + SH, 1)
        DrawLineArta1(AX(0), AY(0) - SD, 1)

        DrawLineArta1(AX(0), AY(0) - SD, 0)
        DrawLineArta1(AX(0) + SH, AY(0) - SD, 0)
        DrawLineArta1(AX(0) + SH + SW, AY(0) - SD, 0)
        DrawLineArta1(AX(0) + SH + SW + SH, AY(0) - SD, 0)

        DrawLineArta1(AX(0) + SH + SW + SH, AY(0) + SH, 2)
        DrawLineArta1(AX(0) + SH + SW + SH, AY(0), 2)
        DrawLineArta1(AX(0) + SH + SW + SH, AY(0) - SD, 2)


        SX.Curve.CopyAssign(crv)
        SX.Fill.ApplyNoFill()
        ' Locks the layer once the marks are drawn.
        DRAW.ActivePage.Layers(My.Resources.裁切線).Editable = False
    End Sub


    Public Overrides Sub Go開始繪製()
        ' Nothing is drawn unless OpenDRAW returns True.
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized

        畚箕盒繪製()

        全螢幕預覽()
    End Sub
    Public Sub 畚箕盒繪製()

        ' Val gives 0 for non-numeric text, so a blank box yields a zero size; entries are divided
        ' by ten, e.g. 100, 50 and 30 give SW=10, SH=5, SD=3.
        SW = Val(txtSW.Text) / 10
        SH = Val(txtSH.Text) / 10
        SD = Val(TxtSD.Text) / 10
        Ply = 0.1

        ' If no button is checked, A_Size and B_Size keep whatever values they held before.
        If RadioButtonA1A.Checked = True Then
            A_Size = 0
            B_Size = 0.1
        ElseIf RadioButtonA2A.Checked = True Then
            A_Size = 0.15
            B_Size = 0.15
        ElseIf RadioButtonA3A.Checked = True Then
            A_Size = 0.2
            B_Size = 0.2
        ElseIf RadioButtonA4A.Checked = True Then
            A_Size = Val(Tex_PaperDepthA.Text) / 10
            B_Size = Val(Tex_PaperDepthA.Text) / 10
        End If
        Dim NW As Single
        ' Ear width is half the middle panel minus A_Size, capped by the side height: SW=10, SH=3,
        ' A=0.15 gives 4.85, capped to 2.85.
        NW = SW / 2 - A_Size

        If NW > SH - A_Size Then NW = SH - A_Size

        ' With SW=10, SH=5, SD=3 the page is 22 by 10, and the origin moves to (1, 4) so the
        ' strip's bottom edge lands at y=1.
        wid_size = SW + SH * 2 + 2
        heig_size = SH + SD + 2
        MoveY = SD + 1
        MoveX = 1

        SetNewPage()
        doc1.MasterPage.SetSize(wid_size, heig_size)

        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
        ' Example: AX(4)=6, AY(5)=9, AX(7)=16, AX(8)=21 and AY(10)=1, so the layout ends exactly 1
        ' unit inside each page edge.
        AX(0) = MoveX
        AY(0) = MoveY
        AX(4) = AX(0) + SH
        AY(4) = AY(0)
        AX(5) = AX(4)
        AY(5) = AY(4) + SH

        AX(6) = AX(5) + SW
        AY(6) = AY(5)
        AX(7) = AX(6)
        AY(7) = AY(6) - SH

        AX(8) = AX(7) + SH
        AY(8) = AY(7)
        AX(9) = AX(8)
        AY(9) = AY(8)

        AX(10) = AX(0) + SH
        AY(10) = AY(0) - SD
        AX(11) = AX(10) + SW
        AY(11) = AY(10)


        crv = DRAW.ActiveDocument.CreateCurve
        SX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))
        左右側邊(AX(0), AY(0), SW, SD, SH, B_Size, DsLeft)
        BoxEarNew3(AX(0), AY(0), NW, SH, A_Size, B_Size, 0, 1)
        LineGO1(AX, AY, 4, 7, 0)
        BoxEarNew3(AX(8), AY(8), NW, SH, A_Size, B_Size, 1, 1)
        左右側邊(AX(9), AY(9), SW, SD, SH, B_Size, dsRight)
        LineGO1(AX, AY, 10, 11, 0)

        SX.Curve.CopyAssign(crv)
        SX.Fill.ApplyNoFill()
        SX.Selected = True
        ' Colour code 0 marks cut outlines here; K線 uses 1 for its fold lines.
        SetOutLineColor(0, SX)
        SX.Selected = False


        ' K線 draws on whichever layer is active, which is still 尺寸台紙 at this point.
        K線()
        If Chk_Buld_A.Checked = True Then Call 製稿圖層()
        If Chk_GuideLine_A.Checked = True Then Call 導線()
        If Chk_CutLine_A.Checked = True Then Call 裁切線()
        If Chk_Dimension_A.Checked = True Then Call 標示尺寸()
    End Sub


    Public Sub 左右側邊(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal D As Single, ByVal H As Single, ByVal PaperDep As Single, ByVal RL As Integer)
        Dim AX(10) As Single
        Dim AY(10) As Single
        Dim ST As Single  '切線
        Dim SC As Single  '圓
        ' ST sizes the rounded corner and SC drops the start point by half the paper depth; H=5,
        ' PaperDep=0.15 gives ST=1.25, SC=0.075.
        ST = H / 4
        SC = PaperDep / 2
        Select Case RL
            Case DsLeft
                AX(0) = X
                AY(0) = Y - SC
                AX(1) = AX(0)
                ' Simplifies to Y - D + ST, so the straight drop stops ST above the strip's bottom
                ' edge.
                AY(1) = AY(0) - (D - SC - ST)
                AX(2) = AX(1) + ST
                AY(2) = AY(1) - ST
                AX(3) = AX(2) + (H - ST)
                AY(3) = AY(2)
                LineGO1(AX, AY, 0, 1, 0)
                With crv
                    ' The control points sit at the corner's sharp point and the endpoint, which
                    ' rounds the corner down to the bottom line.
                    .CreateSubPath(AX(1), AY(1)).AppendCurveSegment2(AX(2), AY(2), AX(1), AY(1) - ST, AX(2), AY(2))
                    LineGO1(AX, AY, 2, 3, 0)
                End With
            Case dsRight
                AX(0) = X
                AY(0) = Y - SC
                AX(1) = AX(0)
                AY(1) = AY(0) - (D - SC - ST)
                ' Mirrors the left case, so the edge ends at X - H, which is AX(7).
                AX(2) = AX(1) - ST
                AY(2) = AY(1) - ST
                AX(3) = AX(2) - (H - ST)
                AY(3) = AY(2)
                LineGO1(AX, AY, 0, 1, 0)
                With crv
                    .CreateSubPath(AX(1), AY(1)).AppendCurveSegment2(AX(2), AY(2), AX(1), AY(1) - ST, AX(2), AY(2))
                    LineGO1(AX, AY, 2, 3, 0)
                End With
        End Select

    End Sub

    Public Sub K線()
        Dim KX(12) As Single
        Dim KY(12) As Single


        crv = DRAW.ActiveDocument.CreateCurve
        SX = DRAW.ActiveLayer.CreateLineSegment(AX(0), AY(0), AX(0), AY(0))

        ' Side fold lines are inset by B_Size and shortened by 2.5 times B_Size, e.g. SH=5, B=0.15
        ' gives a length of 4.625.
        KX(1) = AX(0) + B_Size
        KY(1) = AY(0) - B_Size / 2
        KX(2) = KX(1) + (SH - B_Size - B_Size * 1.5)
        KY(2) = KY(1)
        LineGO1(KX, KY, 1, 2, 1)
        KX(3) = AX(4)
        KY(3) = AY(4)
        KX(4) = KX(3) + SW
        KY(4) = KY(3)
        LineGO1(KX, KY, 3, 4, 1)

        KX(5) = AX(7) + B_Size * 1.5
        KY(5) = AY(7) - B_Size / 2
        KX(6) = KX(5) + (SH - B_Size - B_Size * 1.5)
        KY(6) = KY(5)
        LineGO1(KX, KY, 5, 6, 1)
        KX(7) = AX(4)
        KY(7) = AY(4)
        ' The two vertical folds run down from the middle panel's lower corners by the strip depth
        ' SD.
        KX(8) = KX(7)
        KY(8) = KY(7) - SD
        LineGO1(KX, KY, 7, 8, 1)

        KX(9) = AX(7)
        KY(9) = AY(7)
        KX(10) = KX(9)
        KY(10) = KY(9) - SD
        LineGO1(KX, KY, 9, 10, 1)

        SX.Curve.CopyAssign(crv)
        SX.Fill.ApplyNoFill()
        ' The fold shape keeps this name and stays selected after the method returns.
        SX.Name = "Dstr_Boxk_Line"
        SX.Selected = True
        SetOutLineColor(1, SX)
    End Sub

    Public Sub 製稿圖層()
        DRAW.ActivePage.Layers(My.Resources.製稿圖層).Activate()

        Dim PX(80) As Single
        Dim PY(80) As Single


        ' Bleed shapes extend each panel by 0.5; PX(3) works out to AX(0) + SH, the left panel's
        ' right edge.
        PX(1) = AX(0) - 0.5
        PY(1) = AY(0) + 0.5

        PX(2) = PX(1) + SH
        PY(2) = PY(1)
        PX(3) = PX(2) + 0.5
        PY(3) = AY(0)
        PX(4) = PX(3)
        PY(4) = PY(3) - (SD + 0.5)
        PX(5) = PX(1)
        PY(5) = PY(4)
        LineGOB(PX, PY, 1, 5, 0, 10, 0, 0)

        ' Middle panel: the bleed widens it by 0.5 on each side and raises it by SH + 0.5.
        PX(6) = PX(3)
        PY(6) = PY(3)
        PX(7) = PX(6) - 0.5
        PY(7) = PY(6) + 0.5
        PX(8) = PX(7)
        PY(8) = PY(7) + SH
        PX(9) = PX(8) + SW + 0.5 + 0.5
        PY(9) = PY(8)
        PX(10) = PX(9)
        PY(10) = PY(7)
        PX(11) = PX(10) - 0.5
        PY(11) = PY(6)
        LineGOB(PX, PY, 6, 11, 10, 10, 0, 0)


        ' Right panel, stepped out 0.5 from AX(7) and extended 0.5 below the strip.
        PX(12) = PX(11)
        PY(12) = PY(11)
        PX(13) = PX(12) + 0.5
        PY(13) = PY(12) + 0.5
        PX(14) = PX(13) + SH
        PY(14) = PY(13)
        PX(15) = PX(14)
        PY(15) = PY(14) - (SD + 0.5 + 0.5)
        PX(16) = PX(12)
        PY(16) = PY(15)
        LineGOB(PX, PY, 12, 16, 0, 10, 0, 0)

        ' Closed rectangle for the strip under the middle panel, ending back at its start point.
        PX(17) = PX(6)
        PY(17) = PY(6)
        PX(18) = PX(17) + SW
        PY(18) = PY(17)
        PX(19) = PX(18)
        PY(19) = PY(18) - (SD + 0.5)
        PX(20) = PX(17)
        PY(20) = PY(19)
        PX(21) = PX(17)
        PY(21) = PY(17)
        LineGOB(PX, PY, 17, 21, 10, 0, 10, 0)
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Public Sub 導線()
        ' Vertical guides use code 1 and horizontal guides use code 0; each panel edge gets a
        ' guide with a companion 0.5 out for the bleed.
        GuideLine(AX(0) - 0.5, 1)
        GuideLine(AX(0), 1)
        GuideLine(AX(4) - 0.5, 1)
        GuideLine(AX(4), 1)
        GuideLine(AX(7), 1)
        GuideLine(AX(7) + 0.5, 1)
        GuideLine(AX(7) + SH, 1)
        GuideLine(AX(7) + SH + 0.5, 1)

        GuideLine(AY(0), 0)
        GuideLine(AY(0) + 0.5, 0)
        GuideLine(AY(0) + SH, 0)
        GuideLine(AY(0) + SH + 0.5, 0)
        GuideLine(AY(0) - SD, 0)
        GuideLine(AY(0) - SD - 0.5, 0)
    End Sub

    Private Sub 畚箕盒frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.畚箕盒I
        Me.PictureBox1.Image = My.Resources.PIC_畚箕盒平面圖
    End Sub

    Private Sub Label23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label23.Click

    End Sub
    Public Sub 標示尺寸()

        Dim heig_size_Half As Single = heig_size / 2
        Dim wid_size_Half As Single = wid_size / 2

        ' Repeats the check already made by the caller.
        If Chk_Dimension_A.Checked = True Then
            DRAW.ActivePage.Layers(My.Resources.尺寸標示).Activate()
            ' Widths of the three upper panels, placed half a page height plus 1 in from the
            ' origin.
            Call SizelineW1(AX(0), AY(0), AX(0) + SH, heig_size_Half + 1 * 1, 0)
            Call SizelineW1(AX(0) + SH, AY(0) + SH, AX(0) + SH + SW, heig_size_Half + 1 * 1, 0)
            Call SizelineW1(AX(0) + SH + SW, AY(0) + SH, AX(0) + SH + SW + SH, heig_size_Half + 1 * 1, 0)

            ' The first line measures the panel height SH and the second measures the strip depth
            ' SD.
            Call SizelineH1(AY(0), AX(0) + SW + SH, AY(0) + SH, wid_size_Half + 2 * 1, 0, 0)
            Call SizelineH1(AY(0), AX(0) + SW + SH + SH, AY(0) - SD, wid_size_Half + 2 * 1, 0, 0)

            ' After drawing, the dimension layer is locked, excluded from printing and hidden.
            With DRAW.ActivePage.Layers(My.Resources.尺寸標示)
                .Editable = False
                .Printable = False
                .Visible = False
            End With
        End If
    End Sub

End Class
