' Stand-in for CorelDRAW's documents, pages and layers: see Application.vb.
Namespace CorelDRAW.StandIn

    ''' <summary>A new document has page 1, active, with one layer.</summary>
    Public Class Document
        ''' <summary>
        ''' Unit is only stored in this stub and changes nothing, while in CorelDRAW it sets the
        ''' unit in which the document's automation calls read and return sizes and positions.
        ''' </summary>
        Public Property Unit As Integer
        Public ReadOnly Property MasterPage As New Page(Me)
        Public Property ActivePage As Page
        Friend ReadOnly SelectedShapes As New List(Of Shape)
        Private ReadOnly PageList As New List(Of Page)

        Public Sub New()
            ActivePage = New Page(Me)
            PageList.Add(ActivePage)
        End Sub

        Public ReadOnly Property Pages() As List(Of Page)
            Get
                Return PageList
            End Get
        End Property

        Public ReadOnly Property Pages(ByVal Index As Integer) As Page
            Get
                Return PageList(Index - 1)
            End Get
        End Property

        Public ReadOnly Property ActiveLayer As Layer
            Get
                Return ActivePage.ActiveLayer
            End Get
        End Property

        Public Function CreateCurve() As Curve
            Return New Curve(Nothing)
        End Function

        ''' <summary>Selects the shapes of the given ranges, and only those.</summary>
        Public Sub CreateSelection(ByVal ParamArray Ranges() As ShapeRange)
            SelectedShapes.Clear()
            For Each range As ShapeRange In Ranges
                SelectedShapes.AddRange(range)
            Next
        End Sub
    End Class

    Public Class Page
        Public Property Width As Double
        Public Property Height As Double
        Public Property ActiveLayer As Layer
        Public ReadOnly LayerList As New List(Of Layer)
        Private ReadOnly Doc As Document

        Friend Sub New(ByVal Doc As Document)
            Me.Doc = Doc
            ActiveLayer = CreateLayer("Layer 1")
        End Sub

        ''' <summary>The master page's size is every page's size.</summary>
        Public Sub SetSize(ByVal Width As Double, ByVal Height As Double)
            Me.Width = Width
            Me.Height = Height
        End Sub

        Public Function CreateLayer(ByVal Name As String) As Layer
            Dim result As New Layer(Me, Doc) With {.Name = Name}
            LayerList.Add(result)
            Return result
        End Function

        Public ReadOnly Property Layers(ByVal Name As String) As Layer
            Get
                Dim found As Layer = LayerList.Find(Function(l) l.Name = Name)
                If found Is Nothing Then Throw New ArgumentException("No layer " & Name)
                Return found
            End Get
        End Property

        Public Sub Activate()
            Doc.ActivePage = Me
        End Sub
    End Class

    Public Class Layer
        Public Property Name As String
        Public Property Editable As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Printable As Boolean = True
        Public ReadOnly Shapes As New List(Of Shape)
        Private ReadOnly Page As Page
        Friend ReadOnly Doc As Document

        Friend Sub New(ByVal Page As Page, ByVal Doc As Document)
            Me.Page = Page
            Me.Doc = Doc
        End Sub

        Public Sub Activate()
            Page.ActiveLayer = Me
        End Sub

        Private Function Add(ByVal Kind As String, ByVal ParamArray Points() As Double) As Shape
            Dim result As New Shape(Me, Kind)
            Dim path As SubPath = result.Curve.CreateSubPath(Points(0), Points(1))
            For i As Integer = 2 To Points.Length - 1 Step 2
                path.AppendLineSegment(Points(i), Points(i + 1))
            Next
            Shapes.Add(result)
            result.Report()
            Return result
        End Function

        Public Function CreateLineSegment(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Shape
            Return Add("curve", x1, y1, x2, y2)
        End Function

        Public Function CreateGuide(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Shape
            Return Add("guide", x1, y1, x2, y2)
        End Function

        ''' <summary>
        ''' Font and Size are ignored in this stub, which keeps only the text and one node at (x,
        ''' y), while CorelDRAW applies the font and size to the new text.
        ''' </summary>
        Public Function CreateArtisticText(ByVal x As Double, ByVal y As Double, ByVal Text As String, Optional ByVal Font As String = "", Optional ByVal Size As Double = 0) As Shape
            Dim result As Shape = Add("text", x, y)
            result.Text = Text
            Return result
        End Function

        ''' <summary>A dimension between two snap points; the other arguments set only its looks.</summary>
        Public Function CreateLinearDimension(ByVal Type As Integer, ByVal Point1 As SnapPoint, ByVal Point2 As SnapPoint,
                Optional ByVal TextCentered As Boolean = True, Optional ByVal TextX As Double = 0, Optional ByVal TextY As Double = 0,
                Optional ByVal Style As Integer = 0, Optional ByVal Precision As Integer = 2, Optional ByVal ShowUnits As Boolean = True,
                Optional ByVal Units As Integer = 0, Optional ByVal Placement As Integer = 0, Optional ByVal VerticalText As Boolean = False,
                Optional ByVal BoldText As Boolean = False, Optional ByVal LeadingZero As Boolean = True, Optional ByVal Prefix As String = "",
                Optional ByVal Suffix As String = "", Optional ByVal OutlineWidth As Double = -1, Optional ByVal Arrows As Object = Nothing,
                Optional ByVal OutlineColor As Color = Nothing, Optional ByVal TextFont As String = "", Optional ByVal TextSize As Double = 0,
                Optional ByVal TextColor As Color = Nothing) As Shape
            Return Add("dimension", Point1.X, Point1.Y, Point2.X, Point2.Y)
        End Function

        ''' <summary>
        ''' An ellipse round (CenterX, CenterY), kept as one closed subpath of four curve segments
        ''' through its four extreme points.
        ''' </summary>
        Public Function CreateEllipse2(ByVal CenterX As Double, ByVal CenterY As Double, ByVal Radius1 As Double, ByVal Radius2 As Double,
                Optional ByVal StartAngle As Double = 0, Optional ByVal EndAngle As Double = 0, Optional ByVal Pie As Boolean = False) As Shape
            ' StartAngle, EndAngle and Pie are ignored, and the curve segments get no real control
            ' points, so this stub always gives a closed four-node outline; CorelDRAW draws an arc
            ' or a pie when the angles differ.
            Dim result As New Shape(Me, "ellipse")
            Dim path As SubPath = result.Curve.CreateSubPath(CenterX + Radius1, CenterY)
            path.AppendCurveSegment2(CenterX, CenterY + Radius2, 0, 0, 0, 0)
            path.AppendCurveSegment2(CenterX - Radius1, CenterY, 0, 0, 0, 0)
            path.AppendCurveSegment2(CenterX, CenterY - Radius2, 0, 0, 0, 0)
            path.AppendCurveSegment2(CenterX + Radius1, CenterY, 0, 0, 0, 0)
            path.Closed = True
            Shapes.Add(result)
            result.Report()
            Return result
        End Function

        Public Function SelectableShapes(ByVal Name As String) As ShapeRange
            Return New ShapeRange(Shapes.FindAll(Function(s) s.Name = Name))
        End Function
    End Class
End Namespace
