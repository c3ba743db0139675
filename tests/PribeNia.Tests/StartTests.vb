<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The start and the box-carton category window (BA001_外箱), as the program joins them.
''' </summary>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit constructs the class for each test, so every test starts in the trial edition with no
    ''' saved settings. This state is shared between tests, which is why the assembly turns off
    ''' parallel tests.
    ''' </summary>
    Public Sub New()
        DrawStar1.SoftFunction = SubSoftFunction.體驗版
        DeleteSettings()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Settings are removed again and every form is closed, so nothing carries over into the
        ' next test.
        DeleteSettings()
        CloseAll()
    End Sub

    Private Shared Sub DeleteSettings()
        ' DeleteSetting raises ArgumentException when the section does not exist, as happens when
        ' a test saved nothing. That case is ignored.
        Try
            DeleteSetting("PribeNia", "DrawStarSet")
        Catch ex As ArgumentException
        End Try
    End Sub

    <Fact>
    Public Sub Main_ShowsTheMainWindowAndEndsWhenItCloses()
        Dim shown As Boolean = False
        ' Application.Idle fires once Main's message loop has gone idle with the main window up.
        ' The handler records whether that window is visible and then closes it, which lets Main
        ' return.
        Dim idle As EventHandler = Sub(s, e)
                                       shown = Global.PribeNia.My.MyProject.Forms.A000_IconMain.Visible
                                       Global.PribeNia.My.MyProject.Forms.A000_IconMain.Close()
                                   End Sub
        AddHandler Application.Idle, idle
        Try
            mainModule.Main()
        Finally
            ' The handler is removed in Finally so it cannot fire during later tests, even if Main
            ' throws.
            RemoveHandler Application.Idle, idle
        End Try
        Assert.True(shown)
    End Sub

    <Fact>
    Public Sub CategoryLoad_FallsBackToDefaultColoursOnlyWhenAllAreZero()
        Dim carton As New BA001_外箱
        carton.Show()
        ' With every setting deleted, each colour reads zero, so the defaults apply: knife cyan
        ' 100 and yellow 100, line black 100, and knife width 0.2.
        Assert.Equal({100, 0, 100, 0}, {DrawStar1.KnifeC, DrawStar1.KnifeM, DrawStar1.KnifeY, DrawStar1.KnifeK})
        Assert.Equal({0, 0, 0, 100}, {DrawStar1.KlineC, DrawStar1.KlineM, DrawStar1.KlineY, DrawStar1.KlineK})
        Assert.Equal(0.2F, DrawStar1.KnifeWidth)
        ' The next window is a new instance, so its load runs again and picks up the settings
        ' saved below.
        carton.Dispose()

        ' Only magenta is set. Because the knife colour is no longer all zero, no default is mixed
        ' in, and cyan and yellow stay at 0.
        SaveSetting("PribeNia", "DrawStarSet", "Knife_M", "60")
        SaveSetting("PribeNia", "DrawStarSet", "Line_LineWidth", "0.5")
        carton = New BA001_外箱
        carton.Show()
        Assert.Equal({0, 60, 0, 0}, {DrawStar1.KnifeC, DrawStar1.KnifeM, DrawStar1.KnifeY, DrawStar1.KnifeK})
        ' The saved line width of 0.5 takes the place of the default width.
        Assert.Equal(0.5F, DrawStar1.KlineWidth)
    End Sub

    <Fact>
    Public Sub CategoryWindow_HidesTheOpenButtonFromTrialUsers()
        Dim carton As New BA001_外箱
        carton.Show()
        ' The list holds 69 types, but the open button stays hidden in the trial edition set by
        ' the constructor.
        Assert.Equal(69, carton.ListBox1.Items.Count)
        Assert.False(carton.Button1.Visible)
    End Sub

    <Fact>
    Public Sub PaidEdition_OpensTheCartonDesignWindowAndReturns()
        DrawStar1.SoftFunction = SubSoftFunction.一般版
        ' The default instances are used, so the design window fetched below is the one the open
        ' button showed.
        Dim carton As BA001_外箱 = Global.PribeNia.My.MyProject.Forms.BA001_外箱
        carton.Show()
        ' Button60 picks a type, then Button1 opens that type's design window and hides this one.
        carton.Button60.PerformClick()
        carton.Button1.PerformClick()
        Dim design As BA023_Frm_外箱 = Global.PribeNia.My.MyProject.Forms.BA023_Frm_外箱
        Assert.True(design.Visible)
        Assert.False(carton.Visible)
        ' The design window is titled and set up for type A1, the type that was picked.
        Assert.Equal(Global.PribeNia.My.Resources.外箱A1型, design.Text)
        Assert.True(design.RadioA1.Checked)
        ' Button2 on the design window hides it and shows the category window again.
        design.Button2.PerformClick()
        Assert.True(carton.Visible)
        Assert.False(design.Visible)
    End Sub

    <Fact>
    Public Sub CategoryWindow_StaysShownWhenOpenIsClickedBeforeAType()
        DrawStar1.SoftFunction = SubSoftFunction.一般版
        DrawStar1.SoftTitle = ""
        For Each category As Form In {New BA001_書本, New BA001_信封, New BA001_卷宗夾, New BA001_其他稿件}
            category.Show()
            ' Controls.Find searches nested containers too, and Single fails if the name is
            ' missing or appears more than once.
            Dim open As Button = category.Controls.Find("Button1", True).Single()
            ' Clicking open before any type is picked must leave the window shown. Passing
            ' category.Name as the message tells which window failed.
            open.PerformClick()
            Assert.True(category.Visible, category.Name)
            ' Once Button60 has picked a type, the same open button hides the window.
            CType(category.Controls.Find("Button60", True).Single(), Button).PerformClick()
            open.PerformClick()
            Assert.False(category.Visible, category.Name)
        Next
    End Sub
End Class
