<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GA005_Frm_手提袋
    Inherits frmBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabW = New System.Windows.Forms.Label
        Me.TxtW = New System.Windows.Forms.TextBox
        Me.LabD = New System.Windows.Forms.Label
        Me.TxtD = New System.Windows.Forms.TextBox
        Me.LabH = New System.Windows.Forms.Label
        Me.TxtH = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'LabW
        '
        Me.LabW.Location = New System.Drawing.Point(12, 370)
        Me.LabW.Name = "LabW"
        Me.LabW.Size = New System.Drawing.Size(120, 18)
        Me.LabW.Text = "正面寬 W (mm)"
        '
        'TxtW
        '
        Me.TxtW.Location = New System.Drawing.Point(138, 367)
        Me.TxtW.Name = "TxtW"
        Me.TxtW.Size = New System.Drawing.Size(80, 21)
        '
        'LabD
        '
        Me.LabD.Location = New System.Drawing.Point(12, 398)
        Me.LabD.Name = "LabD"
        Me.LabD.Size = New System.Drawing.Size(120, 18)
        Me.LabD.Text = "側面寬 D (mm)"
        '
        'TxtD
        '
        Me.TxtD.Location = New System.Drawing.Point(138, 395)
        Me.TxtD.Name = "TxtD"
        Me.TxtD.Size = New System.Drawing.Size(80, 21)
        '
        'LabH
        '
        Me.LabH.Location = New System.Drawing.Point(12, 426)
        Me.LabH.Name = "LabH"
        Me.LabH.Size = New System.Drawing.Size(120, 18)
        Me.LabH.Text = "高 H (mm)"
        '
        'TxtH
        '
        Me.TxtH.Location = New System.Drawing.Point(138, 423)
        Me.TxtH.Name = "TxtH"
        Me.TxtH.Size = New System.Drawing.Size(80, 21)
        '
        'GA005_Frm_手提袋
        '
        Me.ClientSize = New System.Drawing.Size(582, 456)
        Me.Controls.Add(Me.LabW)
        Me.Controls.Add(Me.TxtW)
        Me.Controls.Add(Me.LabD)
        Me.Controls.Add(Me.TxtD)
        Me.Controls.Add(Me.LabH)
        Me.Controls.Add(Me.TxtH)
        Me.Name = "GA005_Frm_手提袋"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabW As System.Windows.Forms.Label
    Friend WithEvents TxtW As System.Windows.Forms.TextBox
    Friend WithEvents LabD As System.Windows.Forms.Label
    Friend WithEvents TxtD As System.Windows.Forms.TextBox
    Friend WithEvents LabH As System.Windows.Forms.Label
    Friend WithEvents TxtH As System.Windows.Forms.TextBox
End Class
