<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BA022_Frm_方形中摺盒
    Inherits frmBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BA022_Frm_方形中摺盒))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtSH = New System.Windows.Forms.TextBox()
        Me.txtSW = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LabelX1 = New System.Windows.Forms.Label()
        Me.DimensionChk = New System.Windows.Forms.CheckBox()
        Me.BuldChk = New System.Windows.Forms.CheckBox()
        Me.GuideLineChk = New System.Windows.Forms.CheckBox()
        Me.CutLineChk = New System.Windows.Forms.CheckBox()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtSH)
        Me.GroupBox3.Controls.Add(Me.txtSW)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label23)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtSH
        '
        resources.ApplyResources(Me.txtSH, "txtSH")
        Me.txtSH.Name = "txtSH"
        '
        'txtSW
        '
        resources.ApplyResources(Me.txtSW, "txtSW")
        Me.txtSW.Name = "txtSW"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.TextBox6)
        Me.GroupBox5.Controls.Add(Me.TextBox5)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'TextBox6
        '
        resources.ApplyResources(Me.TextBox6, "TextBox6")
        Me.TextBox6.Name = "TextBox6"
        '
        'TextBox5
        '
        resources.ApplyResources(Me.TextBox5, "TextBox5")
        Me.TextBox5.Name = "TextBox5"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.Name = "LabelX1"
        '
        'DimensionChk
        '
        resources.ApplyResources(Me.DimensionChk, "DimensionChk")
        Me.DimensionChk.Checked = True
        Me.DimensionChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DimensionChk.Name = "DimensionChk"
        Me.DimensionChk.UseVisualStyleBackColor = True
        '
        'BuldChk
        '
        resources.ApplyResources(Me.BuldChk, "BuldChk")
        Me.BuldChk.Checked = True
        Me.BuldChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BuldChk.Name = "BuldChk"
        Me.BuldChk.UseVisualStyleBackColor = True
        '
        'GuideLineChk
        '
        resources.ApplyResources(Me.GuideLineChk, "GuideLineChk")
        Me.GuideLineChk.Checked = True
        Me.GuideLineChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GuideLineChk.Name = "GuideLineChk"
        Me.GuideLineChk.UseVisualStyleBackColor = True
        '
        'CutLineChk
        '
        resources.ApplyResources(Me.CutLineChk, "CutLineChk")
        Me.CutLineChk.Checked = True
        Me.CutLineChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CutLineChk.Name = "CutLineChk"
        Me.CutLineChk.UseVisualStyleBackColor = True
        '
        'BA022_Frm_方形中摺盒
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "BA022_Frm_方形中摺盒"
        Me.Controls.SetChildIndex(Me.GroupBox3, 0)
        Me.Controls.SetChildIndex(Me.GroupBox5, 0)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSH As System.Windows.Forms.TextBox
    Friend WithEvents txtSW As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DimensionChk As System.Windows.Forms.CheckBox
    Friend WithEvents BuldChk As System.Windows.Forms.CheckBox
    Friend WithEvents GuideLineChk As System.Windows.Forms.CheckBox
    Friend WithEvents CutLineChk As System.Windows.Forms.CheckBox
    Friend WithEvents LabelX1 As System.Windows.Forms.Label
End Class
