''' <summary>
''' Draws a flat box template in the drawing application from the width, length and height typed
''' into the form. It also adds fold, bleed, guide, cut-mark and dimension layers, and shows a
''' preview picture that matches the chosen options. Go開始繪製 calls 插底糊底盒, which turns the inputs into
''' the sizes and the Ax/Ay point table kept in fields. It then draws the outline through shared
''' helper routines and copies the points those helpers leave in DrawStar1.Kline_X/Kline_Y into
''' KLineX/KLINEY. k線 and the layer routines read those fields afterwards, so they only give correct
''' results after 插底糊底盒 has filled them in the same run.
''' </summary>
Public Class BA002_Frm_插底糊底
    Inherits PribeNia.frmBase
    Dim Startindex As Boolean
    Dim lr1
    ''' <summary>
    ''' Point table for the outline. Indices go up to 58, and the later layer routines read these
    ''' same indices back, so renumbering a point means updating every routine that uses it.
    ''' </summary>
    Dim Ax(100), Ay(100) As Single
    Dim Cx(50), Cy(50) As Single
    ''' <summary>
    ''' Half of A_Size. Points 8 and 15 are set this far below the fold line, point 44 this far
    ''' above it, and the glue edge starts this far down.
    ''' </summary>
    Dim Yb As Single
    Dim Dx(50), Dy(50) As Single
    ''' <summary>
    ''' Only Bx(1)/By(1) outlive the outline code: the dimension step measures the ear height from
    ''' them.
    ''' </summary>
    Dim Bx(50), By(50) As Single

''' <summary>
''' Glue-tab width and page size, in the same tenth-of-input units as SW/SL/SH, kept for the
''' dimension step.
''' </summary>
Dim InsertSize, Wid_Size, Heig_Size As Single
''' <summary>
''' Ear height worked out from SH and capped below half of SL.
''' </summary>
Dim EarSize As Single 'Type 決定使用哪種耳舌
Dim Kline_X1 As Single
Dim Kline_Y1 As Single
Dim Kline_X2 As Single
Dim Kline_Y2 As Single
''' <summary>
''' Fold-line endpoints copied out of DrawStar1 after each helper call. Slots 1–4 come from the lid,
''' 5–8 from the tongue, 10–13 from the two ears and 15–18 from the bottom.
''' </summary>
Dim KLineX(30), KLINEY(30) As Single

''' <summary>
''' If neither glue checkbox is checked, the picture is left as it was. CheckBox1 only matters when
''' RadioButton5 is checked.
''' </summary>
Public Overrides Sub ShowPicture()
    With PictureBox1
        If PastLeftCheck.Checked Then '左糊插底盒
            If RadioButton5.Checked Then '勾插
                If TongBuckChkBox.Checked Then '銅釦
                    If CheckBox1.Checked Then '吸入式舌扣
                        .Image = My.Resources.Pic_上蓋勾插左糊舌扣平面圖
                    Else '(扣子不一樣) 20100319
                        .Image = My.Resources.插底糊底盒LHS
                    End If
                Else
                    If CheckBox1.Checked Then '吸入式舌扣
                        .Image = My.Resources.Pic_上蓋勾插左糊無舌扣平面圖
                    Else '(扣子不一樣) 20100319
                        .Image = My.Resources.插底糊底盒LNS
                    End If
                End If
            Else
                If TongBuckChkBox.Checked Then '銅釦
                    .Image = My.Resources.插底糊底盒LHF
                Else
                    .Image = My.Resources.插底糊底盒LNF
                End If
            End If
        ElseIf PastRightCheck.Checked Then '右糊插底盒
            If RadioButton5.Checked Then '勾插
                If TongBuckChkBox.Checked Then '銅釦
                    If CheckBox1.Checked Then '吸入式舌扣
                        .Image = My.Resources.Pic_上蓋勾插右糊有舌扣平面圖
                    Else '(扣子不一樣) 20100319
                        .Image = My.Resources.插底糊底盒RHS
                    End If
                Else
                    If CheckBox1.Checked Then '吸入式舌扣
                        .Image = My.Resources.Pic_上蓋勾插右糊無舌扣平面圖
                    Else '(扣子不一樣) 20100319
                        .Image = My.Resources.插底糊底盒RNS
                    End If
                End If
            Else
                If TongBuckChkBox.Checked Then '銅釦
                    .Image = My.Resources.插底糊底盒RHF
                Else
                    .Image = My.Resources.插底糊底盒RNF
                End If
            End If
        End If
    End With
End Sub


