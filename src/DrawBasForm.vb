''' <summary>
''' Base window for the drawing forms; its overridable hooks for drawing, picture display, size
''' calculation, paper-size change and ending do nothing here, so derived forms supply that work. On
''' load it clears the init flag, sets the title, restores the saved version text into the combo and
''' then calls ShowPicture. Choosing a version maps the combo text to the ID string kept in
''' CorelVer. Closing shows the main icon form again and saves the combo text to settings.
''' </summary>
Public Class DrawBasForm
#Region "關閉、開始繪製"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        My.Forms.A000_IconMain.Show()
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only forwards to the hook, so the button does nothing unless a derived form overrides
        ' it.
        Go開始繪製()
    End Sub
    Public Overridable Sub Go開始繪製()
    End Sub
    Public Overridable Sub CloseMe()
        My.Forms.A000_IconMain.Show()
        Me.Close()
    End Sub
    Public Overridable Sub EndGo()
    End Sub

#End Region
    Public Sub New()
        ' The culture is set before InitializeComponent so controls load resources in that
        ' language; an empty ID keeps the thread's current culture.
        If LanguageID <> "" Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(LanguageID)
        End If

        InitializeComponent()
    End Sub
    Public Overridable Sub PaperSizeChanged()
    End Sub
#Region "關閉程式"

    Private Sub frmbase_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        My.Forms.A000_IconMain.Show()
        My.Settings.CorelVer = Me.Comb_CorelVer.Text
        My.Settings.Save()
    End Sub

#End Region
    Private bInitFlag As Boolean
    Public Property InitFlag() As Boolean

        Set(ByVal Value As Boolean)
            bInitFlag = Value
        End Set
        Get
            InitFlag = bInitFlag
        End Get

    End Property
    Public Overridable Sub ShowPicture()
    End Sub

    ''' <summary>
    ''' With an empty body the base version returns the default False.
    ''' </summary>
    Public Overridable Function 尺寸計算() As Boolean

    End Function

    Private Sub DrawBasForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bInitFlag = False
        Me.Text = SoftTitle
        Me.Comb_CorelVer.Text = My.Settings.CorelVer
        ShowPicture()
    End Sub

#Region "選擇 Corel 版本"

    Private Sub Comb_CorelVer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comb_CorelVer.SelectedIndexChanged
        Dim o As String
        o = Comb_CorelVer.Text
        ' Only three exact combo texts are matched; any other text leaves CorelVer as it was.
        If o = "CorelDraw 12" Then
            CorelVer = "CorelDRAW.Application.12"
        ElseIf o = "CorelDraw X3" Then
            CorelVer = "CorelDRAW.Application.13"
        ElseIf o = "CorelDraw X4" Then
            CorelVer = "CorelDRAW.Application.14"
        End If
    End Sub
#End Region

#Region "選用紙張大小"

    Private Sub RadioButtonA4A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonA4A.CheckedChanged
        ' The depth box is usable only while this option is checked.
        Me.Tex_PaperDepthA.Enabled = Me.RadioButtonA4A.Checked
    End Sub

#End Region
End Class
