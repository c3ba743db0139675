' Stand-in for CorelDRAW's automation objects (CorelDRAW is a host program these machines lack).
' No renderer: it keeps in memory what the program draws through late binding, so that a test or
' a run can read the drawing back, and writes one line to standard output for each shape it is
' given or re-shaped. Only the members the program calls are here.
Imports System.Runtime.InteropServices

Namespace CorelDRAW.StandIn

    ''' <summary>
    ''' The drawing application. As with the real program one application runs: every instance
    ''' that CreateObject makes reaches the same documents.
    ''' </summary>
    <ProgId("CorelDRAW.Application")>
    Public Class Application
        Public Shared ReadOnly Documents As New List(Of Document)
        Private Shared ActiveDoc As Document
        Private Shared ReadOnly TheWindow As New Window

        ''' <summary>The document that the last CreateDocument made.</summary>
        Public Shared ReadOnly Property Current As Document
            Get
                Return ActiveDoc
            End Get
        End Property

        Public Property Unit As Integer

        Public Function CreateDocument() As Document
            ActiveDoc = New Document
            Documents.Add(ActiveDoc)
            Return ActiveDoc
        End Function

        Public ReadOnly Property ActiveDocument As Document
            Get
                Return ActiveDoc
            End Get
        End Property

        Public ReadOnly Property ActivePage As Page
            Get
                Return ActiveDoc.ActivePage
            End Get
        End Property

        Public ReadOnly Property ActiveLayer As Layer
            Get
                Return ActiveDoc.ActiveLayer
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return TheWindow
            End Get
        End Property

        Public ReadOnly Property ActiveSelection As Selection
            Get
                Return New Selection(ActiveDoc)
            End Get
        End Property

        Public ReadOnly Property ActiveSelectionRange As ShapeRange
            Get
                Return New ShapeRange(ActiveDoc.SelectedShapes)
            End Get
        End Property

        Public Function CreateSnapPoint(ByVal x As Double, ByVal y As Double) As SnapPoint
            Return New SnapPoint With {.X = x, .Y = y}
        End Function

        Public Function CreateCMYKColor(ByVal C As Integer, ByVal M As Integer, ByVal Y As Integer, ByVal K As Integer) As Color
            Dim result As New Color
            result.CMYKAssign(C, M, Y, K)
            Return result
        End Function

        ''' <summary>Outline styles and arrow heads are kept by their number.</summary>
        Public ReadOnly Property OutlineStyles(ByVal Index As Integer) As Integer
            Get
                Return Index
            End Get
        End Property

        Public ReadOnly Property ArrowHeads(ByVal Index As Integer) As Integer
            Get
                Return Index
            End Get
        End Property
    End Class

    <ProgId("CorelDRAW.Application.12")>
    Public Class Application12
        Inherits Application
    End Class

    <ProgId("CorelDRAW.Application.13")>
    Public Class Application13
        Inherits Application
    End Class

    <ProgId("CorelDRAW.Application.14")>
    Public Class Application14
        Inherits Application
    End Class

    <ProgId("CorelDRAW.Application.15")>
    Public Class Application15
        Inherits Application
    End Class

    <ProgId("CorelDRAW.Application.18")>
    Public Class Application18
        Inherits Application
    End Class

    Public Class Window
        Public Property FullScreen As Boolean
        Public ReadOnly Property ActiveView As New View
    End Class

    Public Class View
        Public Property FitToPage As Boolean

        Public Sub ToFitPage()
            FitToPage = True
        End Sub
    End Class

    Public Class SnapPoint
        Public Property X As Double
        Public Property Y As Double
    End Class

    Public Class Color
        Public Property C As Integer
        Public Property M As Integer
        Public Property Y As Integer
        Public Property K As Integer
        Friend Assigned As Action

        Public Sub CMYKAssign(ByVal C As Integer, ByVal M As Integer, ByVal Y As Integer, ByVal K As Integer)
            Me.C = C : Me.M = M : Me.Y = Y : Me.K = K
            If Assigned IsNot Nothing Then Assigned()
        End Sub

        Public Overrides Function ToString() As String
            Return String.Format("CMYK({0},{1},{2},{3})", C, M, Y, K)
        End Function
    End Class
End Namespace
