Imports Corel = CorelDRAW.StandIn

''' <summary>
''' The other-work window's types: leaflet, disc label, CD inlay, object cut marks and table.
''' </summary>
Public Class OtherWorkTests
    Inherits PaidEditionTest

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so this form is read again for every
    ''' test.
    ''' </summary>
    Private ReadOnly Other As BA001_其他稿件 = Forms.BA001_其他稿件

    <Fact>
    Public Sub Leaflet_FoldsBetweenItsPanels()
        Dim design As OA001_Frm_摺頁型錄 = OpenDesign(Other, Other.Button60, Other.Button1)
        ' Three panels, each 100 wide and 210 tall, span 30 by 21 from the corner at 1, so the
        ' outline ends at 31 and 22.
        design.TxtW.Text = "100" : design.TxtH.Text = "210" : design.TxtN.Text = "3"
        design.Button1.PerformClick()
        Assert.Equal({32.0, 23.0}, PageSize())
        Assert.Equal({1.0, 1.0, 31.0, 22.0}, Box(CutOutline()))
        ' Folds fall only between panels, N - 1 of them: 1 + 10 = 11 and 1 + 20 = 21. There are
        ' none at the outer edges.
        Assert.Equal({11.0, 21.0}, FoldXs())
    End Sub

    <Fact>
    Public Sub DiscLabel_CutsTwoCirclesRoundOneCentre()
        Dim design As OA006_Frm_光碟圓標 = OpenDesign(Other, Other.Button61, Other.Button1)
        ' No sizes are entered, so the design's own fixed sizes are what gets checked.
        design.Button1.PerformClick()
        Assert.Equal({13.7, 13.7}, PageSize())
        Dim circles = Layer(Global.PribeNia.My.Resources.尺寸台紙).Shapes
        ' Both circles are centred on 6.85. The outer one, from 1 to 12.7, is 11.7 across; the
        ' inner one, from 4.8 to 8.9, is 4.1 across.
        Assert.Equal({1.0, 1.0, 12.7, 12.7}, Box(circles(0)))
        Assert.Equal({4.8, 4.8, 8.9, 8.9}, Box(circles(1)))
        Assert.All(circles, Sub(c) Assert.Equal(100, c.Outline.Color.C))
    End Sub

    <Fact>
    Public Sub CDInlay_DrawsTheFrontAndTheFoldedBackSideBySide()
        Dim design As OA007_Frm_CD上下標 = OpenDesign(Other, Other.Button62, Other.Button1)
        design.Button1.PerformClick()
        Assert.Equal({28.3, 14.0}, PageSize())
        ' Filtering on cyan 100 keeps just the two outlines in drawing order, so the front must be
        ' drawn first.
        Dim outlines = Layer(Global.PribeNia.My.Resources.尺寸台紙).Shapes.Where(Function(s) s.Outline.Color.C = 100).ToList()
        Assert.Equal({1.0, 1.0, 13.0, 13.0}, Box(outlines(0)))
        ' The back sits beside the front starting at 14 and is 13.3 wide. Its folds lie 0.65
        ' inside each side: 14.65 and 26.65.
        Assert.Equal({14.0, 1.0, 27.3, 13.0}, Box(outlines(1)))
        Assert.Equal({14.65, 26.65}, FoldXs())
    End Sub

    <Fact>
    Public Sub ObjectCutMarks_MarkTheSelectionsCornersOrSayThereIsNone()
        Dim corel As New Corel.Application
        corel.CreateDocument()
        Dim drawn = corel.ActiveLayer.Shapes
        Dim design As OA002_Frm_物件裁切線 = OpenDesign(Other, Other.Button63, Other.Button1)
        ' When nothing is selected, the click must show a message containing that word and must
        ' draw nothing on the active layer.
        Assert.Contains("選取", MessageShownBy(Sub() design.Button1.PerformClick()))
        Assert.Empty(drawn)

        ' Selecting a line from (2, 3) to (8, 7) gives marks whose box reaches 1 past the
        ' selection's bounds on every side: 1 to 9 across and 2 to 8 up.
        corel.ActiveLayer.CreateLineSegment(2, 3, 8, 7).Selected = True
        design.Button1.PerformClick()
        ' The marks are the last shape added, after the selected line.
        Dim marks = drawn.Last()
        Assert.Equal({1.0, 2.0, 9.0, 8.0}, Box(marks))
        Assert.Equal(100, marks.Outline.Color.C)
    End Sub

    <Fact>
    Public Sub Table_DrawsItsCellLinesAsOneCutShape()
        Dim design As O004_Frm_表格產生器 = OpenDesign(Other, Other.Button64, Other.Button1)
        ' Two rows 10 tall and three columns 20 wide give a 6 by 2 table starting at the corner at
        ' 1, so it ends at 7 and 3.
        design.TxtR.Text = "2" : design.TxtC.Text = "3" : design.TxtCW.Text = "20" : design.TxtCH.Text = "10"
        design.Button1.PerformClick()
        Dim table = CutOutline()
        Assert.Equal({1.0, 1.0, 7.0, 3.0}, Box(table))
        ' The inner row line at y 2 and the column lines at x 3 and x 5 must be segments of the
        ' same cut shape.
        Assert.True(HasSegment(table, 1, 2, 7, 2))
        Assert.True(HasSegment(table, 3, 1, 3, 3))
        Assert.True(HasSegment(table, 5, 1, 5, 3))
        ' No separate shapes with this name may exist on that layer, so the cell lines live only
        ' inside the single table shape.
        Assert.Empty(ShapesOn(Global.PribeNia.My.Resources.尺寸台紙).Where(Function(s) s.Name = "Dstr_Boxk_Line"))
    End Sub
End Class
