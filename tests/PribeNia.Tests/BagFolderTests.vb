Imports Corel = CorelDRAW.StandIn

''' <summary>
''' The bag, folder and liner windows: 手提袋, 卷宗夾標準型 and 摺邊型, and 隔板襯底.
''' </summary>
Public Class BagFolderTests
    Inherits PaidEditionTest

    ''' <summary>
    ''' True when any node of any subpath lies within 0.001 of (x, y) on both axes, so it finds
    ''' corner points wherever they fall in a path, unlike HasSegment, which needs a two-node
    ''' subpath.
    ''' </summary>
    Private Shared Function HasNode(ByVal Shape As Corel.Shape, ByVal x As Double, ByVal y As Double) As Boolean
        Return Shape.Curve.Nodes.Any(Function(n) Near(n, x, y))
    End Function

    <Fact>
    Public Sub Bag_DrawsPanelsStripsAndACutInGlueTab()
        Dim category As BA001_手提袋 = Forms.BA001_手提袋
        Dim design As GA005_Frm_手提袋 = OpenDesign(category, category.Button60, category.Button1)
        ' Millimetres typed here come out as centimetres: panels of 30 + 10 + 30 + 10 follow a 2
        ' cm glue tab from x 1 to 3, so the cut ends at 83, and a 1 cm margin on each side gives
        ' the 84 cm page.
        design.TxtW.Text = "300" : design.TxtD.Text = "100" : design.TxtH.Text = "350"
        design.Button1.PerformClick()
        Assert.Equal({84.0, 46.0}, PageSize())
        Dim cut = CutOutline()
        Assert.Equal({1.0, 1.0, 83.0, 45.0}, Box(cut))
        ' Nodes 1 cm in from each corner of the tab, and none on the corners themselves, show that
        ' both corners of the glue tab are cut off.
        Assert.True(HasNode(cut, 1, 2) AndAlso HasNode(cut, 2, 1) AndAlso HasNode(cut, 1, 44) AndAlso HasNode(cut, 2, 45))
        Assert.False(HasNode(cut, 1, 1) OrElse HasNode(cut, 1, 45))
        Dim fold = Folds()
        Assert.Equal(8, fold.Curve.SubPaths.Count)
        ' 3 ends the glue tab, 73 = 3 + 30 + 10 + 30 starts the last side panel, and 38 = 3 + 30 +
        ' 5 is the middle of the first 10 cm side.
        Assert.True(HasSegment(fold, 3, 1, 3, 45) AndAlso HasSegment(fold, 73, 1, 73, 45) AndAlso HasSegment(fold, 38, 1, 38, 45))
        ' The horizontal folds are 35 cm apart, the 350 mm height, which leaves a 6 cm strip from
        ' y 1 to 7 and a 3 cm strip from 42 to 45.
        Assert.True(HasSegment(fold, 1, 7, 83, 7) AndAlso HasSegment(fold, 1, 42, 83, 42))
    End Sub

    <Fact>
    Public Sub StandardFolder_RoundsItsFourCorners()
        Dim category As BA001_卷宗夾 = Forms.BA001_卷宗夾
        Dim design As HA001_Frm_卷宗夾標準型 = OpenDesign(category, category.Button60, category.Button1)
        design.TxtW.Text = "220" : design.TxtH.Text = "310" : design.TxtS.Text = "10"
        design.Button1.PerformClick()
        ' 220 + 10 + 220 mm gives a cut 45 cm wide from x 1 to 46, 310 mm gives 31 cm of height,
        ' and a 1 cm margin on each side makes the page.
        Assert.Equal({47.0, 33.0}, PageSize())
        Dim cut = CutOutline()
        Assert.Equal({1.0, 1.0, 46.0, 32.0}, Box(cut))
        ' The four curve segments are the corners, each running between points 0.5 cm in from a
        ' corner, as the next two asserts check.
        Assert.Equal(4, cut.Curve.SubPaths.Sum(Function(p) p.CurveSegments))
        Assert.True(HasSegment(cut, 1, 31.5, 1.5, 32) AndAlso HasSegment(cut, 45.5, 32, 46, 31.5))
        Assert.True(HasSegment(cut, 46, 1.5, 45.5, 1) AndAlso HasSegment(cut, 1.5, 1, 1, 1.5))
        Assert.Equal(2, Folds().Curve.SubPaths.Count)
        ' The spine lies between the folds at 23 = 1 + 22 and 24 = 23 + 1.
        Assert.True(HasSegment(Folds(), 23, 1, 23, 32) AndAlso HasSegment(Folds(), 24, 1, 24, 32))
    End Sub

    <Fact>
    Public Sub EdgedFolder_PutsMiteredStripsRoundTheFrontCover()
        Dim category As BA001_卷宗夾 = Forms.BA001_卷宗夾
        Dim design As HA002_Frm_卷宗夾摺邊型 = OpenDesign(category, category.Button61, category.Button1)
        design.TxtW.Text = "220" : design.TxtH.Text = "310" : design.TxtS.Text = "10" : design.TxtE.Text = "15"
        design.Button1.PerformClick()
        ' The 15 mm edge adds 1.5 cm to the width (22 + 1 + 22 + 1.5 = 46.5) and 1.5 cm at the top
        ' and at the bottom (31 + 3 = 34).
        Assert.Equal({48.5, 36.0}, PageSize())
        Dim cut = CutOutline()
        Assert.Equal({1.0, 1.0, 47.5, 35.0}, Box(cut))
        Assert.Equal(2, cut.Curve.SubPaths.Sum(Function(p) p.CurveSegments))
        ' Strip ends at 25.5 and 44.5 lie 1.5 cm inside the front cover's folds at 24 and 46,
        ' giving the mitres; (47.5, 32) and (44.5, 1) are ends of the same kind.
        Assert.True(HasNode(cut, 25.5, 35) AndAlso HasNode(cut, 44.5, 35) AndAlso HasNode(cut, 47.5, 32) AndAlso HasNode(cut, 44.5, 1))
        Dim fold = Folds()
        Assert.Equal(5, fold.Curve.SubPaths.Count)
        Assert.True(HasSegment(fold, 23, 2.5, 23, 33.5) AndAlso HasSegment(fold, 46, 2.5, 46, 33.5))
        Assert.True(HasSegment(fold, 24, 2.5, 46, 2.5) AndAlso HasSegment(fold, 24, 33.5, 46, 33.5))
    End Sub

    <Fact>
    Public Sub Liner_DrawsACrossOfBaseAndWalls()
        Dim category As BA001_緩衝包材1 = Forms.BA001_緩衝包材1
        Dim design As GA004_Frm_隔板襯底 = OpenDesign(category, category.Button63, category.Button1)
        design.TxtL.Text = "200" : design.TxtW.Text = "100" : design.TxtH.Text = "30"
        design.Button1.PerformClick()
        ' The base runs 20 by 10 cm from (4, 4) to (24, 14), and a 3 cm wall plus the 1 cm margin
        ' on each side give the 28 by 18 page.
        Assert.Equal({28.0, 18.0}, PageSize())
        Dim cut = CutOutline()
        Assert.Equal({1.0, 1.0, 27.0, 17.0}, Box(cut))
        Assert.True(HasNode(cut, 4, 4) AndAlso HasNode(cut, 24, 14))
        ' The outer corners are missing from the cut, so the walls form a cross rather than a
        ' rectangle.
        Assert.False(HasNode(cut, 1, 1) OrElse HasNode(cut, 27, 17))
        Dim fold = Folds()
        Assert.Equal(4, fold.Curve.SubPaths.Count)
        Assert.True(HasSegment(fold, 4, 4, 24, 4) AndAlso HasSegment(fold, 4, 14, 24, 14))
        Assert.True(HasSegment(fold, 4, 4, 4, 14) AndAlso HasSegment(fold, 24, 4, 24, 14))
        Assert.Equal(5, Layer(Global.PribeNia.My.Resources.製稿圖層).Shapes.Where(Function(s) s.Fill.Filled).Count())
    End Sub

    ''' <summary>
    ''' MsgBox is modal: MessageShownBy answers it.
    ''' </summary>
    <Fact>
    Public Sub Cushion_BracketTypesSayTheyAreProfessionalAndOpenNothing()
        Dim category As BA001_緩衝包材1 = Forms.BA001_緩衝包材1
        category.Show()
        For Each type As Button In {category.Button60, category.Button61, category.Button62}
            type.PerformClick()
            ' Each of the three types answers the open button with a message containing 專業版, and
            ' once the loop ends no design window may be open.
            Assert.Contains("專業版", MessageShownBy(Sub() category.Button1.PerformClick()))
        Next
        Assert.Empty(Application.OpenForms.OfType(Of frmBase)())
    End Sub
End Class
