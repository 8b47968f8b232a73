<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SelectColor = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SelectFont = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Light = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SelectColorL = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SelectFontL = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BgColor = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "文字默认颜色"
        '
        'SelectColor
        '
        Me.SelectColor.AutoSize = True
        Me.SelectColor.BackColor = System.Drawing.Color.Black
        Me.SelectColor.Location = New System.Drawing.Point(95, 9)
        Me.SelectColor.Name = "SelectColor"
        Me.SelectColor.Size = New System.Drawing.Size(21, 12)
        Me.SelectColor.TabIndex = 1
        Me.SelectColor.Text = "    "
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "文字默认样式"
        '
        'SelectFont
        '
        Me.SelectFont.AutoSize = True
        Me.SelectFont.Location = New System.Drawing.Point(95, 31)
        Me.SelectFont.Name = "SelectFont"
        Me.SelectFont.Size = New System.Drawing.Size(53, 12)
        Me.SelectFont.TabIndex = 3
        Me.SelectFont.Text = "样式样式"
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(12, 127)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(153, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "关闭"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Light
        '
        Me.Light.AutoSize = True
        Me.Light.Location = New System.Drawing.Point(93, 46)
        Me.Light.Name = "Light"
        Me.Light.Size = New System.Drawing.Size(72, 16)
        Me.Light.TabIndex = 6
        Me.Light.Text = "代码高亮"
        Me.Light.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "编  辑  设  置"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "文字高亮颜色"
        '
        'SelectColorL
        '
        Me.SelectColorL.AutoSize = True
        Me.SelectColorL.BackColor = System.Drawing.Color.Black
        Me.SelectColorL.Location = New System.Drawing.Point(95, 65)
        Me.SelectColorL.Name = "SelectColorL"
        Me.SelectColorL.Size = New System.Drawing.Size(21, 12)
        Me.SelectColorL.TabIndex = 1
        Me.SelectColorL.Text = "    "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "文字高亮样式"
        '
        'SelectFontL
        '
        Me.SelectFontL.AutoSize = True
        Me.SelectFontL.Location = New System.Drawing.Point(95, 87)
        Me.SelectFontL.Name = "SelectFontL"
        Me.SelectFontL.Size = New System.Drawing.Size(53, 12)
        Me.SelectFontL.TabIndex = 3
        Me.SelectFontL.Text = "样式样式"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "背景颜色"
        '
        'BgColor
        '
        Me.BgColor.AutoSize = True
        Me.BgColor.BackColor = System.Drawing.Color.Black
        Me.BgColor.Location = New System.Drawing.Point(95, 107)
        Me.BgColor.Name = "BgColor"
        Me.BgColor.Size = New System.Drawing.Size(21, 12)
        Me.BgColor.TabIndex = 1
        Me.BgColor.Text = "    "
        '
        'SettingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(177, 158)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Light)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.SelectFontL)
        Me.Controls.Add(Me.SelectFont)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BgColor)
        Me.Controls.Add(Me.SelectColorL)
        Me.Controls.Add(Me.SelectColor)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SettingForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "设置"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SelectColor As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SelectFont As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Light As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SelectColorL As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SelectFontL As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BgColor As System.Windows.Forms.Label
End Class