''' <summary>
''' Keep this order: sizes first, then points, outline, fold lines, grouping and finally the
''' optional layers. Each later step reads the fields that the earlier steps set.
''' </summary>
Sub 插底糊底盒()
    Dim Start_X As Single
    Dim Start_Y As Single
    ' Inputs are in millimetres. Dividing by 10 gives the drawing units, and the title label
    ' multiplies back by 10 and appends "mm". Val gives 0 for text that is not a number, so an
    ' empty box gives a size of 0.
    SW = Val(TextBox1.Text) / 10
    SL = Val(TextBox2.Text) / 10
    SH = Val(TextBox3.Text) / 10

    Dim TongueHi As Single
    Dim TongueWid As Single

    ' Tongue sizes are read only with the copper buckle; otherwise they are 0, which is also what
    ' UP_lid1 receives as the tongue width.
    If TongBuckChkBox.Checked = True Then
        TongueWid = Val(TextBox6.Text) / 10
        TongueHi = Val(TextBox5.Text) / 10
    Else
        TongueWid = 0
        TongueHi = 0
    End If

    ' If none of the four paper-depth buttons is checked, A_Size and B_Size keep whatever values
    ' they already held. Custom depth sets both to the same value, also divided by 10.
    If RadioButtonA1A.Checked = True Then
        A_Size = 0
        B_Size = 0.1
    ElseIf RadioButtonA2A.Checked = True Then
        A_Size = 0.2
        B_Size = 0.2
    ElseIf RadioButtonA3A.Checked = True Then
        A_Size = 0.3
        B_Size = 0.3
    ElseIf RadioButtonA4A.Checked = True Then
        A_Size = Val(Tex_PaperDepthA.Text) / 10
        B_Size = Val(Tex_PaperDepthA.Text) / 10
    End If

    Yb = A_Size / 2

    InsertSize = 零件.取得糊邊尺寸(SH)

    ' Example: SH = 8 falls into the 7–10 band, giving 4.4. If SL = 6, then 4.4 ≥ SL/2 = 3, so the
    ' cap below lowers it to 2.8. A negative SH ends in the last band and gives a negative ear.
    If SH >= 10 Then
        EarSize = SH * 0.35
    ElseIf SH >= 7 And SH < 10 Then
        EarSize = SH * 0.55
    ElseIf SH > 5 And SH < 7 Then
        EarSize = SH * 0.7
    ElseIf SH <= 5 And SH > 2 Then
        EarSize = SH * 0.7
    ElseIf SH <= 2 Then
        EarSize = SH * 0.8
    End If
    If EarSize >= SL / 2 Then
        EarSize = SL / 2 - 0.2
    End If

    ' Four panels (SW, SL, SW, SL), one glue tab and 1 unit of margin on each side. Example: SW =
    ' 20, SL = 15 gives 72 plus InsertSize.
    Wid_Size = ((SW + SL) * 2) + InsertSize + 2
    ' The truncation keeps SL/3 to two decimals: SL = 10 gives 3.33, added twice as 6.66. Together
    ' with SH and SL + InsertSize, this leaves 1 unit of margin top and bottom.
    Heig_Size = SL + InsertSize + SH + Int(SL / 3 * 100) / 100 * 2 + 2


    ' With a left glue tab, Ax(1) becomes InsertSize + 1, leaving the tab and a 1-unit margin to
    ' its left. Either way, Ax(20) or Ax(21) ends at Wid_Size − 1.
    If PastLeftCheck.Checked = True Then
        Start_X = -InsertSize - 1
    Else
        Start_X = -1
    End If
    ' Chosen so that Ay(4) = Ay(1) + SL + InsertSize equals Heig_Size − 1, and Ay(55) comes out at
    ' exactly 1.
    Start_Y = Heig_Size - (SL + InsertSize) - 1

'開始作圖
    Call SetNewPage()

    DrawStar1.doc1.MasterPage.SetSize(Wid_Size, Heig_Size)
    DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
    Call UsersName(0.3, 0.3, SW * 10 & " X " & SL * 10 & " X " & SH * 10 & "mm") '↗左下角製方

