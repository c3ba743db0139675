''' <summary>
''' Base form that derived drawing forms build on: it wires the buttons, combo box, radio buttons
''' and depth box to empty overridable hooks, and subclasses supply the real work. On load it sets
''' the title and restores the saved combo text, then calls the picture hook. Closing shows the
''' A000_IconMain form again and persists the combo text to user settings. Whenever the combo
''' selection changes or the combo loses focus, its text is translated into the shared CorelVer
''' identifier string.
''' </summary>
Public Class frmBase1
    ''' <summary>
    ''' Backing store for InitFlag, which the load handler clears on every load.
    ''' </summary>
    Private bInitFlag As Boolean

    Private Sub frmBase_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Reset on each load. Derived forms read and set it through InitFlag.
        bInitFlag = False

        Me.Text = DrawStar1.SoftTitle
        ' Restores the text saved by FormClosing, so the last choice carries over between runs.
        Comb_CorelVer.Text = My.Settings.CorelVer

        ' Runs after the title and combo are set, so an override can read them.
        ShowPicture()


    End Sub

    Private Sub frmbase_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        A000_IconMain.Show()

        My.Settings.CorelVer = Comb_CorelVer.Text

        ' Writes the settings to storage; without this the value assigned above would be lost when
        ' the program exits.
        My.Settings.Save()

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        ' Goes through the overridable CloseMe so a derived form can change how it shuts down.
        CloseMe()
    End Sub


    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Go開始繪製()
    End Sub



    ''' <summary>
    ''' Empty in the base; the Button1 click does nothing until a derived form overrides this.
    ''' </summary>
    Public Overridable Sub Go開始繪製()

    End Sub

    Public Overridable Sub EndGo()

    End Sub

    Public Sub New()

        ' An empty LanguageID leaves the UI culture as it is. The culture must be set before
        ' InitializeComponent so that localized resources load in that language.
        If LanguageID = "" Then
        Else
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(LanguageID)
        End If

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

    End Sub


    Public Overridable Sub ShowPicture()

    End Sub


    Public Property InitFlag() As Boolean
        Get
            Return bInitFlag
        End Get
        Set(ByVal value As Boolean)
            bInitFlag = value
        End Set
    End Property


    Private Sub ComboBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Comb_CorelVer.Click

    End Sub

    Private Sub ComboBox1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Comb_CorelVer.LostFocus
        ' Maps the combo text to CorelVer by exact match. For example, "CorelDraw X4" gives the
        ' ".14" suffix, while 2018, 2019 and any unlisted text all give the identifier with no
        ' suffix.
        Select Case Comb_CorelVer.Text
            Case "CorelDraw 12"
                CorelVer = "CorelDRAW.Application.12"
            Case "CorelDraw X3"
                CorelVer = "CorelDRAW.Application.13"
            Case "CorelDraw X4"
                CorelVer = "CorelDRAW.Application.14"
            Case "CorelDraw X5"
                CorelVer = "CorelDRAW.Application.15"
            Case "CorelDraw X8"
                CorelVer = "CorelDRAW.Application.18"
            Case "CorelDraw 2018"
                CorelVer = "CorelDRAW.Application"
            Case "CorelDraw 2019"
                CorelVer = "CorelDRAW.Application"

            Case Else
                CorelVer = "CorelDRAW.Application"
        End Select

    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Comb_CorelVer.SelectedIndexChanged
        ' Repeats the LostFocus mapping so CorelVer is current whether an item is picked from the
        ' list or typed and then left.
        Select Case Comb_CorelVer.Text
            Case "CorelDraw 12"
                CorelVer = "CorelDRAW.Application.12"
            Case "CorelDraw X3"
                CorelVer = "CorelDRAW.Application.13"
            Case "CorelDraw X4"
                CorelVer = "CorelDRAW.Application.14"
            Case "CorelDraw X5"
                CorelVer = "CorelDRAW.Application.15"
            Case "CorelDraw X8"
                CorelVer = "CorelDRAW.Application.18"
            Case "CorelDraw 2018"
                CorelVer = "CorelDRAW.Application"
            Case "CorelDraw 2019"
                CorelVer = "CorelDRAW.Application"

            Case Else
                CorelVer = "CorelDRAW.Application"
        End Select
    End Sub


    Private Sub RadioButtonA4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonA4A.CheckedChanged
        ' The depth box is editable only while A4A is checked.
        Tex_PaperDepthA.Enabled = RadioButtonA4A.Checked
    End Sub

    Private Sub RadioButtonA2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonA2A.CheckedChanged

    End Sub

    Private Sub RadioButtonA3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonA3A.CheckedChanged

    End Sub


    ''' <summary>
    ''' This also handles A2A, A3A and A4A. CheckedChanged fires for both the button being cleared
    ''' and the one being set, so PaperSizeChanged runs twice per switch.
    ''' </summary>
    Private Sub RadioButtonA1A_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonA1A.CheckedChanged, RadioButtonA2A.CheckedChanged, RadioButtonA3A.CheckedChanged, RadioButtonA4A.CheckedChanged


        ' Because of the double firing, overrides should work from the current radio states rather
        ' than from the sender.
        PaperSizeChanged()

    End Sub

    Public Overridable Sub PaperSizeChanged()

    End Sub

    Public Overridable Sub CloseMe()
        ' Close raises FormClosing, which shows this form again and saves the settings.
        A000_IconMain.Show()
        Me.Close()
    End Sub

    Private Sub Tex_PaperDepthA_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Tex_PaperDepthA.TextChanged

        ' Fires on each text change, including every keystroke, so overrides may see partial
        ' input.
        SetPaperSizeChanged()
    End Sub

    Public Overridable Sub SetPaperSizeChanged()

    End Sub

    Private Sub Chk_GuideLine_A_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Chk_GuideLine_A.CheckedChanged

    End Sub

    Private Sub Chk_Dimension_A_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Chk_Dimension_A.CheckedChanged

    End Sub
End Class
