Imports Corel = CorelDRAW.StandIn

''' <summary>
''' The envelope window's types: a W x H body with its flaps round it.
''' </summary>
Public Class EnvelopeTests
    Inherits PaidEditionTest

    ''' <summary>The folds are the edges of the body (x1, y1)-(x2, y2); the left edge only with WithLeft.</summary>
    Private Shared Sub AssertBodyFolds(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal WithLeft As Boolean)
        Dim lines As Corel.Shape = Folds()
        ' The top, right and bottom edges of the body must all be segments of the fold shape.
        Assert.True(HasSegment(lines, x1, y1, x2, y1) AndAlso HasSegment(lines, x2, y1, x2, y2) AndAlso HasSegment(lines, x1, y2, x2, y2))
        ' Assert.Equal is used rather than Assert.True, so a left fold that appears when WithLeft
        ' is False fails just as a missing one does.
        Assert.Equal(WithLeft, HasSegment(lines, x1, y1, x1, y2))
    End Sub

    <Fact>
    Public Sub Western_DrawsFlapsCutInAt45Degrees()
        Dim envelope As BA001_信封 = Forms.BA001_信封
        Dim design As BA034_Frm_西式信封 = OpenDesign(envelope, envelope.Button60, envelope.Button1)
        ' Entered sizes show up divided by ten in the drawing: W 220 gives a body 22 wide (2.5 to
        ' 24.5) and H 110 gives one 11 tall (6.5 to 17.5).
        design.TxtW.Text = "220" : design.TxtH.Text = "110" : design.TxtF.Text = "50"
        design.Button1.PerformClick()
        ' The page ends 1 past the far edges of the cut outline, which starts at 1: 26 + 1 = 27
        ' and 22.5 + 1 = 23.5.
        Assert.Equal({27.0, 23.5}, PageSize())
        ' F 50 makes the top flap run from the body's 17.5 to 22.5. Each side flap is 1.5 wide (1
        ' to 2.5) and the bottom one is 5.5 tall (1 to 6.5).
        Assert.Equal({1.0, 1.0, 26.0, 22.5}, Box(CutOutline()))
        AssertBodyFolds(2.5, 6.5, 24.5, 17.5, True)
        Dim nodes = CutOutline().Curve.Nodes
        ' The 45-degree cut-in moves each top corner inward by the flap height: 2.5 + 5 = 7.5 and
        ' 24.5 - 5 = 19.5, both at y 22.5.
        Assert.Contains(nodes, Function(n) Near(n, 7.5, 22.5))
        Assert.Contains(nodes, Function(n) Near(n, 19.5, 22.5))
        ' This design puts exactly five filled shapes on that layer, so a fill that is added or
        ' lost fails the test.
        Assert.Equal(5, Layer(Global.PribeNia.My.Resources.製稿圖層).Shapes.Where(Function(s) s.Fill.Filled).Count())
    End Sub

    <Fact>
    Public Sub European_DrawsThePointedTopFlap()
        Dim envelope As BA001_信封 = Forms.BA001_信封
        Dim design As BA035_Frm_歐式信封 = OpenDesign(envelope, envelope.Button61, envelope.Button1)
        design.TxtW.Text = "220" : design.TxtH.Text = "110" : design.TxtF.Text = "60"
        design.Button1.PerformClick()
        Assert.Equal({27.0, 24.5}, PageSize())
        Assert.Equal({1.0, 1.0, 26.0, 23.5}, Box(CutOutline()))
        AssertBodyFolds(2.5, 6.5, 24.5, 17.5, True)
        ' One node lies above the top fold at 17.5, and it sits at x 13.5. That is the midpoint of
        ' the body edges 2.5 and 24.5, so the flap comes to a single point. F 60 puts that point
        ' at 23.5.
        Assert.Equal({13.5}, CutOutline().Curve.Nodes.Where(Function(n) n(1) > 17.5).Select(Function(n) Math.Round(n(0), 3)))
    End Sub

    <Fact>
    Public Sub Chinese_DrawsTheGlueFlapOnTheRight()
        Dim envelope As BA001_信封 = Forms.BA001_信封
        Dim design As BA036_Frm_中式信封 = OpenDesign(envelope, envelope.Button62, envelope.Button1)
        ' The body is tall this time: W 110 and H 220 give a body from 1 to 12 across and 4 to 26
        ' up. Its left edge is the outline itself, so there is no left fold.
        design.TxtW.Text = "110" : design.TxtH.Text = "220" : design.TxtF.Text = "40"
        design.Button1.PerformClick()
        Assert.Equal({14.5, 31.0}, PageSize())
        Assert.Equal({1.0, 1.0, 13.5, 30.0}, Box(CutOutline()))
        AssertBodyFolds(1.0, 4.0, 12.0, 26.0, False)
        Dim nodes = CutOutline().Curve.Nodes
        ' The glue flap runs from the body's right edge at 12 out to 13.5. It tapers in by its own
        ' width at each end: 4 + 1.5 = 5.5 and 26 - 1.5 = 24.5.
        Assert.Contains(nodes, Function(n) Near(n, 13.5, 5.5))
        Assert.Contains(nodes, Function(n) Near(n, 13.5, 24.5))
    End Sub
End Class
