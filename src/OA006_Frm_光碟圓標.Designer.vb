<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OA006_Frm_光碟圓標
    Inherits frmBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabD = New System.Windows.Forms.Label
        Me.TxtD = New System.Windows.Forms.TextBox
        Me.LabHole = New System.Windows.Forms.Label
        Me.TxtHole = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'LabD
        '
        Me.LabD.Location = New System.Drawing.Point(12, 370)
        Me.LabD.Name = "LabD"
        Me.LabD.Size = New System.Drawing.Size(120, 18)
        Me.LabD.Text = "外徑 D (mm)"
        '
        'TxtD
        '
        Me.TxtD.Location = New System.Drawing.Point(138, 367)
        Me.TxtD.Name = "TxtD"
        Me.TxtD.Size = New System.Drawing.Size(80, 21)
        Me.TxtD.Text = "117"
        '
        'LabHole
        '
        Me.LabHole.Location = New System.Drawing.Point(12, 398)
        Me.LabHole.Name = "LabHole"
        Me.LabHole.Size = New System.Drawing.Size(120, 18)
        Me.LabHole.Text = "孔徑 d (mm)"
        '
        'TxtHole
        '
        Me.TxtHole.Location = New System.Drawing.Point(138, 395)
        Me.TxtHole.Name = "TxtHole"
        Me.TxtHole.Size = New System.Drawing.Size(80, 21)
        Me.TxtHole.Text = "41"
        '
        'OA006_Frm_光碟圓標
        '
        Me.ClientSize = New System.Drawing.Size(582, 428)
        Me.Controls.Add(Me.LabD)
        Me.Controls.Add(Me.TxtD)
        Me.Controls.Add(Me.LabHole)
        Me.Controls.Add(Me.TxtHole)
        Me.Name = "OA006_Frm_光碟圓標"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabD As System.Windows.Forms.Label
    Friend WithEvents TxtD As System.Windows.Forms.TextBox
    Friend WithEvents LabHole As System.Windows.Forms.Label
    Friend WithEvents TxtHole As System.Windows.Forms.TextBox
End Class
