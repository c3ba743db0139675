<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OA001_Frm_摺頁型錄
    Inherits frmBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabW = New System.Windows.Forms.Label
        Me.TxtW = New System.Windows.Forms.TextBox
        Me.LabH = New System.Windows.Forms.Label
        Me.TxtH = New System.Windows.Forms.TextBox
        Me.LabN = New System.Windows.Forms.Label
        Me.TxtN = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'LabW
        '
        Me.LabW.Location = New System.Drawing.Point(12, 370)
        Me.LabW.Name = "LabW"
        Me.LabW.Size = New System.Drawing.Size(120, 18)
        Me.LabW.Text = "每頁寬 W (mm)"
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
        'LabN
        '
        Me.LabN.Location = New System.Drawing.Point(12, 426)
        Me.LabN.Name = "LabN"
        Me.LabN.Size = New System.Drawing.Size(120, 18)
        Me.LabN.Text = "頁數 N"
        '
        'TxtN
        '
        Me.TxtN.Location = New System.Drawing.Point(138, 423)
        Me.TxtN.Name = "TxtN"
        Me.TxtN.Size = New System.Drawing.Size(80, 21)
        '
        'OA001_Frm_摺頁型錄
        '
        Me.ClientSize = New System.Drawing.Size(582, 456)
        Me.Controls.Add(Me.LabW)
        Me.Controls.Add(Me.TxtW)
        Me.Controls.Add(Me.LabH)
        Me.Controls.Add(Me.TxtH)
        Me.Controls.Add(Me.LabN)
        Me.Controls.Add(Me.TxtN)
        Me.Name = "OA001_Frm_摺頁型錄"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabW As System.Windows.Forms.Label
    Friend WithEvents TxtW As System.Windows.Forms.TextBox
    Friend WithEvents LabH As System.Windows.Forms.Label
    Friend WithEvents TxtH As System.Windows.Forms.TextBox
    Friend WithEvents LabN As System.Windows.Forms.Label
    Friend WithEvents TxtN As System.Windows.Forms.TextBox
End Class
