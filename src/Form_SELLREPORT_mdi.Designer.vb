<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_SELLREPORT_mdi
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

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox_detail = New System.Windows.Forms.GroupBox
        Me.ListView_detail = New System.Windows.Forms.ListView
        Me.Button_close = New System.Windows.Forms.Button
        Me.GroupBox_detail.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_detail
        '
        Me.GroupBox_detail.Controls.Add(Me.ListView_detail)
        Me.GroupBox_detail.Controls.Add(Me.Button_close)
        Me.GroupBox_detail.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox_detail.Name = "GroupBox_detail"
        Me.GroupBox_detail.Size = New System.Drawing.Size(488, 348)
        Me.GroupBox_detail.TabIndex = 0
        Me.GroupBox_detail.TabStop = False
        Me.GroupBox_detail.Text = "銷售明細"
        '
        'ListView_detail
        '
        Me.ListView_detail.FullRowSelect = True
        Me.ListView_detail.GridLines = True
        Me.ListView_detail.HideSelection = False
        Me.ListView_detail.Location = New System.Drawing.Point(6, 21)
        Me.ListView_detail.MultiSelect = False
        Me.ListView_detail.Name = "ListView_detail"
        Me.ListView_detail.Size = New System.Drawing.Size(476, 286)
        Me.ListView_detail.TabIndex = 0
        Me.ListView_detail.UseCompatibleStateImageBehavior = False
        Me.ListView_detail.View = System.Windows.Forms.View.Details
        '
        'Button_close
        '
        Me.Button_close.Location = New System.Drawing.Point(407, 315)
        Me.Button_close.Name = "Button_close"
        Me.Button_close.Size = New System.Drawing.Size(75, 25)
        Me.Button_close.TabIndex = 1
        Me.Button_close.Text = "關閉"
        Me.Button_close.UseVisualStyleBackColor = True
        '
        'Form_SELLREPORT_mdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_close
        Me.ClientSize = New System.Drawing.Size(500, 360)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_detail)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form_SELLREPORT_mdi"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "銷售明細"
        Me.GroupBox_detail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_detail As System.Windows.Forms.GroupBox
    Friend WithEvents ListView_detail As System.Windows.Forms.ListView
    Friend WithEvents Button_close As System.Windows.Forms.Button
End Class
