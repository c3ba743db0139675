<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A000_IconMain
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
        Me.Btn盒型 = New System.Windows.Forms.Button
        Me.Btn外箱 = New System.Windows.Forms.Button
        Me.Btn書本 = New System.Windows.Forms.Button
        Me.Btn其他稿件 = New System.Windows.Forms.Button
        Me.Btn信封 = New System.Windows.Forms.Button
        Me.Btn手提袋 = New System.Windows.Forms.Button
        Me.Btn卷宗夾 = New System.Windows.Forms.Button
        Me.Btn緩衝包材 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Btn盒型
        '
        Me.Btn盒型.Location = New System.Drawing.Point(12, 12)
        Me.Btn盒型.Name = "Btn盒型"
        Me.Btn盒型.Size = New System.Drawing.Size(120, 40)
        Me.Btn盒型.Text = "盒型"
        Me.Btn盒型.UseVisualStyleBackColor = True
        '
        'Btn外箱
        '
        Me.Btn外箱.Location = New System.Drawing.Point(138, 12)
        Me.Btn外箱.Name = "Btn外箱"
        Me.Btn外箱.Size = New System.Drawing.Size(120, 40)
        Me.Btn外箱.Text = "外箱"
        Me.Btn外箱.UseVisualStyleBackColor = True
        '
        'Btn書本
        '
        Me.Btn書本.Location = New System.Drawing.Point(264, 12)
        Me.Btn書本.Name = "Btn書本"
        Me.Btn書本.Size = New System.Drawing.Size(120, 40)
        Me.Btn書本.Text = "書本"
        Me.Btn書本.UseVisualStyleBackColor = True
        '
        'Btn其他稿件
        '
        Me.Btn其他稿件.Location = New System.Drawing.Point(768, 12)
        Me.Btn其他稿件.Name = "Btn其他稿件"
        Me.Btn其他稿件.Size = New System.Drawing.Size(120, 40)
        Me.Btn其他稿件.Text = "其他稿件"
        Me.Btn其他稿件.UseVisualStyleBackColor = True
        '
        'Btn信封
        '
        Me.Btn信封.Location = New System.Drawing.Point(390, 12)
        Me.Btn信封.Name = "Btn信封"
        Me.Btn信封.Size = New System.Drawing.Size(120, 40)
        Me.Btn信封.Text = "信封"
        Me.Btn信封.UseVisualStyleBackColor = True
        '
        'Btn手提袋
        '
        Me.Btn手提袋.Location = New System.Drawing.Point(516, 12)
        Me.Btn手提袋.Name = "Btn手提袋"
        Me.Btn手提袋.Size = New System.Drawing.Size(120, 40)
        Me.Btn手提袋.Text = "手提袋"
        Me.Btn手提袋.UseVisualStyleBackColor = True
        '
        'Btn卷宗夾
        '
        Me.Btn卷宗夾.Location = New System.Drawing.Point(642, 12)
        Me.Btn卷宗夾.Name = "Btn卷宗夾"
        Me.Btn卷宗夾.Size = New System.Drawing.Size(120, 40)
        Me.Btn卷宗夾.Text = "卷宗夾"
        Me.Btn卷宗夾.UseVisualStyleBackColor = True
        '
        'Btn緩衝包材
        '
        Me.Btn緩衝包材.Location = New System.Drawing.Point(894, 12)
        Me.Btn緩衝包材.Name = "Btn緩衝包材"
        Me.Btn緩衝包材.Size = New System.Drawing.Size(120, 40)
        Me.Btn緩衝包材.Text = "緩衝包材"
        Me.Btn緩衝包材.UseVisualStyleBackColor = True
        '
        'A000_IconMain
        '
        Me.ClientSize = New System.Drawing.Size(1020, 64)
        Me.Controls.Add(Me.Btn盒型)
        Me.Controls.Add(Me.Btn外箱)
        Me.Controls.Add(Me.Btn書本)
        Me.Controls.Add(Me.Btn其他稿件)
        Me.Controls.Add(Me.Btn信封)
        Me.Controls.Add(Me.Btn手提袋)
        Me.Controls.Add(Me.Btn卷宗夾)
        Me.Controls.Add(Me.Btn緩衝包材)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "A000_IconMain"
        Me.Text = "PribeNia"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn盒型 As System.Windows.Forms.Button
    Friend WithEvents Btn外箱 As System.Windows.Forms.Button
    Friend WithEvents Btn書本 As System.Windows.Forms.Button
    Friend WithEvents Btn其他稿件 As System.Windows.Forms.Button
    Friend WithEvents Btn信封 As System.Windows.Forms.Button
    Friend WithEvents Btn手提袋 As System.Windows.Forms.Button
    Friend WithEvents Btn卷宗夾 As System.Windows.Forms.Button
    Friend WithEvents Btn緩衝包材 As System.Windows.Forms.Button
End Class
