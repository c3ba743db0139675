<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GA004_Frm_隔板襯底
    Inherits frmBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabL = New System.Windows.Forms.Label
        Me.TxtL = New System.Windows.Forms.TextBox
        Me.LabW = New System.Windows.Forms.Label
        Me.TxtW = New System.Windows.Forms.TextBox
        Me.LabH = New System.Windows.Forms.Label
        Me.TxtH = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'LabL
        '
        Me.LabL.Location = New System.Drawing.Point(12, 370)
        Me.LabL.Name = "LabL"
        Me.LabL.Size = New System.Drawing.Size(120, 18)
        Me.LabL.Text = "長 L (mm)"
        '
        'TxtL
        '
        Me.TxtL.Location = New System.Drawing.Point(138, 367)
        Me.TxtL.Name = "TxtL"
        Me.TxtL.Size = New System.Drawing.Size(80, 21)
        '
        'LabW
        '
        Me.LabW.Location = New System.Drawing.Point(12, 398)
        Me.LabW.Name = "LabW"
        Me.LabW.Size = New System.Drawing.Size(120, 18)
        Me.LabW.Text = "寬 W (mm)"
        '
        'TxtW
        '
        Me.TxtW.Location = New System.Drawing.Point(138, 395)
        Me.TxtW.Name = "TxtW"
        Me.TxtW.Size = New System.Drawing.Size(80, 21)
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
        'GA004_Frm_隔板襯底
        '
        Me.ClientSize = New System.Drawing.Size(582, 456)
        Me.Controls.Add(Me.LabL)
        Me.Controls.Add(Me.TxtL)
        Me.Controls.Add(Me.LabW)
        Me.Controls.Add(Me.TxtW)
        Me.Controls.Add(Me.LabH)
        Me.Controls.Add(Me.TxtH)
        Me.Name = "GA004_Frm_隔板襯底"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabL As System.Windows.Forms.Label
    Friend WithEvents TxtL As System.Windows.Forms.TextBox
    Friend WithEvents LabW As System.Windows.Forms.Label
    Friend WithEvents TxtW As System.Windows.Forms.TextBox
    Friend WithEvents LabH As System.Windows.Forms.Label
    Friend WithEvents TxtH As System.Windows.Forms.TextBox
End Class
