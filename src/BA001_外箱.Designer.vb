<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BA001_外箱
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BA001_外箱))
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.picTitlePictue = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button60 = New System.Windows.Forms.Button
        Me.Button61 = New System.Windows.Forms.Button
        Me.Button63 = New System.Windows.Forms.Button
        Me.Button62 = New System.Windows.Forms.Button
        Me.Button64 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel22.SuspendLayout()
        CType(Me.picTitlePictue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Items.AddRange(New Object() {resources.GetString("ListBox1.Items"), resources.GetString("ListBox1.Items1"), resources.GetString("ListBox1.Items2"), resources.GetString("ListBox1.Items3"), resources.GetString("ListBox1.Items4"), resources.GetString("ListBox1.Items5"), resources.GetString("ListBox1.Items6"), resources.GetString("ListBox1.Items7"), resources.GetString("ListBox1.Items8"), resources.GetString("ListBox1.Items9"), resources.GetString("ListBox1.Items10"), resources.GetString("ListBox1.Items11"), resources.GetString("ListBox1.Items12"), resources.GetString("ListBox1.Items13"), resources.GetString("ListBox1.Items14"), resources.GetString("ListBox1.Items15"), resources.GetString("ListBox1.Items16"), resources.GetString("ListBox1.Items17"), resources.GetString("ListBox1.Items18"), resources.GetString("ListBox1.Items19"), resources.GetString("ListBox1.Items20"), resources.GetString("ListBox1.Items21"), resources.GetString("ListBox1.Items22"), resources.GetString("ListBox1.Items23"), resources.GetString("ListBox1.Items24"), resources.GetString("ListBox1.Items25"), resources.GetString("ListBox1.Items26"), resources.GetString("ListBox1.Items27"), resources.GetString("ListBox1.Items28"), resources.GetString("ListBox1.Items29"), resources.GetString("ListBox1.Items30"), resources.GetString("ListBox1.Items31"), resources.GetString("ListBox1.Items32"), resources.GetString("ListBox1.Items33"), resources.GetString("ListBox1.Items34"), resources.GetString("ListBox1.Items35"), resources.GetString("ListBox1.Items36"), resources.GetString("ListBox1.Items37"), resources.GetString("ListBox1.Items38"), resources.GetString("ListBox1.Items39"), resources.GetString("ListBox1.Items40"), resources.GetString("ListBox1.Items41"), resources.GetString("ListBox1.Items42"), resources.GetString("ListBox1.Items43"), resources.GetString("ListBox1.Items44"), resources.GetString("ListBox1.Items45"), resources.GetString("ListBox1.Items46"), resources.GetString("ListBox1.Items47"), resources.GetString("ListBox1.Items48"), resources.GetString("ListBox1.Items49"), resources.GetString("ListBox1.Items50"), resources.GetString("ListBox1.Items51"), resources.GetString("ListBox1.Items52"), resources.GetString("ListBox1.Items53"), resources.GetString("ListBox1.Items54"), resources.GetString("ListBox1.Items55"), resources.GetString("ListBox1.Items56"), resources.GetString("ListBox1.Items57"), resources.GetString("ListBox1.Items58"), resources.GetString("ListBox1.Items59"), resources.GetString("ListBox1.Items60"), resources.GetString("ListBox1.Items61"), resources.GetString("ListBox1.Items62"), resources.GetString("ListBox1.Items63"), resources.GetString("ListBox1.Items64"), resources.GetString("ListBox1.Items65"), resources.GetString("ListBox1.Items66"), resources.GetString("ListBox1.Items67"), resources.GetString("ListBox1.Items68")})
        Me.ListBox1.Name = "ListBox1"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Button1.Name = "Button1"
        Me.ToolTip1.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Button2.Name = "Button2"
        Me.ToolTip1.SetToolTip(Me.Button2, resources.GetString("Button2.ToolTip"))
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Panel22.Controls.Add(Me.MessageLabel)
        Me.Panel22.Controls.Add(Me.picTitlePictue)
        resources.ApplyResources(Me.Panel22, "Panel22")
        Me.Panel22.Name = "Panel22"
        '
        'MessageLabel
        '
        Me.MessageLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer))
        resources.ApplyResources(Me.MessageLabel, "MessageLabel")
        Me.MessageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.MessageLabel.Name = "MessageLabel"
        '
        'picTitlePictue
        '
        resources.ApplyResources(Me.picTitlePictue, "picTitlePictue")
        Me.picTitlePictue.ErrorImage = Nothing
        Me.picTitlePictue.Name = "picTitlePictue"
        Me.picTitlePictue.TabStop = False
        '
        'Button60
        '
        resources.ApplyResources(Me.Button60, "Button60")
        Me.Button60.Name = "Button60"
        Me.ToolTip1.SetToolTip(Me.Button60, resources.GetString("Button60.ToolTip"))
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Button61
        '
        resources.ApplyResources(Me.Button61, "Button61")
        Me.Button61.Name = "Button61"
        Me.ToolTip1.SetToolTip(Me.Button61, resources.GetString("Button61.ToolTip"))
        Me.Button61.UseVisualStyleBackColor = True
        '
        'Button63
        '
        resources.ApplyResources(Me.Button63, "Button63")
        Me.Button63.Name = "Button63"
        Me.ToolTip1.SetToolTip(Me.Button63, resources.GetString("Button63.ToolTip"))
        Me.Button63.UseVisualStyleBackColor = True
        '
        'Button62
        '
        resources.ApplyResources(Me.Button62, "Button62")
        Me.Button62.Name = "Button62"
        Me.ToolTip1.SetToolTip(Me.Button62, resources.GetString("Button62.ToolTip"))
        Me.Button62.UseVisualStyleBackColor = True
        '
        'Button64
        '
        resources.ApplyResources(Me.Button64, "Button64")
        Me.Button64.Name = "Button64"
        Me.ToolTip1.SetToolTip(Me.Button64, resources.GetString("Button64.ToolTip"))
        Me.Button64.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.Button64)
        Me.Panel2.Controls.Add(Me.Button63)
        Me.Panel2.Controls.Add(Me.Button62)
        Me.Panel2.Controls.Add(Me.Button61)
        Me.Panel2.Controls.Add(Me.Button60)
        Me.Panel2.Name = "Panel2"
        '
        'BA001_外箱
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel22)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "BA001_外箱"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel22.ResumeLayout(False)
        CType(Me.picTitlePictue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents picTitlePictue As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents Button62 As System.Windows.Forms.Button
    Friend WithEvents Button64 As System.Windows.Forms.Button
End Class
