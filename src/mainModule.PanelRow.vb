''' <summary>
''' Flat plans that are one row of panels (book covers, jackets, leaflets, labels). AX(0) to AX(N)
''' are the panel edges left to right, AY(0) and AY(1) the bottom and top edges.
''' </summary>
Partial Module mainModule
    ''' <summary>
    ''' Draws the row on the page that SetNewPage made: the cut outline, then, as for any grid of
    ''' panels, the folds between the panels and the options checked on the design window.
    ''' </summary>
    Public Sub 面板列繪製(ByVal fm As frmBase, ByVal AX() As Single, ByVal AY() As Single, ByVal N As Integer)
        DRAW.ActivePage.Layers(My.Resources.尺寸台紙).Activate()
        刀線多邊形({AX(0), AX(N), AX(N), AX(0), AX(0)}, {AY(0), AY(0), AY(1), AY(1), AY(0)})
        面板格繪製(fm, AX, AY, Nothing)
    End Sub

    ''' <summary>
    ''' Two cut marks at each corner of the box (X1, Y1)-(X2, Y2), on the 裁切線 layer, which is
    ''' then locked.
    ''' </summary>
    Public Sub 外角裁切線(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single)
        DRAW.ActivePage.Layers(My.Resources.裁切線).Activate()
        crv = DRAW.ActiveDocument.CreateCurve
        sX = DRAW.ActiveLayer.CreateLineSegment(X1, Y1, X1, Y1)
        四角裁切線(X1, Y1, X2, Y2)
        sX.Curve.CopyAssign(crv)
        sX.Fill.ApplyNoFill()
        DRAW.ActivePage.Layers(My.Resources.裁切線).Editable = False
    End Sub

    ''' <summary>
    ''' The eight marks of 外角裁切線, into crv.
    ''' </summary>
    Public Sub 四角裁切線(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single)
        DrawLineArta1(X1, Y1, 0)
        DrawLineArta1(X1, Y1, 1)
        DrawLineArta1(X2, Y1, 0)
        DrawLineArta1(X2, Y1, 2)
        DrawLineArta1(X1, Y2 + 0.5, 3)
        DrawLineArta1(X1, Y2, 1)
        DrawLineArta1(X2, Y2 + 0.5, 3)
        DrawLineArta1(X2, Y2, 2)
    End Sub

    ''' <summary>
    ''' The 尺寸標示 layer is hidden, locked and not printed once the dimensions are on it.
    ''' </summary>
    Public Sub 尺寸標示收起()
        With DRAW.ActivePage.Layers(My.Resources.尺寸標示)
            .Editable = False
            .Printable = False
            .Visible = False
        End With
    End Sub
End Module
