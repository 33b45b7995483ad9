<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_sys
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button_sys_save = New System.Windows.Forms.Button
        Me.GroupBox_sys = New System.Windows.Forms.GroupBox
        Me.RadioButton_en = New System.Windows.Forms.RadioButton
        Me.RadioButton_cn = New System.Windows.Forms.RadioButton
        Me.RadioButton_tw = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox_sys.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_sys_save
        '
        Me.Button_sys_save.Location = New System.Drawing.Point(108, 60)
        Me.Button_sys_save.Name = "Button_sys_save"
        Me.Button_sys_save.Size = New System.Drawing.Size(198, 32)
        Me.Button_sys_save.TabIndex = 6
        Me.Button_sys_save.Text = "儲存"
        Me.Button_sys_save.UseVisualStyleBackColor = True
        '
        'GroupBox_sys
        '
        Me.GroupBox_sys.Controls.Add(Me.RadioButton_en)
        Me.GroupBox_sys.Controls.Add(Me.RadioButton_cn)
        Me.GroupBox_sys.Controls.Add(Me.RadioButton_tw)
        Me.GroupBox_sys.Controls.Add(Me.Label3)
        Me.GroupBox_sys.Controls.Add(Me.Button_sys_save)
        Me.GroupBox_sys.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_sys.Name = "GroupBox_sys"
        Me.GroupBox_sys.Size = New System.Drawing.Size(425, 109)
        Me.GroupBox_sys.TabIndex = 7
        Me.GroupBox_sys.TabStop = False
        Me.GroupBox_sys.Text = "系統設定"
        '
        'RadioButton_en
        '
        Me.RadioButton_en.AutoSize = True
        Me.RadioButton_en.Location = New System.Drawing.Point(248, 20)
        Me.RadioButton_en.Name = "RadioButton_en"
        Me.RadioButton_en.Size = New System.Drawing.Size(58, 16)
        Me.RadioButton_en.TabIndex = 12
        Me.RadioButton_en.TabStop = True
        Me.RadioButton_en.Text = "English"
        Me.RadioButton_en.UseVisualStyleBackColor = True
        '
        'RadioButton_cn
        '
        Me.RadioButton_cn.AutoSize = True
        Me.RadioButton_cn.Location = New System.Drawing.Point(177, 19)
        Me.RadioButton_cn.Name = "RadioButton_cn"
        Me.RadioButton_cn.Size = New System.Drawing.Size(51, 16)
        Me.RadioButton_cn.TabIndex = 11
        Me.RadioButton_cn.TabStop = True
        Me.RadioButton_cn.Text = "China"
        Me.RadioButton_cn.UseVisualStyleBackColor = True
        '
        'RadioButton_tw
        '
        Me.RadioButton_tw.AutoSize = True
        Me.RadioButton_tw.Location = New System.Drawing.Point(100, 20)
        Me.RadioButton_tw.Name = "RadioButton_tw"
        Me.RadioButton_tw.Size = New System.Drawing.Size(57, 16)
        Me.RadioButton_tw.TabIndex = 10
        Me.RadioButton_tw.TabStop = True
        Me.RadioButton_tw.Text = "Taiwan"
        Me.RadioButton_tw.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "選擇語言"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form_sys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 135)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_sys)
        Me.Name = "Form_sys"
        Me.Text = "系統設定"
        Me.GroupBox_sys.ResumeLayout(False)
        Me.GroupBox_sys.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_sys_save As System.Windows.Forms.Button
    Friend WithEvents GroupBox_sys As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_en As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_cn As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_tw As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
