' Stand-in for CorelDRAW's shapes and curves: see Application.vb.
Namespace CorelDRAW.StandIn

    Public Class Shape
        Public ReadOnly Property Layer As Layer
        Public ReadOnly Property Kind As String
        Public Property Name As String = ""
        Public Property Text As String
        Public ReadOnly Property Curve As Curve
        Public ReadOnly Property Fill As New Fill
        Public ReadOnly Property Outline As New Outline
        ''' <summary>A group's shapes.</summary>
        Public ReadOnly Property Shapes As New List(Of Shape)

        Friend Sub New(ByVal Layer As Layer, ByVal Kind As String)
            Me.Layer = Layer
            Me.Kind = Kind
            Curve = New Curve(Me)
        End Sub

        Public Property Selected As Boolean
            Get
                Return Layer.Doc.SelectedShapes.Contains(Me)
            End Get
            Set(ByVal value As Boolean)
                Layer.Doc.SelectedShapes.Remove(Me)
                If value Then Layer.Doc.SelectedShapes.Add(Me)
            End Set
        End Property

        ''' <summary>Writes the shape's layer, kind, node count and bounding box.</summary>
        Friend Sub Report()
            Dim nodes As List(Of Double()) = Curve.Nodes
            Dim box As String = ""
            If nodes.Count > 0 Then
                box = String.Format(Globalization.CultureInfo.InvariantCulture, " box {0:0.###},{1:0.###} {2:0.###},{3:0.###}",
                    nodes.Min(Function(n) n(0)), nodes.Min(Function(n) n(1)), nodes.Max(Function(n) n(0)), nodes.Max(Function(n) n(1)))
            End If
            Console.WriteLine("CorelDRAW stand-in: {0} {1} {2} nodes{3}", Layer.Name, Kind, nodes.Count, box)
        End Sub
    End Class

    ''' <summary>Shapes picked out of a layer or the selection.</summary>
    Public Class ShapeRange
        Inherits List(Of Shape)

        Public Sub New(ByVal Shapes As IEnumerable(Of Shape))
            MyBase.New(Shapes)
        End Sub

        ''' <summary>The bounding box of the shapes' nodes.</summary>
        Public ReadOnly Property LeftX As Double
            Get
                ' Only the nodes count here, so any bulge of a curve segment beyond its end points
                ' is left out; CorelDRAW's bounds take in the whole drawn shape.
                Return Me.SelectMany(Function(s) s.Curve.Nodes).Min(Function(n) n(0))
            End Get
        End Property

        Public ReadOnly Property RightX As Double
            Get
                Return Me.SelectMany(Function(s) s.Curve.Nodes).Max(Function(n) n(0))
            End Get
        End Property

        Public ReadOnly Property BottomY As Double
            Get
                Return Me.SelectMany(Function(s) s.Curve.Nodes).Min(Function(n) n(1))
            End Get
        End Property

        Public ReadOnly Property TopY As Double
            Get
                Return Me.SelectMany(Function(s) s.Curve.Nodes).Max(Function(n) n(1))
            End Get
        End Property
    End Class

    Public Class Selection
        Private ReadOnly Doc As Document

        Friend Sub New(ByVal Doc As Document)
            Me.Doc = Doc
        End Sub

        ''' <summary>Moves the selected shapes into one group on the first one's layer.</summary>
        Public Function Group() As Shape
            Dim first As Shape = Doc.SelectedShapes(0)
            Dim result As New Shape(first.Layer, "group")
            For Each member As Shape In Doc.SelectedShapes
                member.Layer.Shapes.Remove(member)
                result.Shapes.Add(member)
                result.Curve.SubPaths.AddRange(member.Curve.SubPaths)
            Next
            first.Layer.Shapes.Add(result)
            Doc.SelectedShapes.Clear()
            Doc.SelectedShapes.Add(result)
            result.Report()
            Return result
        End Function
    End Class

    ''' <summary>Subpaths of line and curve segments; a shape's curve reports when it is re-shaped.</summary>
    Public Class Curve
        Public ReadOnly SubPaths As New List(Of SubPath)
        Private ReadOnly Owner As Shape

        Friend Sub New(ByVal Owner As Shape)
            Me.Owner = Owner
        End Sub

        Public Function CreateSubPath(ByVal x As Double, ByVal y As Double) As SubPath
            Dim result As New SubPath
            result.Nodes.Add({x, y})
            SubPaths.Add(result)
            Return result
        End Function

        ''' <summary>
        ''' The stub puts the source's own SubPath objects into this curve, so a later change to one
        ''' shows in the other; CorelDRAW copies the geometry.
        ''' </summary>
        Public Sub CopyAssign(ByVal Source As Curve)
            SubPaths.Clear()
            SubPaths.AddRange(Source.SubPaths)
            If Owner IsNot Nothing Then Owner.Report()
        End Sub

        ''' <summary>Every node of every subpath, as {x, y}.</summary>
        Public ReadOnly Property Nodes As List(Of Double())
            Get
                Return SubPaths.SelectMany(Function(p) p.Nodes).ToList()
            End Get
        End Property
    End Class

    Public Class SubPath
        Public ReadOnly Nodes As New List(Of Double())
        ''' <summary>The number of curve segments among the segments.</summary>
        Public Property CurveSegments As Integer
        Public Property Closed As Boolean

        Public Sub AppendLineSegment(ByVal x As Double, ByVal y As Double)
            Nodes.Add({x, y})
        End Sub

        ''' <summary>A curve segment to (x, y) with its two control points.</summary>
        Public Sub AppendCurveSegment2(ByVal x As Double, ByVal y As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
            Nodes.Add({x, y})
            CurveSegments += 1
        End Sub
    End Class

    Public Class Fill
        Public Property Filled As Boolean
        Public ReadOnly Property UniformColor As New Color With {.Assigned = Sub() Filled = True}

        Public Sub ApplyNoFill()
            Filled = False
        End Sub
    End Class

    Public Class Outline
        Public Property Width As Double
        Public ReadOnly Property Color As New Color

        Public Sub SetProperties(ByVal Width As Double, ByVal Style As Object, ByVal Color As Color, ByVal StartArrow As Object, ByVal EndArrow As Object,
                                 ByVal BehindFill As Boolean, ByVal ScaleWithShape As Boolean, ByVal LineCaps As Integer, ByVal LineJoin As Integer,
                                 ByVal NibAngle As Double, ByVal NibStretch As Integer)
            ' Only the width and the CMYK colour are kept here, and the other arguments are
            ' ignored, whereas CorelDRAW applies them all.
            Me.Width = Width
            Me.Color.CMYKAssign(Color.C, Color.M, Color.Y, Color.K)
        End Sub
    End Class
End Namespace
