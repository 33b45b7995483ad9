<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_QryPrice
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
        Me.Label_inp = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox_inp = New System.Windows.Forms.TextBox
        Me.Label_name = New System.Windows.Forms.Label
        Me.Label_price = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label_inp
        '
        Me.Label_inp.Location = New System.Drawing.Point(12, 19)
        Me.Label_inp.Name = "Label_inp"
        Me.Label_inp.Size = New System.Drawing.Size(86, 34)
        Me.Label_inp.TabIndex = 1
        Me.Label_inp.Text = "輸入"
        Me.Label_inp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 34)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "售價"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 34)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "品名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_inp
        '
        Me.TextBox_inp.Location = New System.Drawing.Point(104, 21)
        Me.TextBox_inp.Name = "TextBox_inp"
        Me.TextBox_inp.Size = New System.Drawing.Size(192, 36)
        Me.TextBox_inp.TabIndex = 4
        '
        'Label_name
        '
        Me.Label_name.Location = New System.Drawing.Point(104, 64)
        Me.Label_name.Name = "Label_name"
        Me.Label_name.Size = New System.Drawing.Size(86, 34)
        Me.Label_name.TabIndex = 5
        Me.Label_name.Text = "--"
        Me.Label_name.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_price
        '
        Me.Label_price.Location = New System.Drawing.Point(104, 112)
        Me.Label_price.Name = "Label_price"
        Me.Label_price.Size = New System.Drawing.Size(86, 34)
        Me.Label_price.TabIndex = 6
        Me.Label_price.Text = "--"
        Me.Label_price.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(90, 165)
        Me.Button1.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(155, 46)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "關閉視窗"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form_QryPrice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 226)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_price)
        Me.Controls.Add(Me.Label_name)
        Me.Controls.Add(Me.TextBox_inp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_inp)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.Name = "Form_QryPrice"
        Me.ShowInTaskbar = False
        Me.Text = "Form_QryPrice"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_inp As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_inp As System.Windows.Forms.TextBox
    Friend WithEvents Label_name As System.Windows.Forms.Label
    Friend WithEvents Label_price As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
