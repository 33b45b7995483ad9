<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox1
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
        Me.Label_title = New System.Windows.Forms.Label
        Me.Label_version = New System.Windows.Forms.Label
        Me.Button_close = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label_title
        '
        Me.Label_title.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_title.Location = New System.Drawing.Point(12, 15)
        Me.Label_title.Name = "Label_title"
        Me.Label_title.Size = New System.Drawing.Size(256, 28)
        Me.Label_title.TabIndex = 0
        Me.Label_title.Text = "Title"
        Me.Label_title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_version
        '
        Me.Label_version.Location = New System.Drawing.Point(12, 50)
        Me.Label_version.Name = "Label_version"
        Me.Label_version.Size = New System.Drawing.Size(256, 22)
        Me.Label_version.TabIndex = 1
        Me.Label_version.Text = "Version"
        Me.Label_version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_close
        '
        Me.Button_close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_close.Location = New System.Drawing.Point(103, 85)
        Me.Button_close.Name = "Button_close"
        Me.Button_close.Size = New System.Drawing.Size(75, 23)
        Me.Button_close.TabIndex = 2
        Me.Button_close.Text = "關閉"
        Me.Button_close.UseVisualStyleBackColor = True
        '
        'AboutBox1
        '
        Me.AcceptButton = Me.Button_close
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_close
        Me.ClientSize = New System.Drawing.Size(280, 120)
        Me.Controls.Add(Me.Label_title)
        Me.Controls.Add(Me.Label_version)
        Me.Controls.Add(Me.Button_close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "關於本程式"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_title As System.Windows.Forms.Label
    Friend WithEvents Label_version As System.Windows.Forms.Label
    Friend WithEvents Button_close As System.Windows.Forms.Button
End Class
