' Draws rectangles on DRAW's active layer and gives them a thin outline. CreateRectangleB turns
' two corner points into a position and size and passes them to 圓角方框 with zero roundness. It then
' styles the shape that 圓角方框 left in DrawStar1.s1, so these two calls must stay in that order. 插孔
' builds its own shape, styles it and returns it to the caller.
Imports System
Imports System.Math
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Drawing2D.GraphicsPath
Imports System.Windows.Forms
Partial Module mainModule

    Public Sub CreateRectangleC(ByVal X1 As Single, ByVal y1 As Single, ByVal X2 As Single, ByVal Y2 As Single)

    End Sub
    Public Sub CreateRectangleB(ByVal X1 As Single, ByVal y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal Color_C As Integer, ByVal Color_M As Integer, ByVal Color_Y As Integer, ByVal Color_K As Integer)
        圓角方框(X1, y1, X2 - X1, Y2 - y1, 0)
        '#####----------輪廓設定~ 粗細，顏色，箭頭標記，
        DrawStar1.s1.Outline.SetProperties(0.003, DRAW.OutlineStyles(0), DRAW.CreateCMYKColor(Color_C, Color_M, Color_Y, Color_K), DRAW.ArrowHeads(0), DRAW.ArrowHeads(0), False, False, 0, 0, 0.0, 100)

    End Sub

    ''' <summary>
    ''' A box of width w and height h from (x, y) with corners of the given roundness, left in
    ''' DrawStar1.s1.
    ''' </summary>
    Public Sub 圓角方框(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal Corner As Integer)
        DrawStar1.s1 = DRAW.ActiveLayer.CreateRectangle(x, y, x + w, y + h, Corner, Corner, Corner, Corner)
    End Sub

    '#####----------插孔
    Public Function 插孔(ByVal X As Single, ByVal Y As Single, ByVal H As Single, ByVal W As Single, ByVal HorV As Integer)
        ' H extends the shape along X and W along Y, and all four corners get roundness 90.
        Dim o1 As Object = DRAW.ActiveLayer.CreateRectangle(X, Y, X + H, Y + W, 90, 90, 90, 90)
        o1.Outline.SetProperties(0.003, DRAW.OutlineStyles(0), DRAW.CreateCMYKColor(0, 0, 0, 100), DRAW.ArrowHeads(0), DRAW.ArrowHeads(0), False, False, 0, 0, 0.0, 100)
        SetOutLineColor(0, o1)
        Return o1

    End Function

End Module
