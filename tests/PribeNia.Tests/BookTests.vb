Imports Corel = CorelDRAW.StandIn

''' <summary>
''' The book window's types: the cover and the jacket, each a row of panels.
''' </summary>
Public Class BookTests
    Inherits PaidEditionTest

    <Fact>
    Public Sub Cover_DrawsBackSpineAndFront()
        Dim book As BA001_書本 = Forms.BA001_書本
        Dim design As BA032_Frm_書本封面 = OpenDesign(book, book.Button60, book.Button1)
        ' 150 + 20 + 150 mm gives a 32 cm row from x 1 to 33 and 210 mm gives 21 cm, each with a 1
        ' cm margin on every side of the page.
        design.TxtW.Text = "150" : design.TxtH.Text = "210" : design.TxtT.Text = "20"
        design.Button1.PerformClick()
        Assert.Equal({34.0, 23.0}, PageSize())
        Assert.Equal({1.0, 1.0, 33.0, 22.0}, Box(CutOutline()))
        ' Folds at 16 = 1 + 15 and 18 = 16 + 2 bound the spine.
        Assert.Equal({16.0, 18.0}, FoldXs())
        Assert.Equal(3, Layer(Global.PribeNia.My.Resources.製稿圖層).Shapes.Where(Function(s) s.Fill.Filled).Count())
        Assert.Equal(8, Layer(Global.PribeNia.My.Resources.裁切線).Shapes.Single().Curve.SubPaths.Count)
        Assert.False(Layer(Global.PribeNia.My.Resources.尺寸標示).Visible)
    End Sub

    <Fact>
    Public Sub Jacket_DrawsFlapsAroundTheCoverAndReadsABlankSizeAsZero()
        Dim book As BA001_書本 = Forms.BA001_書本
        Dim design As BA033_Frm_書衣 = OpenDesign(book, book.Button61, book.Button1)
        design.TxtW.Text = "150" : design.TxtH.Text = "210" : design.TxtF.Text = "60"
        design.Button1.PerformClick()
        Assert.Equal({1.0, 1.0, 43.0, 22.0}, Box(CutOutline()))
        ' The blank spine reads as zero, so both spine folds fall at 22: 7 = 1 + 6, 22 = 7 + 15
        ' twice, 37 = 22 + 15, and the cut ends at 37 + 6 = 43.
        Assert.Equal({7.0, 22.0, 22.0, 37.0}, FoldXs())
    End Sub
End Class
