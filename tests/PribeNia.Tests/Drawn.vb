Imports Corel = CorelDRAW.StandIn

''' <summary>
''' Reading back what the design windows drew into the CorelDRAW stand-in.
''' </summary>
Friend Module Drawn
    Friend ReadOnly Property Forms As Global.PribeNia.My.MyProject.MyForms
        Get
            Return Global.PribeNia.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Shows a category window, picks a type and opens its design window.</summary>
    Friend Function OpenDesign(ByVal Category As Form, ByVal TypeButton As Button, ByVal OpenButton As Button) As frmBase
        Category.Show()
        TypeButton.PerformClick()
        OpenButton.PerformClick()
        Return Application.OpenForms.OfType(Of frmBase)().Single(Function(f) f.Visible)
    End Function

    Friend Function Layer(ByVal Name As String) As Corel.Layer
        Return Corel.Application.Current.Pages(1).Layers(Name)
    End Function

    ''' <summary>The layer's shapes, with a group's shapes in place of the group.</summary>
    Friend Function ShapesOn(ByVal Name As String) As List(Of Corel.Shape)
        Return Layer(Name).Shapes.SelectMany(Function(s) If(s.Kind = "group", s.Shapes, New List(Of Corel.Shape) From {s})).ToList()
    End Function

    Friend Function Box(ByVal s As Corel.Shape) As Double()
        Dim nodes = s.Curve.Nodes
        Return {Math.Round(nodes.Min(Function(n) n(0)), 3), Math.Round(nodes.Min(Function(n) n(1)), 3),
                Math.Round(nodes.Max(Function(n) n(0)), 3), Math.Round(nodes.Max(Function(n) n(1)), 3)}
    End Function

    ''' <summary>The cut outline: the one shape in the cutting-line colour.</summary>
    Friend Function CutOutline() As Corel.Shape
        Return ShapesOn(Global.PribeNia.My.Resources.尺寸台紙).Single(Function(s) s.Kind = "curve" AndAlso s.Outline.Color.C = 100 AndAlso s.Outline.Color.Y = 100)
    End Function

    Friend Function Folds() As Corel.Shape
        Return ShapesOn(Global.PribeNia.My.Resources.尺寸台紙).Single(Function(s) s.Name = "Dstr_Boxk_Line")
    End Function

    ''' <summary>The x of each fold, in the order drawn.</summary>
    Friend Function FoldXs() As Double()
        Return Folds().Curve.SubPaths.Select(Function(p) Math.Round(p.Nodes(0)(0), 3)).ToArray()
    End Function

    Friend Function PageSize() As Double()
        Dim page = Corel.Application.Current.MasterPage
        Return {Math.Round(page.Width, 3), Math.Round(page.Height, 3)}
    End Function

    ''' <summary>Whether the shape has a two-node subpath between the two points, either way round.</summary>
    Friend Function HasSegment(ByVal Shape As Corel.Shape, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Boolean
        Return Shape.Curve.SubPaths.Any(Function(p) p.Nodes.Count = 2 AndAlso
            ((Near(p.Nodes(0), x1, y1) AndAlso Near(p.Nodes(1), x2, y2)) OrElse (Near(p.Nodes(0), x2, y2) AndAlso Near(p.Nodes(1), x1, y1))))
    End Function

    Friend Function Near(ByVal Node As Double(), ByVal x As Double, ByVal y As Double) As Boolean
        Return Math.Abs(Node(0) - x) < 0.001 AndAlso Math.Abs(Node(1) - y) < 0.001
    End Function

    ''' <summary>
    ''' Runs Action, answering the message box it shows; returns the box's text, Nothing when none
    ''' showed. (Mono's message box keeps its text in the field msgbox_text.)
    ''' </summary>
    Friend Function MessageShownBy(ByVal Action As Action) As String
        Dim text As String = Nothing
        Dim idle As EventHandler = Sub(sender, e)
                                       Dim box As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                       If box Is Nothing Then Return
                                       text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                       box.Close()
                                   End Sub
        AddHandler Application.Idle, idle
        Try
            Action()
        Finally
            RemoveHandler Application.Idle, idle
        End Try
        Return text
    End Function

    ''' <summary>Closes every window and puts the edition back to the trial.</summary>
    Friend Sub CloseAll()
        DrawStar1.SoftFunction = SubSoftFunction.體驗版
        For Each f As Form In New ArrayList(Application.OpenForms)
            f.Dispose()
        Next
    End Sub
End Module

''' <summary>
''' Tests that start behind the edition check with a paid edition set, and close every window after.
''' </summary>
Public MustInherit Class PaidEditionTest
    Implements IDisposable

    Protected Sub New()
        DrawStar1.SoftFunction = SubSoftFunction.一般版
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class
