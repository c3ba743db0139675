<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BA000_Box
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button60 = New System.Windows.Forms.Button
        Me.Button61 = New System.Windows.Forms.Button
        Me.Button62 = New System.Windows.Forms.Button
        Me.Button63 = New System.Windows.Forms.Button
        Me.Button64 = New System.Windows.Forms.Button
        Me.Button65 = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MessageLabel
        '
        Me.MessageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.MessageLabel.Location = New System.Drawing.Point(12, 9)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(680, 20)
        '
        'ListBox1
        '
        Me.ListBox1.Items.AddRange(New Object() {My.Resources.上蓋插底盒, My.Resources.上蓋勾插底盒, My.Resources.上蓋糊底盒, My.Resources.方形中摺盒, My.Resources.畚箕盒I, My.Resources.畚箕盒II})
        Me.ListBox1.Location = New System.Drawing.Point(12, 36)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(220, 300)
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(244, 36)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(300, 260)
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(336, 308)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 28)
        Me.Button1.Text = "開啟"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(444, 308)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 28)
        Me.Button2.Text = "返回"
        '
        'Button60 … Button65: the types
        '
        Dim types() As System.Windows.Forms.Button = {Me.Button60, Me.Button61, Me.Button62, Me.Button63, Me.Button64, Me.Button65}
        For i As Integer = 0 To types.Length - 1
            types(i).Location = New System.Drawing.Point(556, 36 + i * 34)
            types(i).Name = "Button" & (60 + i)
            types(i).Size = New System.Drawing.Size(136, 28)
            types(i).Text = Me.ListBox1.Items(i)
            Me.ToolTip1.SetToolTip(types(i), types(i).Text)
        Next
        '
        'BA000_Box
        '
        Me.ClientSize = New System.Drawing.Size(704, 348)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.AddRange(types)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "BA000_Box"
        Me.Text = "盒型"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button62 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
End Class
