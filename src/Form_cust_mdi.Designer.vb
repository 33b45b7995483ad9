<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_cust_mdi
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox_ct_no = New System.Windows.Forms.TextBox
        Me.TextBox_ct_name = New System.Windows.Forms.TextBox
        Me.Button1_save = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox_cust_mdi = New System.Windows.Forms.GroupBox
        Me.Button_del = New System.Windows.Forms.Button
        Me.GroupBox_cust_mdi.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "客戶編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 22)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "名稱"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_ct_no
        '
        Me.TextBox_ct_no.Location = New System.Drawing.Point(82, 21)
        Me.TextBox_ct_no.Name = "TextBox_ct_no"
        Me.TextBox_ct_no.Size = New System.Drawing.Size(160, 22)
        Me.TextBox_ct_no.TabIndex = 3
        '
        'TextBox_ct_name
        '
        Me.TextBox_ct_name.Location = New System.Drawing.Point(82, 49)
        Me.TextBox_ct_name.Name = "TextBox_ct_name"
        Me.TextBox_ct_name.Size = New System.Drawing.Size(160, 22)
        Me.TextBox_ct_name.TabIndex = 5
        '
        'Button1_save
        '
        Me.Button1_save.Location = New System.Drawing.Point(6, 97)
        Me.Button1_save.Name = "Button1_save"
        Me.Button1_save.Size = New System.Drawing.Size(67, 23)
        Me.Button1_save.TabIndex = 6
        Me.Button1_save.Text = "儲存"
        Me.Button1_save.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(180, 97)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(67, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox_cust_mdi
        '
        Me.GroupBox_cust_mdi.Controls.Add(Me.Button_del)
        Me.GroupBox_cust_mdi.Controls.Add(Me.Label3)
        Me.GroupBox_cust_mdi.Controls.Add(Me.TextBox_ct_name)
        Me.GroupBox_cust_mdi.Controls.Add(Me.TextBox_ct_no)
        Me.GroupBox_cust_mdi.Controls.Add(Me.Button1_save)
        Me.GroupBox_cust_mdi.Controls.Add(Me.Label1)
        Me.GroupBox_cust_mdi.Controls.Add(Me.Button2)
        Me.GroupBox_cust_mdi.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox_cust_mdi.Name = "GroupBox_cust_mdi"
        Me.GroupBox_cust_mdi.Size = New System.Drawing.Size(253, 126)
        Me.GroupBox_cust_mdi.TabIndex = 8
        Me.GroupBox_cust_mdi.TabStop = False
        Me.GroupBox_cust_mdi.Text = "編輯視窗"
        '
        'Button_del
        '
        Me.Button_del.Location = New System.Drawing.Point(93, 97)
        Me.Button_del.Name = "Button_del"
        Me.Button_del.Size = New System.Drawing.Size(67, 23)
        Me.Button_del.TabIndex = 8
        Me.Button_del.Text = "刪除"
        Me.Button_del.UseVisualStyleBackColor = True
        '
        'Form_cust_mdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(260, 141)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_cust_mdi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_cust_mdi"
        Me.ShowInTaskbar = False
        Me.Text = "客戶資料[編輯]"
        Me.GroupBox_cust_mdi.ResumeLayout(False)
        Me.GroupBox_cust_mdi.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ct_no As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ct_name As System.Windows.Forms.TextBox
    Friend WithEvents Button1_save As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_cust_mdi As System.Windows.Forms.GroupBox
    Friend WithEvents Button_del As System.Windows.Forms.Button
End Class
