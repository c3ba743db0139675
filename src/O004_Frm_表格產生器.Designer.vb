<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class O004_Frm_表格產生器
    Inherits frmBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabR = New System.Windows.Forms.Label
        Me.TxtR = New System.Windows.Forms.TextBox
        Me.LabC = New System.Windows.Forms.Label
        Me.TxtC = New System.Windows.Forms.TextBox
        Me.LabCW = New System.Windows.Forms.Label
        Me.TxtCW = New System.Windows.Forms.TextBox
        Me.LabCH = New System.Windows.Forms.Label
        Me.TxtCH = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'LabR
        '
        Me.LabR.Location = New System.Drawing.Point(12, 370)
        Me.LabR.Name = "LabR"
        Me.LabR.Size = New System.Drawing.Size(120, 18)
        Me.LabR.Text = "列數 R"
        '
        'TxtR
        '
        Me.TxtR.Location = New System.Drawing.Point(138, 367)
        Me.TxtR.Name = "TxtR"
        Me.TxtR.Size = New System.Drawing.Size(80, 21)
        '
        'LabC
        '
        Me.LabC.Location = New System.Drawing.Point(12, 398)
        Me.LabC.Name = "LabC"
        Me.LabC.Size = New System.Drawing.Size(120, 18)
        Me.LabC.Text = "欄數 C"
        '
        'TxtC
        '
        Me.TxtC.Location = New System.Drawing.Point(138, 395)
        Me.TxtC.Name = "TxtC"
        Me.TxtC.Size = New System.Drawing.Size(80, 21)
        '
        'LabCW
        '
        Me.LabCW.Location = New System.Drawing.Point(12, 426)
        Me.LabCW.Name = "LabCW"
        Me.LabCW.Size = New System.Drawing.Size(120, 18)
        Me.LabCW.Text = "格寬 CW (mm)"
        '
        'TxtCW
        '
        Me.TxtCW.Location = New System.Drawing.Point(138, 423)
        Me.TxtCW.Name = "TxtCW"
        Me.TxtCW.Size = New System.Drawing.Size(80, 21)
        '
        'LabCH
        '
        Me.LabCH.Location = New System.Drawing.Point(12, 454)
        Me.LabCH.Name = "LabCH"
        Me.LabCH.Size = New System.Drawing.Size(120, 18)
        Me.LabCH.Text = "格高 CH (mm)"
        '
        'TxtCH
        '
        Me.TxtCH.Location = New System.Drawing.Point(138, 451)
        Me.TxtCH.Name = "TxtCH"
        Me.TxtCH.Size = New System.Drawing.Size(80, 21)
        '
        'O004_Frm_表格產生器
        '
        Me.ClientSize = New System.Drawing.Size(582, 484)
        Me.Controls.Add(Me.LabR)
        Me.Controls.Add(Me.TxtR)
        Me.Controls.Add(Me.LabC)
        Me.Controls.Add(Me.TxtC)
        Me.Controls.Add(Me.LabCW)
        Me.Controls.Add(Me.TxtCW)
        Me.Controls.Add(Me.LabCH)
        Me.Controls.Add(Me.TxtCH)
        Me.Name = "O004_Frm_表格產生器"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabR As System.Windows.Forms.Label
    Friend WithEvents TxtR As System.Windows.Forms.TextBox
    Friend WithEvents LabC As System.Windows.Forms.Label
    Friend WithEvents TxtC As System.Windows.Forms.TextBox
    Friend WithEvents LabCW As System.Windows.Forms.Label
    Friend WithEvents TxtCW As System.Windows.Forms.TextBox
    Friend WithEvents LabCH As System.Windows.Forms.Label
    Friend WithEvents TxtCH As System.Windows.Forms.TextBox
End Class
