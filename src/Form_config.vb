''' <summary>
''' Edits the five database connection settings in the INI file's DB section. Load copies each key
''' into a text box, Save writes them back and closes, and Cancel closes without writing.
''' </summary>
Public Class Form_config

    ' Opened before the database connects: reads and writes only the INI file.
    Private Sub Form_config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox_server.Text = oIniInfo.GetIniValue("DB", "SERVER")
        TextBox_port.Text = oIniInfo.GetIniValue("DB", "PORT")
        TextBox_database.Text = oIniInfo.GetIniValue("DB", "DATABASE")
        TextBox_user.Text = oIniInfo.GetIniValue("DB", "USER")
        TextBox_password.Text = oIniInfo.GetIniValue("DB", "PASSWORD")

        Me.Text = _LANGDATA("DBCONFIG")
        GroupBox1.Text = _LANGDATA("DBCONFIG")
        Label1.Text = _LANGDATA("SERVER")
        Label2.Text = _LANGDATA("PORT")
        Label3.Text = _LANGDATA("DATABASE")
        Label4.Text = _LANGDATA("USER")
        Label5.Text = _LANGDATA("PWD")
        Button1_save.Text = _LANGDATA("SAVE")
        Button2.Text = _LANGDATA("CANCEL")
    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click
        ' Each value is written separately, with surrounding spaces trimmed.
        oIniInfo.MdiIniValue("DB", "SERVER", Trim(TextBox_server.Text))
        oIniInfo.MdiIniValue("DB", "PORT", Trim(TextBox_port.Text))
        oIniInfo.MdiIniValue("DB", "DATABASE", Trim(TextBox_database.Text))
        oIniInfo.MdiIniValue("DB", "USER", Trim(TextBox_user.Text))
        ' The password is written untrimmed, so leading or trailing spaces are kept.
        oIniInfo.MdiIniValue("DB", "PASSWORD", TextBox_password.Text)
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
