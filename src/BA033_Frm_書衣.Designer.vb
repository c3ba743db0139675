<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BA033_Frm_書衣
    Inherits frmBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabW = New System.Windows.Forms.Label
        Me.TxtW = New System.Windows.Forms.TextBox
        Me.LabH = New System.Windows.Forms.Label
        Me.TxtH = New System.Windows.Forms.TextBox
        Me.LabT = New System.Windows.Forms.Label
        Me.TxtT = New System.Windows.Forms.TextBox
        Me.LabF = New System.Windows.Forms.Label
        Me.TxtF = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'LabW
        '
        Me.LabW.Location = New System.Drawing.Point(12, 370)
        Me.LabW.Name = "LabW"
        Me.LabW.Size = New System.Drawing.Size(120, 18)
        Me.LabW.Text = "封面寬 W (mm)"
        '
        'TxtW
        '
        Me.TxtW.Location = New System.Drawing.Point(138, 367)
        Me.TxtW.Name = "TxtW"
        Me.TxtW.Size = New System.Drawing.Size(80, 21)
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
        '
        'LabT
        '
        Me.LabT.Location = New System.Drawing.Point(12, 426)
        Me.LabT.Name = "LabT"
        Me.LabT.Size = New System.Drawing.Size(120, 18)
        Me.LabT.Text = "書背厚 T (mm)"
        '
        'TxtT
        '
        Me.TxtT.Location = New System.Drawing.Point(138, 423)
        Me.TxtT.Name = "TxtT"
        Me.TxtT.Size = New System.Drawing.Size(80, 21)
        '
        'LabF
        '
        Me.LabF.Location = New System.Drawing.Point(12, 454)
        Me.LabF.Name = "LabF"
        Me.LabF.Size = New System.Drawing.Size(120, 18)
        Me.LabF.Text = "折口寬 F (mm)"
        '
        'TxtF
        '
        Me.TxtF.Location = New System.Drawing.Point(138, 451)
        Me.TxtF.Name = "TxtF"
        Me.TxtF.Size = New System.Drawing.Size(80, 21)
        '
        'BA033_Frm_書衣
        '
        Me.ClientSize = New System.Drawing.Size(582, 484)
        Me.Controls.Add(Me.LabW)
        Me.Controls.Add(Me.TxtW)
        Me.Controls.Add(Me.LabH)
        Me.Controls.Add(Me.TxtH)
        Me.Controls.Add(Me.LabT)
        Me.Controls.Add(Me.TxtT)
        Me.Controls.Add(Me.LabF)
        Me.Controls.Add(Me.TxtF)
        Me.Name = "BA033_Frm_書衣"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabW As System.Windows.Forms.Label
    Friend WithEvents TxtW As System.Windows.Forms.TextBox
    Friend WithEvents LabH As System.Windows.Forms.Label
    Friend WithEvents TxtH As System.Windows.Forms.TextBox
    Friend WithEvents LabT As System.Windows.Forms.Label
    Friend WithEvents TxtT As System.Windows.Forms.TextBox
    Friend WithEvents LabF As System.Windows.Forms.Label
    Friend WithEvents TxtF As System.Windows.Forms.TextBox
End Class