'點定A/B/C/D等等
    Ax(1) = -Start_X
    Ay(1) = Start_Y

    Ax(2) = Ax(1)
    Ay(2) = Ay(1) + SL

    Ax(0) = Ax(2) + SW
    Ay(0) = Ay(2)

    Ax(4) = Ax(2)
    Ay(4) = Ay(2) + InsertSize

    Ax(5) = Ax(2) + (SW - InsertSize / 2)
    Ay(5) = Ay(2) + InsertSize

    '框B
    Ax(7) = Ax(1) + (SW)
    Ay(7) = Ay(1)

    Ax(8) = Ax(7) + (A_Size)
    Ay(8) = Ay(7) - Yb
    Ax(12) = Ax(8) + (SL - A_Size) - B_Size
    Ay(12) = Ay(8)

    '框C
    Ax(13) = Ax(7) + SL
    Ay(13) = Ay(7)

    Ax(14) = Ax(13) + SW
    Ay(14) = Ay(13)
    Ax(15) = Ax(14) + A_Size
    Ay(15) = Ay(14) - Yb

    Ax(19) = Ax(14) + (SL - A_Size)
    Ay(19) = Ay(14)

    Ax(20) = Ax(14) + SL
    Ay(20) = Ay(14)

    '糊口定位
    Ax(21) = Ax(20) + InsertSize
    Ay(21) = Ay(20) - 0.5
    Ax(22) = Ax(21)
    Ay(22) = Ay(21) + 15
    Ax(23) = Ax(20)
    Ay(23) = Ay(20) - SH

    Ax(24) = Ax(23)
    Ay(24) = Ay(23)

    Ax(25) = Ax(24)
    Ay(25) = Ay(24) - SH
    Ax(27) = Ax(25) - InsertSize / 2
    Ay(27) = Ay(25) - InsertSize

    Ax(28) = Ax(27) - (SL - InsertSize / 2)
    Ay(28) = Ay(27)

    'D框
    Ax(29) = Ax(14) + B_Size
    Ay(29) = Ay(14) - SH

    Ax(30) = Ax(14)
    Ay(30) = Ay(14) - SH

    Ax(31) = Ax(30)
    Ay(31) = Ay(30)

    Ax(32) = Ax(24) - SL - A_Size
    Ay(32) = Ay(24)

    Ax(36) = Ax(31) - (SH - A_Size)
    Ay(36) = Ay(31)

    Ax(37) = Ax(31) - SH
    Ay(37) = Ay(36)

    Ax(38) = Ax(13)
    Ay(38) = Ay(13) - SH

    Ax(39) = Ax(13)
    Ay(39) = Ay(13) - SH
    Ax(40) = Ax(39) - B_Size
    Ay(40) = Ay(39)

    Ax(43) = Ax(38) - (SH - A_Size)
    Ay(43) = Ay(38)

    Ax(44) = Ax(38) - SH
    Ay(44) = Ay(38) + Yb

    'F框

    Ax(45) = Ax(1) + SW
    Ay(45) = Ay(1) - SH

    Ax(46) = Ax(1) + SW
    Ay(46) = Ay(1) - SH
    Ax(47) = Ax(46) - B_Size
    Ay(47) = Ay(46)

    'G框
    Ax(55) = Ax(1) + B_Size
    ' Bottom edge of the template. Example: SH = 5 and SL = 10 put it 11.66 below Ay(1), which is
    ' the page's 1-unit margin.
    Ay(55) = Ay(1) - SH - Int(SL / 3 * 100) / 100 * 2 '無條件捨去求整數 感應不同指數 所以乘以第二位數
    Ax(56) = Ax(1) + B_Size
    Ay(56) = Ay(1) - SH

    Ax(57) = Ax(1)
    Ay(57) = Ay(1) - SH

    Ax(58) = Ax(1)
    Ay(58) = Ay(1)

    '左邊的黏舌

    Crv = DRAW.ActiveDocument.CreateCurve
    ' Zero-length placeholder. Its geometry is replaced by Crv once all outline helpers have run.
    sX = DRAW.ActiveLayer.CreateLineSegment(Ax(1), Ay(2), Ax(1), Ay(2))

    ' Each helper leaves its result points in DrawStar1.Kline_X/Kline_Y. The next helper writes
    ' the same slots, so they are copied out straight after every call.
    Call UP_lid1(Ax(1), Ay(1), SW, SL, InsertSize, TongueWid, 0, DrawStar1.Kline_X, DrawStar1.Kline_Y)

    If TongBuckChkBox.Checked = True Then
        KLineX(1) = DrawStar1.Kline_X(1)
        KLINEY(1) = DrawStar1.Kline_Y(1)
        KLineX(2) = DrawStar1.Kline_X(2)
        KLINEY(2) = DrawStar1.Kline_Y(2)

        KLineX(3) = DrawStar1.Kline_X(3)
        KLINEY(3) = DrawStar1.Kline_Y(3)
        KLineX(4) = DrawStar1.Kline_X(4)
        KLINEY(4) = DrawStar1.Kline_Y(4)
    Else
        KLineX(1) = DrawStar1.Kline_X(1)
        KLINEY(1) = DrawStar1.Kline_Y(1)
        KLineX(2) = DrawStar1.Kline_X(2)
        KLINEY(2) = DrawStar1.Kline_Y(2)
    End If


    If EarRadioButton1.Checked = True Then '圓角
    ' The last two arguments are the only difference from the right-hand ear call.
    Call BoxEarNew1(Ax(7), Ay(7), EarSize, SL, A_Size, B_Size, 1, 0)
    Else
    Call BoxEarNew2(Ax(7), Ay(7), EarSize, SL, A_Size, B_Size, 1, 0)
    End If

    ' Left ear fold endpoints, read by k線 as slots 10–11.
    KLineX(10) = DrawStar1.Kline_X(1)
    KLINEY(10) = DrawStar1.Kline_Y(1)
    KLineX(11) = DrawStar1.Kline_X(2)
    KLINEY(11) = DrawStar1.Kline_Y(2)


    If TongBuckChkBox.Checked = True Then
        ' With a buckle the tongue is drawn and its four fold points are kept. Without one, only
        ' the straight edge from point 13 to point 14 is drawn.
        Call TongueLine1(Ax(13), Ay(13), SW, TongueHi, TongueWid, 1, "up") '勾插舌
        KLineX(5) = DrawStar1.Kline_X(1)
        KLINEY(5) = DrawStar1.Kline_Y(1)
        KLineX(6) = DrawStar1.Kline_X(2)
        KLINEY(6) = DrawStar1.Kline_Y(2)

        KLineX(7) = DrawStar1.Kline_X(3)
        KLINEY(7) = DrawStar1.Kline_Y(3)
        KLineX(8) = DrawStar1.Kline_X(4)
        KLINEY(8) = DrawStar1.Kline_Y(4)

    Else
        Call LineGO1(Ax, Ay, 13, 14, 0)
    End If

    If EarRadioButton1.Checked = True Then '圓角
        Call BoxEarNew1(Ax(14), Ay(14), EarSize, SL, A_Size, B_Size, 0, 2)
    Else
        Call BoxEarNew2(Ax(14), Ay(14), EarSize, SL, A_Size, B_Size, 0, 2)
    End If
    ' Right ear fold endpoints, read by k線 as slots 12–13.
    KLineX(12) = DrawStar1.Kline_X(1)
    KLINEY(12) = DrawStar1.Kline_Y(1)
    KLineX(13) = DrawStar1.Kline_X(2)
    KLINEY(13) = DrawStar1.Kline_Y(2)


    '糊邊
    If PastLeftCheck.Checked = True Then '左糊插底盒
        ' With left glue this side gets only a straight edge from the glue start down to point 23.
        Bx(1) = Ax(20)
        By(1) = Ay(20) - Yb
        Bx(2) = Ax(23)
        By(2) = Ay(23)
        Call LineGO1(Bx, By, 1, 2, 0)

    Else
        '糊右邊翻邊
        Bx(1) = Ax(21)
        ' Bx(1) is Ax(20) + InsertSize here. The dimension step subtracts InsertSize again, so
        ' both cases measure the ear at Ax(20).
        By(1) = Ay(20) - Yb
        Call PastSide(Ax(20), Ay(20) - Yb, SH - Yb, InsertSize, "R") '糊舌
    End If

    ' Slots 15–18 are filled only in the Sdicdown branch, and k線 draws them only when RadioButton6
    ' is checked.
    If RadioButton5.Checked = True Then
        If CheckBox1.Checked = True Then '吸入式舌扣
            Call InsertdowA(Ax(57), Ay(57), 0, SW, SL, SH, B_Size, 1)
        Else
            Call InsertdowA(Ax(57), Ay(57), 0, SW, SL, SH, B_Size, 0)
        End If
    Else

        Call Sdicdown(Ax(57), Ay(57), 0, SH, SL, SW, A_Size, Me)

        KLineX(15) = DrawStar1.Kline_X(1)
        KLINEY(15) = DrawStar1.Kline_Y(1)
        KLineX(16) = DrawStar1.Kline_X(2)
        KLINEY(16) = DrawStar1.Kline_Y(2)

        KLineX(17) = DrawStar1.Kline_X(3)
        KLINEY(17) = DrawStar1.Kline_Y(3)
        KLineX(18) = DrawStar1.Kline_X(4)
        KLINEY(18) = DrawStar1.Kline_Y(4)

    End If

    '右糊口
    If PastLeftCheck.Checked = True Then
        ' The glue tab goes on the left panel's edge at height SH. Otherwise that edge is closed
        ' straight from point 57 to point 58.
        Call PastSide(Ax(1), Ay(1), SH, InsertSize, "L") '糊舌
    Else
        Call LineGO1(Ax, Ay, 57, 58, 0)
    End If


    ' Must run before k線, which reassigns both Crv and sX. The name given here is what the
    ' grouping step selects by.
    sX.Curve.CopyAssign(Crv)
    sX.Fill.ApplyNoFill()
    SetOutLineColor(0, sX)
    sX.Name = "Dstr_BoxTM_Line"
    Call k線()

    '新線段群組
    DRAW.ActiveDocument.CreateSelection(DRAW.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_Boxk_Line"), DRAW.ActivePage.Layers(My.Resources.尺寸台紙).SelectableShapes("Dstr_BoxTM_Line"))
    DRAW.ActiveSelection.Group()

'選取印刷
    With DRAW.ActivePage
        .Layers(My.Resources.尺寸台紙).Activate()
        ' Locks the outline layer before the optional layers draw on their own layers.
        .Layers(My.Resources.尺寸台紙).Editable = False
    End With

    ' Each of these steps does nothing unless its checkbox is checked, so unchecking one simply
    ' leaves that layer empty.
    Call 製稿圖層()
    Call 導線()
    Call 裁切線()
    Call 尺寸標示()


    ' Leaves this layer active even when Chk_Buld_A was unchecked and nothing was drawn on it.
    DRAW.ActivePage.Layers(My.Resources.製稿圖層).Activate()
End Sub

Sub 尺寸標示()
    If Chk_Dimension_A.Checked = True Then
        DRAW.ActivePage.Layers(My.Resources.尺寸標示).Activate()
        Dim X1, X2, H4, Y1, YY As Single
        ' Widths are measured across the four panels: point 2 to point 0, 7 to 13, 13 to 14 and 14
        ' to 20. Each uses half the page height as the offset.
        YY = Heig_Size / 2
        X1 = Ax(2)
        Y1 = Ay(2)
        X2 = Ax(0)
        Call SizelineW1(X1, Y1, X2, YY + 1, 0)

        X1 = Ax(7)
        Y1 = Ay(7)
        X2 = Ax(13)
        Call SizelineW1(X1, Y1, X2, YY + 1, 0)

        X1 = Ax(13)
        Y1 = Ay(13)
        X2 = Ax(14)
        Call SizelineW1(X1, Y1, X2, YY + 1, 0)

        X1 = Ax(14)
        Y1 = Ay(14)
        X2 = Ax(20)
        Call SizelineW1(X1, Y1, X2, YY + 1, 0)


        If PastLeftCheck.Checked = True Then
            H4 = -1
        Else
            H4 = -1
        End If
        YY = Wid_Size / 2

        '左邊標示:1
        Call SizelineH1(Ay(4), Ax(4), Ay(2), -YY + H4, X1 - YY + 1, 0)
        Call SizelineH1(Ay(2), Ax(2), Ay(1), -YY + H4, 0, 0)
        Call SizelineH1(Ay(1), Ax(1), Ay(57), -YY + H4, 0, 0)
        Call SizelineH1(Ay(57), Ax(57), Ay(55), -YY + H4, 0, 0)


        If PastLeftCheck.Checked = True Then
            Call SizelineH1(By(1), Bx(1), By(1) + EarSize, YY + 1, 0, 0)
        Else
            Call SizelineH1(By(1), Bx(1) - InsertSize, By(1) + EarSize, YY + 1, 0, 0)
        End If

        ' The finished dimension layer is hidden, locked and set not to print.
        With DRAW.ActivePage
            .Layers(My.Resources.尺寸標示).Visible = False
            .Layers(My.Resources.尺寸標示).Editable = False
            .Layers(My.Resources.尺寸標示).Printable = False
        End With
    End If
End Sub
Sub 裁切線()
    If Chk_CutLine_A.Checked = True Then

        DRAW.ActivePage.Layers(My.Resources.裁切線).Activate()

        Crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(Ax(0), Ay(0), Ax(0), Ay(0))

        ' Marks along the top edge Ay(4) at each panel boundary.
        Call DrawLineArta1(Ax(1), Ay(1) + SL + InsertSize, 3)
        Call DrawLineArta1(Ax(8), Ay(1) + SL + InsertSize, 3)
        Call DrawLineArta1(Ax(13), Ay(1) + SL + InsertSize, 3)
        Call DrawLineArta1(Ax(14), Ay(1) + SL + InsertSize, 3)
        Call DrawLineArta1(Ax(20), Ay(1) + SL + InsertSize, 3)

        If PastLeftCheck.Checked = True Then
            ' Outer corner of the glue tab: x = 1 on the left, or Ax(21) = Wid_Size − 1 on the
            ' right.
            Call DrawLineArta1(Ax(1) - InsertSize, Ay(1), 3)
        Else
            Call DrawLineArta1(Ax(21), Ay(1), 3)
        End If

        Call DrawLineArta1(Ax(5) + InsertSize / 2, Ay(5), 2)
        Call DrawLineArta1(Ax(0), Ay(0), 2)
        Call DrawLineArta1(Ax(20), Ay(20), 2)

        Call DrawLineArta1(Ax(23), Ay(23), 2)

        If PastLeftCheck.Checked = True Then
            Call DrawLineArta1(Ax(57) - InsertSize, Ay(57), 0)
        Else
            Call DrawLineArta1(Ax(23) + InsertSize, Ay(23), 0)
        End If

        ' Marks along the bottom edge Ay(55) at each panel boundary.
        Call DrawLineArta1(Ax(23), Ay(55), 0)
        Call DrawLineArta1(Ax(30), Ay(55), 0)
        Call DrawLineArta1(Ax(39), Ay(55), 0)
        Call DrawLineArta1(Ax(46), Ay(55), 0)

        Call DrawLineArta1(Ax(57), Ay(55), 0)

        Call DrawLineArta1(Ax(4), Ay(4), 1)
        Call DrawLineArta1(Ax(2), Ay(2), 1)
        Call DrawLineArta1(Ax(1), Ay(1), 1)
        Call DrawLineArta1(Ax(57), Ay(57), 1)

        sX.Curve.CopyAssign(Crv)
        sX.Fill.ApplyNoFill()

        With DRAW.ActivePage.Layers(My.Resources.裁切線)
            .Editable = False
        End With
    End If
End Sub
''' <summary>
''' Each Dx/Dy group traces one panel pushed outwards by 0.5 or 1 past its edges and is drawn by its
''' own LineGOB call. The index ranges 1–5, 6–10, 11–18, 19–22 and 23–27 do not overlap, so the
''' calls cannot disturb each other's points.
''' </summary>
Sub 製稿圖層()
    If Chk_Buld_A.Checked = True Then
        DRAW.ActivePage.Layers(My.Resources.製稿圖層).Activate()

        ' Panel from Ax(1) to Ax(46) = Ax(7), extended 0.5 to the left and 1 below point 57. Point
        ' 5 repeats point 1 to close the loop.
        Dx(1) = Ax(1) - 0.5
        Dy(1) = Ay(1)
        Dx(2) = Ax(7)
        Dy(2) = Dy(1)

        Dx(3) = Ax(46)
        Dy(3) = Ay(46) - 1

        Dx(4) = Ax(57) - 0.5
        Dy(4) = Ay(57) - 1

        Dx(5) = Dx(1)
        Dy(5) = Dy(1)

        Call LineGOB(Dx, Dy, 1, 5, 0, 10, 0, 0)

        Dx(6) = Ax(7)
        Dy(6) = Ay(7)

        Dx(7) = Ax(7) + 1
        Dy(7) = Ay(7) + 1

        Dx(8) = Ax(13)
        Dy(8) = Ay(13) + 1

        Dx(9) = Ax(39)
        Dy(9) = Ay(39) - 1

        Dx(10) = Ax(46)
        Dy(10) = Ay(46) - 1

        Call LineGOB(Dx, Dy, 6, 10, 10, 0, 10, 0)


        Dx(11) = Ax(13)
        Dy(11) = Ay(13) + 1

        Dx(12) = Ax(13)
        Dy(12) = Ay(13) + 1

        Dx(13) = Ax(13)
        Dy(13) = Ay(13) + 1

        Dx(14) = Ax(13)
        Dy(14) = Ay(13) + 1

        Dx(15) = Ax(13)
        Dy(15) = Ay(13) + 1

        ' Panel from Ax(13) to Ax(14), extended 1 above the top fold and 1 below the bottom fold.
        Dx(16) = Ax(14)
        Dy(16) = Ay(14) + 1

        Dx(17) = Ax(30)
        Dy(17) = Ay(30) - 1

        Dx(18) = Ax(39)
        Dy(18) = Ay(39) - 1

        Call LineGOB(Dx, Dy, 11, 18, 0, 10, 0, 0)

        Dx(19) = Ax(14)
        Dy(19) = Ay(14) + 1

        Dx(20) = Ax(20) + 0.5
        Dy(20) = Ay(20) + 1

        Dx(21) = Ax(23) + 0.5
        Dy(21) = Ay(23) - 1

        Dx(22) = Ax(30)
        Dy(22) = Ay(30) - 1

        Call LineGOB(Dx, Dy, 19, 22, 10, 0, 10, 0)

        ' Top tab region, pushed 0.5 above Ay(2) and running back down to point 1.
        Dx(23) = Ax(2) - 0.5
        Dy(23) = Ay(2) + 0.5

        Dx(24) = Ax(0) + 1
        Dy(24) = Ay(0) + 0.5

        Dx(25) = Ax(7) + 1
        Dy(25) = Ay(7) + 1

        Dx(26) = Ax(7)
        Dy(26) = Ay(7)

        Dx(27) = Ax(1) - 0.5
        Dy(27) = Ay(1)

        Call LineGOB(Dx, Dy, 23, 27, 10, 10, 0, 0)

    End If
End Sub

Sub 導線()
    If Chk_GuideLine_A.Checked = True Then
        ' The second argument is 1 for the x positions and 0 for the y positions, with extra
        ' guides at the 0.5 and 1 bleed offsets.
        Call GuideLine(Ax(1) - 0.5, 1)

        Call GuideLine(Ax(1), 1)
        Call GuideLine(Ax(7), 1)
        Call GuideLine(Ax(7) + 1, 1)

        Call GuideLine(Ax(13), 1)

        Call GuideLine(Ax(14), 1)
        Call GuideLine(Ax(20), 1)
        Call GuideLine(Ax(20) + 1, 1)

        Call GuideLine(Ay(4), 0)
        Call GuideLine(Ay(2) + 0.5, 0)
        Call GuideLine(Ay(2), 0)
        Call GuideLine(Ay(1), 0)

        Call GuideLine(Ay(57), 0)
        Call GuideLine(Ay(57) - 1, 0)

        Call GuideLine(Ay(55), 0)
    End If
End Sub
Sub k線()


    Crv = DRAW.ActiveDocument.CreateCurve

    ' Placeholder position is irrelevant, because its curve is replaced by Crv at the end.
    sX = DRAW.ActiveLayer.CreateLineSegment(Cx(1), Cy(1), Cx(1), Cy(1))
    Cx(1) = Ax(1)
    Cy(1) = Ay(1)

    Cx(2) = Ax(7)
    Cy(2) = Cy(1)
    Call LineGO1(Cx, Cy, 1, 2, 1)

    Cx(3) = Ax(8)
    Cy(3) = Ay(8)
    Cx(4) = Ax(12)
    Cy(4) = Ay(12)
    ' Ear fold lines come from the points that BoxEarNew1/BoxEarNew2 left, not from Cx/Cy.
    Call LineGO1(KLineX, KLINEY, 10, 11, 1)


    Cx(5) = Ax(15)
    Cy(5) = Ay(15)
    Cx(6) = Ax(19)
    Cy(6) = Cy(5)
    Call LineGO1(KLineX, KLINEY, 12, 13, 1)


    Cx(7) = Ax(56)
    Cy(7) = Ay(56)
    Cx(8) = Ax(47)
    Cy(8) = Cy(7)
    Call LineGO1(Cx, Cy, 7, 8, 1)


    Cx(9) = Ax(45)
    Cy(9) = Ay(45)
    Cx(10) = Ax(40)
    Cy(10) = Cy(9)

    Call LineGO1(Cx, Cy, 9, 10, 1)
    Cx(11) = Ax(38)
    Cy(11) = Ay(38)
    Cx(12) = Ax(31)
    Cy(12) = Cy(11)
    Call LineGO1(Cx, Cy, 11, 12, 1)

    Cx(13) = Ax(30)
    Cy(13) = Ay(30)

    Cx(14) = Ax(24)
    Cy(14) = Cy(13)

    Call LineGO1(Cx, Cy, 13, 14, 1)

    ' The pairs match what was copied: lid and tongue points with the buckle, only the lid pair
    ' without it.
    If TongBuckChkBox.Checked = True Then
        Call LineGO1(KLineX, KLINEY, 1, 2, 1)

        Call LineGO1(KLineX, KLINEY, 3, 4, 1)

        Call LineGO1(KLineX, KLINEY, 5, 6, 1)

        Call LineGO1(KLineX, KLINEY, 7, 8, 1)

    Else
        Call LineGO1(KLineX, KLINEY, 1, 2, 1)

    End If

    Cx(15) = Ax(7)
    Cy(15) = Ay(7)
    Cx(16) = Ax(46)
    Cy(16) = Ay(46)
    Call LineGO1(Cx, Cy, 15, 16, 1)


    Cx(17) = Ax(13)
    Cy(17) = Ay(13)
    Cx(18) = Ax(39)
    Cy(18) = Ay(39)
    Call LineGO1(Cx, Cy, 17, 18, 1)

    Cx(19) = Ax(14)
    Cy(19) = Ay(14)
    Cx(20) = Ax(30)
    Cy(20) = Ay(30)
    Call LineGO1(Cx, Cy, 19, 20, 1)

    ' The fold under the glue tab follows whichever side the tab is on.
    If PastLeftCheck.Checked = True Then '左糊插底盒

        Cx(21) = Ax(1)
        Cy(21) = Ay(1)
        Cx(22) = Ax(57)
        Cy(22) = Ay(57)

        Call LineGO1(Cx, Cy, 21, 22, 1)
    Else
        Cx(21) = Ax(20)
        Cy(21) = Ay(20) - Yb
        Cx(22) = Ax(23)
        Cy(22) = Ay(23)
        Call LineGO1(Cx, Cy, 21, 22, 1)
    End If


    If RadioButton6.Checked = True Then
        Call LineGO1(KLineX, KLINEY, 15, 16, 1)
        Call LineGO1(KLineX, KLINEY, 17, 18, 1)
    Else

    End If

    sX.Curve.CopyAssign(Crv)
    sX.Fill.ApplyNoFill()
    ' The grouping step looks for this name.
    sX.Name = "Dstr_Boxk_Line"
    sX = Nothing

End Sub

Public Overrides Sub CloseMe()

    BA000_Box.Show()
    Me.Close()

End Sub
Public Overrides Sub Go開始繪製()

    ' Nothing is drawn if OpenDRAW reports failure.
    If Not OpenDRAW() Then Return

    Me.WindowState = FormWindowState.Minimized
    Call 插底糊底盒()


    DRAW.ActiveWindow.FullScreen = True
End Sub

Private Sub PastLeftCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastLeftCheck.CheckedChanged, PastRightCheck.CheckedChanged
    Call ShowPicture()
End Sub

Private Sub TongBuckChkBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TongBuckChkBox.CheckedChanged
    ' Keeps these boxes usable exactly when 插底糊底盒 reads them.
    If TongBuckChkBox.Checked = True Then
        TextBox5.Enabled = True
        TextBox6.Enabled = True
    Else
        TextBox5.Enabled = False
        TextBox6.Enabled = False
    End If
    Call ShowPicture()
End Sub

Private Sub BA002_Frm_插底糊底_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Startindex = True
    Me.Text = SoftTitle

    ' The window title decides which bottom style is offered. The second title also turns on
    ' CheckBox1.
    If SoftTitle = My.Resources.上蓋插底盒 Then
        RadioButton5.Visible = True
        RadioButton5.Checked = True
        RadioButton6.Visible = False
    ElseIf SoftTitle = My.Resources.上蓋勾插底盒 Then
        RadioButton5.Visible = True
        RadioButton5.Checked = True
        CheckBox1.Checked = True
        RadioButton6.Visible = False
    Else
        RadioButton5.Visible = False
        RadioButton6.Visible = True
        RadioButton6.Checked = True
    End If

    Call ShowPicture()

    Select Case SoftFunction
        Case SubSoftFunction.一般版

        Case SubSoftFunction.garratra
            ' Unchecking as well as hiding makes the matching drawing routines skip those layers.
            Chk_Buld_A.Visible = False
            Chk_Dimension_A.Visible = False
            Chk_Buld_A.Checked = False
            Chk_Dimension_A.Checked = False
        Case SubSoftFunction.標準印刷
            Chk_CutLine_A.Visible = False
            Chk_Buld_A.Visible = False
            Chk_Dimension_A.Visible = False
            Chk_CutLine_A.Checked = False
            Chk_Buld_A.Checked = False
            Chk_Dimension_A.Checked = False
        Case SubSoftFunction.打版師

        Case SubSoftFunction.體驗版
            ' End stops the whole application straight after the message.
            MsgBox("體驗版到期")
            End
    End Select
End Sub

Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

End Sub
End Class
