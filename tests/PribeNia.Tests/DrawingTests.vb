Imports Corel = CorelDRAW.StandIn

''' <summary>
''' The design windows, opened as a user opens them, draw into the CorelDRAW stand-in.
''' </summary>
Public Class DrawingTests
    Inherits PaidEditionTest

    ''' <summary>Opens a type from the box-type window and returns the design window it shows.</summary>
    Private Shared Function OpenBoxType(ByVal TypeButton As Func(Of BA000_Box, Button)) As frmBase
        ' Every box type is a button on the one box-type window, so each test passes a selector
        ' for its button, and button 1 of that window opens the chosen design.
        Dim box As BA000_Box = Forms.BA000_Box
        Return OpenDesign(box, TypeButton(box), box.Button1)
    End Function

    <Fact>
    Public Sub DustpanBox_DrawsItsOutlineAndFolds()
        Dim design As BA027_Frm_畚箕盒 = OpenBoxType(Function(b) b.Button64)
        design.txtSW.Text = "100" : design.txtSH.Text = "40" : design.TxtSD.Text = "60"
        design.Button1.PerformClick()
        Dim page = Corel.Application.Current.MasterPage
        Assert.Equal({20.0, 12.0}, {page.Width, page.Height})
        ' ShapesOn looks inside groups, so the cut is found by its outline colour of 100 cyan and
        ' 100 yellow wherever it sits, and the folds by their name and 100 black.
        Dim shapes = ShapesOn(Global.PribeNia.My.Resources.尺寸台紙)
        Dim cut = shapes.Single(Function(s) s.Outline.Color.C = 100 AndAlso s.Outline.Color.Y = 100)
        Assert.Equal({1.0, 1.0, 19.0, 11.0}, Box(cut))
        Assert.Contains(shapes, Function(s) s.Name = "Dstr_Boxk_Line" AndAlso s.Outline.Color.K = 100)
    End Sub

    <Fact>
    Public Sub DustpanBoxII_DrawsItsOutlineAndFolds()
        Dim design As BA028_Frm_本稽盒2 = OpenBoxType(Function(b) b.Button65)
        ' The window's title comes from the resource string, and pressing button 1 right away
        ' draws the window's preset sizes, giving a 32 by 10 page.
        Assert.Equal(Global.PribeNia.My.Resources.畚箕盒II, design.Text)
        design.Button1.PerformClick()
        Assert.Equal({32.0, 10.0}, PageSize())
        Assert.Equal({1.0, 1.0, 31.0, 9.0}, Box(CutOutline()))
        Assert.Equal(0, Folds().Outline.Color.C)
    End Sub

    <Fact>
    Public Sub SquareFoldBox_DrawsOnlyTheOptionsThatAreChecked()
        Dim design As BA022_Frm_方形中摺盒 = OpenBoxType(Function(b) b.Button63)
        design.Button1.PerformClick()
        Assert.Equal({28.0, 28.0}, PageSize())
        Assert.Equal({1.0, 1.1, 27.1, 27.0}, Box(CutOutline()))
        ' With every option left as the window opens, the cut layer has shapes and the drawing
        ' layer has filled ones.
        Assert.NotEmpty(Layer(Global.PribeNia.My.Resources.裁切線).Shapes)
        Assert.Contains(Layer(Global.PribeNia.My.Resources.製稿圖層).Shapes, Function(s) s.Fill.Filled)

        ' A second design window with all three options unchecked leaves both of those layers
        ' empty and two shapes on the 尺寸台紙 layer.
        design = OpenBoxType(Function(b) b.Button63)
        design.Chk_Buld_A.Checked = False
        design.Chk_GuideLine_A.Checked = False
        design.Chk_CutLine_A.Checked = False
        design.Button1.PerformClick()
        Assert.Empty(Layer(Global.PribeNia.My.Resources.製稿圖層).Shapes)
        Assert.Empty(Layer(Global.PribeNia.My.Resources.裁切線).Shapes)
        Assert.Equal(2, Layer(Global.PribeNia.My.Resources.尺寸台紙).Shapes.Count)
    End Sub

    ''' <summary>
    ''' The carton opens from its own category window, not the box-type window: button 60 picks the
    ''' type, button 1 opens it, and the default form instance is returned.
    ''' </summary>
    Private Shared Function OpenCarton() As BA023_Frm_外箱
        Dim category As BA001_外箱 = Forms.BA001_外箱
        category.Show()
        category.Button60.PerformClick()
        category.Button1.PerformClick()
        Return Forms.BA023_Frm_外箱
    End Function

    ''' <summary>
    ''' 300 x 200 x 250 mm, A flute (0.3 cm), glue tab 3 cm: the outline fills the page less 1 cm, and
    ''' the A flute adds half its thickness to the flap tips.
    ''' </summary>
    <Theory>
    <InlineData("A1", 47.0)>
    <InlineData("A5", 56.7)>
    <InlineData("A1A5", 52.0)>
    Public Sub Carton_DrawsEachStyleWithItsFlapDepths(ByVal Style As String, ByVal Height As Double)
        Dim design As BA023_Frm_外箱 = OpenCarton()
        design.RadioA5.Checked = Style = "A5"
        design.RadioA1A5.Checked = Style = "A1A5"
        design.RadioA1.Checked = Style = "A1"
        design.Button1.PerformClick()
        ' Panels of 30 + 20 + 30 + 20 cm plus the 3 cm glue tab run from x 1 to 104 for every
        ' style, so only the height changes; the cut stops 0.85 cm from the top and bottom, which
        ' is 1 cm less the 0.15 half flute at the flap tips.
        Assert.Equal({105.0, Height}, PageSize())
        Assert.Equal({1.0, 0.85, 104.0, Height - 0.85}, Box(CutOutline()))
        Assert.NotNull(Folds())
        ' The bottom flap tip is marked on both sides.
        Dim marks = Layer(Global.PribeNia.My.Resources.裁切線).Shapes.Single()
        ' The right mark runs 0.5 cm out from x 104.5 to the page edge at 105, and the left one
        ' from 0.5 to 0.
        Assert.True(HasSegment(marks, 104.5, 1, 105, 1))
        Assert.True(HasSegment(marks, 0.5, 1, 0, 1))
    End Sub

    <Fact>
    Public Sub Carton_ReadsABlankOwnThicknessAsZero()
        Dim design As BA023_Frm_外箱 = OpenCarton()
        design.RadioA5.Checked = True
        design.RadioButtonA4A.Checked = True
        design.Tex_PaperDepthA.Text = ""
        design.Button1.PerformClick()
        ' With the thickness read as zero, the A5 page is 57 cm tall, 0.3 cm more than the 56.7 of
        ' the A-flute case in the theory above.
        Assert.Equal({105.0, 57.0}, PageSize())
    End Sub

    <Fact>
    Public Sub TuckBox_DrawsItsOutlineFoldsAndLabelAsOneGroup()
        Dim design As BA002_Frm_插底糊底 = OpenBoxType(Function(b) b.Button60)
        design.Button1.PerformClick()
        Assert.Equal({26.0, 24.0}, PageSize())
        Dim group = Layer(Global.PribeNia.My.Resources.尺寸台紙).Shapes.Single(Function(s) s.Kind = "group")
        Assert.Equal({1.0, 1.0, 25.0, 23.0}, Box(CutOutline()))
        ' The outline and the folds are members of the one group, which ShapesOn opens up for
        ' CutOutline and Folds; the label ends with the default 50 X 60 X 100mm.
        Assert.Contains(CutOutline(), group.Shapes)
        Assert.Contains(Folds(), group.Shapes)
        Assert.Contains(Layer(Global.PribeNia.My.Resources.尺寸台紙).Shapes, Function(s) s.Kind = "text" AndAlso s.Text.EndsWith("50 X 60 X 100mm"))
    End Sub

    ''' <summary>Cut marks and dimensions stay on the page whichever side the glue flap is on.</summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub TuckBox_PutsTheGlueFlapMarksBesideTheGlueFlap(ByVal GlueLeft As Boolean)
        Dim design As BA002_Frm_插底糊底 = OpenBoxType(Function(b) b.Button61)
        design.PastLeftCheck.Checked = GlueLeft
        design.PastRightCheck.Checked = Not GlueLeft
        design.Button1.PerformClick()
        ' Whichever side the glue flap is on, every node of the cut marks and dimensions must stay
        ' within the 26 by 24 page.
        For Each name In {Global.PribeNia.My.Resources.裁切線, Global.PribeNia.My.Resources.尺寸標示}
            For Each node In Layer(name).Shapes.SelectMany(Function(s) s.Curve.Nodes)
                Assert.InRange(node(0), 0, 26)
                Assert.InRange(node(1), 0, 24)
            Next
        Next
        ' The cut spans x 1 to 25, so the flap's edge is its left or its right end, and the marks
        ' on that edge are 0.5 cm long at heights 15 and 4.
        Dim flapEdge As Double = If(GlueLeft, 1, 25)
        Dim marks = Layer(Global.PribeNia.My.Resources.裁切線).Shapes.Single()
        Assert.True(HasSegment(marks, flapEdge, 15.5, flapEdge, 15))
        Assert.True(HasSegment(marks, flapEdge, 4.5, flapEdge, 4))
    End Sub

    ''' <summary>With the tongue buckle, the lid fold and the buckle's cross lines are folds, not cuts.</summary>
    <Fact>
    Public Sub TuckBox_HandsTheBuckleCreasesToTheFolds()
        Dim design As BA002_Frm_插底糊底 = OpenBoxType(Function(b) b.Button61)
        design.TongBuckChkBox.Checked = True
        design.Button1.PerformClick()
        Dim creases = Folds(), outline = CutOutline()
        ' Each array holds x1, y1, x2, y2 of a crease that must be a two-node fold segment and
        ' must not also appear among the cut's segments.
        For Each crease In {({3.8, 20.9, 4.5, 20.9}), ({7.2, 20.9, 6.5, 20.9}), ({15.5, 15, 17.5, 15}), ({15.5, 14, 17.5, 14})}
            Assert.True(HasSegment(creases, crease(0), crease(1), crease(2), crease(3)))
            Assert.False(HasSegment(outline, crease(0), crease(1), crease(2), crease(3)))
        Next
        Assert.Contains(outline.Curve.Nodes, Function(n) Near(n, 4.6, 21.1))
    End Sub
    ''' <summary>Without the drawing application the window says so and draws nothing.</summary>
    <Fact>
    Public Sub DesignWindow_DrawsNothingWhenTheDrawingApplicationWillNotStart()
        Dim design As BA027_Frm_畚箕盒 = OpenBoxType(Function(b) b.Button64)
        Dim documents As Integer = Corel.Application.Documents.Count
        ' With CorelVer set to this other name, pressing the button must show a message containing
        ' DRAW; Finally restores the usual name even when the assert fails, so later tests still
        ' draw.
        DrawStar1.CorelVer = "CorelDRAW.Application.99"
        Try
            Assert.Contains("DRAW", MessageShownBy(Sub() design.Button1.PerformClick()))
        Finally
            DrawStar1.CorelVer = "CorelDRAW.Application.12"
        End Try
        Assert.Equal(documents, Corel.Application.Documents.Count)
        Assert.Equal(FormWindowState.Normal, design.WindowState)
    End Sub
End Class
