''' <summary>
''' 光碟圓標: a disc label, two circles round one centre, the outer diameter D and the hole d, both
''' cut.
''' </summary>
Public Class OA006_Frm_光碟圓標
    Public Overrides Sub CloseMe()
        BA001_其他稿件.Show()
        Me.Close()
    End Sub

    Public Overrides Sub Go開始繪製()
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        ' Each input is divided by 10 and then halved to give a radius. For example, TxtD = 120
        ' gives R = 6, so CX = 7 and the page is 14 square.
        Dim R As Single = Val(TxtD.Text) / 10 / 2
        Dim Hole As Single = Val(TxtHole.Text) / 10 / 2
        ' The centre, with the outer circle 1 in from the page edges.
        Dim CX As Single = 1 + R
        SetNewPage()
        doc1.MasterPage.SetSize(CX * 2, CX * 2)
        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
        ' The outer circle and the hole are made as two separate shapes, each with the cutting
        ' outline and no fill.
        For Each Radius As Single In {R, Hole}
            sX = DRAW.ActiveLayer.CreateEllipse2(CX, CX, Radius, Radius, 90.0, 90.0, False)
            sX.Fill.ApplyNoFill()
            SetOutLineColor(0, sX)
        Next

        If Chk_Buld_A.Checked = True Then
            DRAW.ActivePage.Layers(My.Resources.製稿圖層).Activate()
            ' The bleed disc has a radius 0.5 larger than the outer circle. It is filled, not
            ' outlined.
            sX = DRAW.ActiveLayer.CreateEllipse2(CX, CX, R + 0.5, R + 0.5, 90.0, 90.0, False)
            sX.Fill.UniformColor.CMYKAssign(0, 10, 0, 0)
        End If
        If Chk_GuideLine_A.Checked = True Then
            ' The centre is at (CX, CX), so the same three numbers serve as both X and Y
            ' positions.
            For Each At As Single In {CX - R, CX, CX + R}
                GuideLine(At, 1)
                GuideLine(At, 0)
            Next
        End If
        If Chk_CutLine_A.Checked = True Then 外角裁切線(CX - R, CX - R, CX + R, CX + R)
        If Chk_Dimension_A.Checked = True Then
            DRAW.ActivePage.Layers(My.Resources.尺寸標示).Activate()
            ' The first dimension spans the outer diameter, and the second spans the hole's
            ' diameter. Both are placed at CX + 1.
            SizelineW1(CX - R, CX + R, CX + R, CX + 1, 0)
            SizelineW1(CX - Hole, CX, CX + Hole, CX + 1, 0)
            尺寸標示收起()
        End If
        全螢幕預覽()
    End Sub
End Class
