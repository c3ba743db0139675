' Base form that derived drawing forms inherit. It keeps the selected drawing-application version
' in My.Settings and turns the combo text into the CorelVer string. Its buttons, paper-size radio
' buttons and depth box all call empty overridable hooks, which derived forms fill in. Load
' restores the saved combo text and then calls ShowPicture. Closing shows A000_IconMain again and
' saves the selection.
Imports System.Threading
Imports System.Globalization
Public Class frmBase
    ''' <summary>
    ''' Backing field for InitFlag. Load resets it to False, and this class never sets it True, so
    ''' only InitFlag's setter can change it.
    ''' </summary>
    Private bInitFlag As Boolean
    Private Sub frmBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bInitFlag = False
        Me.Text = SoftTitle
        ' Restores the text saved in FormClosing. CorelVer itself is updated only by the combo's
        ' LostFocus and SelectedIndexChanged handlers.
        Comb_CorelVer.Text = My.Settings.CorelVer
        ShowPicture()
    End Sub
    ''' <summary>
    ''' Both the Close button (through CloseMe) and the window's own close box arrive here.
    ''' A000_IconMain is therefore shown again and the setting saved whichever way the form closes.
    ''' </summary>
    Private Sub frmbase_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        A000_IconMain.Show()
        My.Settings.CorelVer = Comb_CorelVer.Text
        My.Settings.Save()
    End Sub
#Region "   關閉前端軟體   "
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        CloseMe()
    End Sub
#End Region
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Go開始繪製 is empty here, so the button does nothing unless a derived form overrides it.
        Go開始繪製()
    End Sub
    Public Overridable Sub Go開始繪製()
    End Sub
    Public Overridable Sub EndGo()
    End Sub

    Public Sub New()
        MyBase.New()
        ' The culture must be set before InitializeComponent so the form loads its resources in
        ' that language. An empty LanguageID leaves the thread's existing culture in place.
        If LanguageID <> "" Then
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(LanguageID)
        End If
        ' 此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
    End Sub
    Public Overridable Sub ShowPicture()
    End Sub
    Public Property InitFlag() As Boolean
        Get
            Return (bInitFlag)
        End Get
        Set(Value As Boolean)
            bInitFlag = Value
        End Set
    End Property
#Region "軟體選擇"
    Private Sub ComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comb_CorelVer.Click

    End Sub
    ''' <summary>
    ''' Covers text typed into the combo, which does not raise SelectedIndexChanged. Known names map
    ''' to numbered strings, e.g. "CorelDraw X4" gives "CorelDRAW.Application.14". The 2018–2020
    ''' names and any unrecognised text fall back to the unnumbered string, the same result
    ''' SelectedIndexChanged gives.
    ''' </summary>
    Private Sub ComboBox1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comb_CorelVer.LostFocus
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
            Case "CorelDraw 2019", "CorelDraw 2020"
                CorelVer = "CorelDRAW.Application"
            Case Else
                CorelVer = "CorelDRAW.Application"
        End Select
    End Sub
    ''' <summary>
    ''' Same mapping for picks from the list. Any name without an explicit case gets the unnumbered
    ''' string.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comb_CorelVer.SelectedIndexChanged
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
            Case Else
                CorelVer = "CorelDRAW.Application"
        End Select
    End Sub
#End Region
#Region "紙張"
    Private Sub RadioButtonA4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonA4A.CheckedChanged
        ' The depth box can be edited only while A4 is selected.
        Tex_PaperDepthA.Enabled = RadioButtonA4A.Checked
    End Sub
    Private Sub RadioButtonA2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonA2A.CheckedChanged
    End Sub
    Private Sub RadioButtonA3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonA3A.CheckedChanged
    End Sub
    ''' <summary>
    ''' Switching sizes raises CheckedChanged on both the old and the new button, so PaperSizeChanged
    ''' runs twice for one change.
    ''' </summary>
    Private Sub RadioButtonA1A_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonA1A.CheckedChanged, RadioButtonA2A.CheckedChanged,
        RadioButtonA3A.CheckedChanged, RadioButtonA4A.CheckedChanged
        PaperSizeChanged()
    End Sub
    Public Overridable Sub PaperSizeChanged()
    End Sub
#End Region
    ''' <summary>
    ''' Me.Close raises FormClosing, which shows A000_IconMain again and saves the setting. An
    ''' override that skips MyBase.CloseMe must close the form itself.
    ''' </summary>
    Public Overridable Sub CloseMe()
        A000_IconMain.Show()
        Me.Close()
    End Sub

    Private Sub Tex_PaperDepthA_TextChanged(sender As Object, e As EventArgs) Handles Tex_PaperDepthA.TextChanged
        ' This fires on every keystroke, so SetPaperSizeChanged can receive empty or partial text.
        SetPaperSizeChanged()
    End Sub
    Public Overridable Sub SetPaperSizeChanged()
    End Sub

    Private Sub Chk_GuideLine_A_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_GuideLine_A.CheckedChanged
    End Sub

    Private Sub Chk_Dimension_A_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Dimension_A.CheckedChanged
    End Sub
End Class
