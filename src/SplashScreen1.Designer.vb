<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen1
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
        Me.SuspendLayout()
        '
        'Label_title
        '
        Me.Label_title.Font = New System.Drawing.Font("新細明體", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_title.Location = New System.Drawing.Point(12, 50)
        Me.Label_title.Name = "Label_title"
        Me.Label_title.Size = New System.Drawing.Size(336, 40)
        Me.Label_title.TabIndex = 0
        Me.Label_title.Text = "Title"
        Me.Label_title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_version
        '
        Me.Label_version.Location = New System.Drawing.Point(12, 100)
        Me.Label_version.Name = "Label_version"
        Me.Label_version.Size = New System.Drawing.Size(336, 22)
        Me.Label_version.TabIndex = 1
        Me.Label_version.Text = "0.0.0.0"
        Me.Label_version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplashScreen1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(360, 180)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_title)
        Me.Controls.Add(Me.Label_version)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_title As System.Windows.Forms.Label
    Friend WithEvents Label_version As System.Windows.Forms.Label
End Class
