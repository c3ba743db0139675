<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBase1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBase1))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBoxA = New System.Windows.Forms.PictureBox()
        Me.GroupBoxPaperDep = New System.Windows.Forms.GroupBox()
        Me.Lab_Depmm = New System.Windows.Forms.Label()
        Me.Tex_PaperDepthA = New System.Windows.Forms.TextBox()
        Me.RadioButtonA4A = New System.Windows.Forms.RadioButton()
        Me.RadioButtonA3A = New System.Windows.Forms.RadioButton()
        Me.RadioButtonA2A = New System.Windows.Forms.RadioButton()
        Me.RadioButtonA1A = New System.Windows.Forms.RadioButton()
        Me.GroupBoxZ = New System.Windows.Forms.GroupBox()
        Me.Chk_Dimension_A = New System.Windows.Forms.CheckBox()
        Me.Chk_Buld_A = New System.Windows.Forms.CheckBox()
        Me.Chk_GuideLine_A = New System.Windows.Forms.CheckBox()
        Me.Chk_CutLine_A = New System.Windows.Forms.CheckBox()
        Me.Comb_CorelVer = New System.Windows.Forms.ComboBox()
        Me.LabSoftWare = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.picTitlePictue = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        CType(Me.PictureBoxA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxPaperDep.SuspendLayout()
        Me.GroupBoxZ.SuspendLayout()
        Me.Panel22.SuspendLayout()
        CType(Me.picTitlePictue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderSize = 2
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Name = "Button2"
        Me.ToolTip1.SetToolTip(Me.Button2, resources.GetString("Button2.ToolTip"))
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.ToolTip1.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBoxA
        '
        resources.ApplyResources(Me.PictureBoxA, "PictureBoxA")
        Me.PictureBoxA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxA.Name = "PictureBoxA"
        Me.PictureBoxA.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBoxA, resources.GetString("PictureBoxA.ToolTip"))
        '
        'GroupBoxPaperDep
        '
        resources.ApplyResources(Me.GroupBoxPaperDep, "GroupBoxPaperDep")
        Me.GroupBoxPaperDep.Controls.Add(Me.Lab_Depmm)
        Me.GroupBoxPaperDep.Controls.Add(Me.Tex_PaperDepthA)
        Me.GroupBoxPaperDep.Controls.Add(Me.RadioButtonA4A)
        Me.GroupBoxPaperDep.Controls.Add(Me.RadioButtonA3A)
        Me.GroupBoxPaperDep.Controls.Add(Me.RadioButtonA2A)
        Me.GroupBoxPaperDep.Controls.Add(Me.RadioButtonA1A)
        Me.GroupBoxPaperDep.Name = "GroupBoxPaperDep"
        Me.GroupBoxPaperDep.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBoxPaperDep, resources.GetString("GroupBoxPaperDep.ToolTip"))
        '
        'Lab_Depmm
        '
        resources.ApplyResources(Me.Lab_Depmm, "Lab_Depmm")
        Me.Lab_Depmm.Name = "Lab_Depmm"
        Me.ToolTip1.SetToolTip(Me.Lab_Depmm, resources.GetString("Lab_Depmm.ToolTip"))
        '
        'Tex_PaperDepthA
        '
        Me.Tex_PaperDepthA.AcceptsTab = True
        resources.ApplyResources(Me.Tex_PaperDepthA, "Tex_PaperDepthA")
        Me.Tex_PaperDepthA.Name = "Tex_PaperDepthA"
        Me.ToolTip1.SetToolTip(Me.Tex_PaperDepthA, resources.GetString("Tex_PaperDepthA.ToolTip"))
        '
        'RadioButtonA4A
        '
        resources.ApplyResources(Me.RadioButtonA4A, "RadioButtonA4A")
        Me.RadioButtonA4A.Name = "RadioButtonA4A"
        Me.ToolTip1.SetToolTip(Me.RadioButtonA4A, resources.GetString("RadioButtonA4A.ToolTip"))
        Me.RadioButtonA4A.UseVisualStyleBackColor = True
        '
        'RadioButtonA3A
        '
        resources.ApplyResources(Me.RadioButtonA3A, "RadioButtonA3A")
        Me.RadioButtonA3A.Name = "RadioButtonA3A"
        Me.ToolTip1.SetToolTip(Me.RadioButtonA3A, resources.GetString("RadioButtonA3A.ToolTip"))
        Me.RadioButtonA3A.UseVisualStyleBackColor = True
        '
        'RadioButtonA2A
        '
        resources.ApplyResources(Me.RadioButtonA2A, "RadioButtonA2A")
        Me.RadioButtonA2A.Name = "RadioButtonA2A"
        Me.ToolTip1.SetToolTip(Me.RadioButtonA2A, resources.GetString("RadioButtonA2A.ToolTip"))
        Me.RadioButtonA2A.UseVisualStyleBackColor = True
        '
        'RadioButtonA1A
        '
        resources.ApplyResources(Me.RadioButtonA1A, "RadioButtonA1A")
        Me.RadioButtonA1A.Checked = True
        Me.RadioButtonA1A.Name = "RadioButtonA1A"
        Me.RadioButtonA1A.TabStop = True
        Me.ToolTip1.SetToolTip(Me.RadioButtonA1A, resources.GetString("RadioButtonA1A.ToolTip"))
        Me.RadioButtonA1A.UseVisualStyleBackColor = True
        '
        'GroupBoxZ
        '
        resources.ApplyResources(Me.GroupBoxZ, "GroupBoxZ")
        Me.GroupBoxZ.Controls.Add(Me.Chk_Dimension_A)
        Me.GroupBoxZ.Controls.Add(Me.Chk_Buld_A)
        Me.GroupBoxZ.Controls.Add(Me.Chk_GuideLine_A)
        Me.GroupBoxZ.Controls.Add(Me.Chk_CutLine_A)
        Me.GroupBoxZ.Name = "GroupBoxZ"
        Me.GroupBoxZ.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBoxZ, resources.GetString("GroupBoxZ.ToolTip"))
        '
        'Chk_Dimension_A
        '
        resources.ApplyResources(Me.Chk_Dimension_A, "Chk_Dimension_A")
        Me.Chk_Dimension_A.Checked = True
        Me.Chk_Dimension_A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Dimension_A.Name = "Chk_Dimension_A"
        Me.ToolTip1.SetToolTip(Me.Chk_Dimension_A, resources.GetString("Chk_Dimension_A.ToolTip"))
        Me.Chk_Dimension_A.UseVisualStyleBackColor = True
        '
        'Chk_Buld_A
        '
        resources.ApplyResources(Me.Chk_Buld_A, "Chk_Buld_A")
        Me.Chk_Buld_A.Checked = True
        Me.Chk_Buld_A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Buld_A.Name = "Chk_Buld_A"
        Me.ToolTip1.SetToolTip(Me.Chk_Buld_A, resources.GetString("Chk_Buld_A.ToolTip"))
        Me.Chk_Buld_A.UseVisualStyleBackColor = True
        '
        'Chk_GuideLine_A
        '
        resources.ApplyResources(Me.Chk_GuideLine_A, "Chk_GuideLine_A")
        Me.Chk_GuideLine_A.Checked = True
        Me.Chk_GuideLine_A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_GuideLine_A.Name = "Chk_GuideLine_A"
        Me.ToolTip1.SetToolTip(Me.Chk_GuideLine_A, resources.GetString("Chk_GuideLine_A.ToolTip"))
        Me.Chk_GuideLine_A.UseVisualStyleBackColor = True
        '
        'Chk_CutLine_A
        '
        resources.ApplyResources(Me.Chk_CutLine_A, "Chk_CutLine_A")
        Me.Chk_CutLine_A.Checked = True
        Me.Chk_CutLine_A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_CutLine_A.Name = "Chk_CutLine_A"
        Me.ToolTip1.SetToolTip(Me.Chk_CutLine_A, resources.GetString("Chk_CutLine_A.ToolTip"))
        Me.Chk_CutLine_A.UseVisualStyleBackColor = True
        '
        'Comb_CorelVer
        '
        resources.ApplyResources(Me.Comb_CorelVer, "Comb_CorelVer")
        Me.Comb_CorelVer.FormattingEnabled = True
        Me.Comb_CorelVer.Items.AddRange(New Object() {resources.GetString("Comb_CorelVer.Items"), resources.GetString("Comb_CorelVer.Items1"), resources.GetString("Comb_CorelVer.Items2"), resources.GetString("Comb_CorelVer.Items3"), resources.GetString("Comb_CorelVer.Items4"), resources.GetString("Comb_CorelVer.Items5"), resources.GetString("Comb_CorelVer.Items6"), resources.GetString("Comb_CorelVer.Items7"), resources.GetString("Comb_CorelVer.Items8")})
        Me.Comb_CorelVer.Name = "Comb_CorelVer"
        Me.ToolTip1.SetToolTip(Me.Comb_CorelVer, resources.GetString("Comb_CorelVer.ToolTip"))
        '
        'LabSoftWare
        '
        resources.ApplyResources(Me.LabSoftWare, "LabSoftWare")
        Me.LabSoftWare.ForeColor = System.Drawing.Color.Maroon
        Me.LabSoftWare.Name = "LabSoftWare"
        Me.ToolTip1.SetToolTip(Me.LabSoftWare, resources.GetString("LabSoftWare.ToolTip"))
        '
        'Panel22
        '
        resources.ApplyResources(Me.Panel22, "Panel22")
        Me.Panel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Panel22.Controls.Add(Me.MessageLabel)
        Me.Panel22.Controls.Add(Me.picTitlePictue)
        Me.Panel22.Name = "Panel22"
        Me.ToolTip1.SetToolTip(Me.Panel22, resources.GetString("Panel22.ToolTip"))
        '
        'MessageLabel
        '
        resources.ApplyResources(Me.MessageLabel, "MessageLabel")
        Me.MessageLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.MessageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.MessageLabel.Name = "MessageLabel"
        Me.ToolTip1.SetToolTip(Me.MessageLabel, resources.GetString("MessageLabel.ToolTip"))
        '
        'picTitlePictue
        '
        resources.ApplyResources(Me.picTitlePictue, "picTitlePictue")
        Me.picTitlePictue.Name = "picTitlePictue"
        Me.picTitlePictue.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTitlePictue, resources.GetString("picTitlePictue.ToolTip"))
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolTip1.SetToolTip(Me.StatusStrip1, resources.GetString("StatusStrip1.ToolTip"))
        '
        'frmBase1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel22)
        Me.Controls.Add(Me.PictureBoxA)
        Me.Controls.Add(Me.GroupBoxPaperDep)
        Me.Controls.Add(Me.LabSoftWare)
        Me.Controls.Add(Me.Comb_CorelVer)
        Me.Controls.Add(Me.GroupBoxZ)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MinimizeBox = False
        Me.Name = "frmBase1"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        CType(Me.PictureBoxA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPaperDep.ResumeLayout(False)
        Me.GroupBoxPaperDep.PerformLayout()
        Me.GroupBoxZ.ResumeLayout(False)
        Me.GroupBoxZ.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        CType(Me.picTitlePictue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBoxPaperDep As System.Windows.Forms.GroupBox
    Friend WithEvents Lab_Depmm As System.Windows.Forms.Label
    Friend WithEvents Tex_PaperDepthA As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonA4A As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonA2A As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonA1A As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxZ As System.Windows.Forms.GroupBox
    Friend WithEvents Chk_Dimension_A As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Buld_A As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_GuideLine_A As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_CutLine_A As System.Windows.Forms.CheckBox
    Friend WithEvents Comb_CorelVer As System.Windows.Forms.ComboBox
    Friend WithEvents LabSoftWare As System.Windows.Forms.Label
    Public WithEvents RadioButtonA3A As System.Windows.Forms.RadioButton
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents picTitlePictue As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents PictureBoxA As System.Windows.Forms.PictureBox
End Class
