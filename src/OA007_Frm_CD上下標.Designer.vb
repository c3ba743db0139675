<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OA007_Frm_CD上下標
    Inherits frmBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabW = New System.Windows.Forms.Label
        Me.TxtW = New System.Windows.Forms.TextBox
        Me.LabH = New System.Windows.Forms.Label
        Me.TxtH = New System.Windows.Forms.TextBox
        Me.LabS = New System.Windows.Forms.Label
        Me.TxtS = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'LabW
        '
        Me.LabW.Location = New System.Drawing.Point(12, 370)
        Me.LabW.Name = "LabW"
        Me.LabW.Size = New System.Drawing.Size(120, 18)
        Me.LabW.Text = "寬 W (mm)"
        '
        'TxtW
        '
        Me.TxtW.Location = New System.Drawing.Point(138, 367)
        Me.TxtW.Name = "TxtW"
        Me.TxtW.Size = New System.Drawing.Size(80, 21)
        Me.TxtW.Text = "120"
        '
        'LabH
        '
        Me.LabH.Location = New System.Drawing.Point(12, 398)
        Me.LabH.Name = "LabH"
        Me.LabH.Size = New System.Drawing.Size(120, 18)
        Me.LabH.Text = "高 H (mm)"
        '
        'TxtH
        '
        Me.TxtH.Location = New System.Drawing.Point(138, 395)
        Me.TxtH.Name = "TxtH"
        Me.TxtH.Size = New System.Drawing.Size(80, 21)
        Me.TxtH.Text = "120"
        '
        'LabS
        '
        Me.LabS.Location = New System.Drawing.Point(12, 426)
        Me.LabS.Name = "LabS"
        Me.LabS.Size = New System.Drawing.Size(120, 18)
        Me.LabS.Text = "側邊 S (mm)"
        '
        'TxtS
        '
        Me.TxtS.Location = New System.Drawing.Point(138, 423)
        Me.TxtS.Name = "TxtS"
        Me.TxtS.Size = New System.Drawing.Size(80, 21)
        Me.TxtS.Text = "6.5"
        '
        'OA007_Frm_CD上下標
        '
        Me.ClientSize = New System.Drawing.Size(582, 456)
        Me.Controls.Add(Me.LabW)
        Me.Controls.Add(Me.TxtW)
        Me.Controls.Add(Me.LabH)
        Me.Controls.Add(Me.TxtH)
        Me.Controls.Add(Me.LabS)
        Me.Controls.Add(Me.TxtS)
        Me.Name = "OA007_Frm_CD上下標"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabW As System.Windows.Forms.Label
    Friend WithEvents TxtW As System.Windows.Forms.TextBox
    Friend WithEvents LabH As System.Windows.Forms.Label
    Friend WithEvents TxtH As System.Windows.Forms.TextBox
    Friend WithEvents LabS As System.Windows.Forms.Label
    Friend WithEvents TxtS As System.Windows.Forms.TextBox
End Class
