Imports Corel = CorelDRAW.StandIn

''' <summary>
''' The design windows, opened as a user opens them, draw into the CorelDRAW stand-in.
''' </summary>
Public Class DrawingTests
    Implements IDisposable

    Public Sub New()
        DrawStar1.SoftFunction = SubSoftFunction.一般版
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DrawStar1.SoftFunction = SubSoftFunction.體驗版
        For Each f As Form In New ArrayList(Application.OpenForms)
            f.Dispose()
        Next
    End Sub

    Private Shared ReadOnly Property Forms As Global.PribeNia.My.MyProject.MyForms
        Get
            Return Global.PribeNia.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Opens a type from the box-type window and returns the design window it shows.</summary>
    Private Shared Function OpenBoxType(ByVal TypeButton As Func(Of BA000_Box, Button)) As frmBase
        Dim box As BA000_Box = Forms.BA000_Box
        box.Show()
        TypeButton(box).PerformClick()
        box.Button1.PerformClick()
        Return Application.OpenForms.OfType(Of frmBase)().Single(Function(f) f.Visible)
    End Function

    Private Shared Function Layer(ByVal Name As String) As Corel.Layer
        Return Corel.Application.Current.Pages(1).Layers(Name)
    End Function

    ''' <summary>The layer's shapes, with a group's shapes in place of the group.</summary>
    Private Shared Function ShapesOn(ByVal Name As String) As List(Of Corel.Shape)
        Return Layer(Name).Shapes.SelectMany(Function(s) If(s.Kind = "group", s.Shapes, New List(Of Corel.Shape) From {s})).ToList()
    End Function

    Private Shared Function Box(ByVal s As Corel.Shape) As Double()
        Dim nodes = s.Curve.Nodes
        Return {Math.Round(nodes.Min(Function(n) n(0)), 3), Math.Round(nodes.Min(Function(n) n(1)), 3),
                Math.Round(nodes.Max(Function(n) n(0)), 3), Math.Round(nodes.Max(Function(n) n(1)), 3)}
    End Function

    <Fact>
    Public Sub DustpanBox_DrawsItsOutlineAndFolds()
        Dim design As BA027_Frm_畚箕盒 = OpenBoxType(Function(b) b.Button64)
        design.txtSW.Text = "100" : design.txtSH.Text = "40" : design.TxtSD.Text = "60"
        design.Button1.PerformClick()
        Dim page = Corel.Application.Current.MasterPage
        Assert.Equal({20.0, 12.0}, {page.Width, page.Height})
        Dim shapes = ShapesOn(Global.PribeNia.My.Resources.尺寸台紙)
        Dim cut = shapes.Single(Function(s) s.Outline.Color.C = 100 AndAlso s.Outline.Color.Y = 100)
        Assert.Equal({1.0, 1.0, 19.0, 11.0}, Box(cut))
        Assert.Contains(shapes, Function(s) s.Name = "Dstr_Boxk_Line" AndAlso s.Outline.Color.K = 100)
    End Sub

    ''' <summary>The cut outline: the one shape in the cutting-line colour.</summary>
    Private Shared Function CutOutline() As Corel.Shape
        Return ShapesOn(Global.PribeNia.My.Resources.尺寸台紙).Single(Function(s) s.Kind = "curve" AndAlso s.Outline.Color.C = 100 AndAlso s.Outline.Color.Y = 100)
    End Function

    Private Shared Function Folds() As Corel.Shape
        Return ShapesOn(Global.PribeNia.My.Resources.尺寸台紙).Single(Function(s) s.Name = "Dstr_Boxk_Line")
    End Function

    Private Shared Function PageSize() As Double()
        Dim page = Corel.Application.Current.MasterPage
        Return {Math.Round(page.Width, 3), Math.Round(page.Height, 3)}
    End Function

    <Fact>
    Public Sub DustpanBoxII_DrawsItsOutlineAndFolds()
        Dim design As BA028_Frm_本稽盒2 = OpenBoxType(Function(b) b.Button65)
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
        Assert.NotEmpty(Layer(Global.PribeNia.My.Resources.裁切線).Shapes)
        Assert.Contains(Layer(Global.PribeNia.My.Resources.製稿圖層).Shapes, Function(s) s.Fill.Filled)

        design = OpenBoxType(Function(b) b.Button63)
        design.Chk_Buld_A.Checked = False
        design.Chk_GuideLine_A.Checked = False
        design.Chk_CutLine_A.Checked = False
        design.Button1.PerformClick()
        Assert.Empty(Layer(Global.PribeNia.My.Resources.製稿圖層).Shapes)
        Assert.Empty(Layer(Global.PribeNia.My.Resources.裁切線).Shapes)
        Assert.Equal(2, Layer(Global.PribeNia.My.Resources.尺寸台紙).Shapes.Count)
    End Sub
End Class
