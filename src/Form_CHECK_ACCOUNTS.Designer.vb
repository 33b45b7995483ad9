<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_CHECK_ACCOUNTS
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
        Me.ListView_list = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_money = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListView_list
        '
        Me.ListView_list.FullRowSelect = True
        Me.ListView_list.GridLines = True
        Me.ListView_list.HideSelection = False
        Me.ListView_list.Location = New System.Drawing.Point(12, 12)
        Me.ListView_list.MultiSelect = False
        Me.ListView_list.Name = "ListView_list"
        Me.ListView_list.Size = New System.Drawing.Size(516, 320)
        Me.ListView_list.TabIndex = 0
        Me.ListView_list.UseCompatibleStateImageBehavior = False
        Me.ListView_list.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 342)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 36)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "日結金額"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_money
        '
        Me.Label_money.Location = New System.Drawing.Point(158, 342)
        Me.Label_money.Name = "Label_money"
        Me.Label_money.Size = New System.Drawing.Size(200, 36)
        Me.Label_money.TabIndex = 2
        Me.Label_money.Text = "0"
        Me.Label_money.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(428, 342)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 36)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "關閉"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form_CHECK_ACCOUNTS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(540, 390)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label_money)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListView_list)
        Me.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Form_CHECK_ACCOUNTS"
        Me.ShowInTaskbar = False
        Me.Text = "暫存帳"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView_list As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_money As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
