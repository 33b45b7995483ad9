''' <summary>
''' Shows the total of om_Smoney over goods_out_main rows whose om_close is 0 and returns the choice
''' through Tag: Load sets it to 0, Enter sets it to 1 before closing, and Cancel closes leaving 0
''' for the caller to read.
''' </summary>
Public Class Form_DAYCHECKOUT

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Tag = 1
        Me.Close()
    End Sub

    Private Sub Form_DAYCHECKOUT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = New Point((Form_pos.Width - Me.Size.Width) / 2, (Form_pos.Height - Me.Size.Height) / 2)
        Tag = 0
        Dim strSQL, drSet
        strSQL = "SELECT SUM(om_Smoney) FROM goods_out_main WHERE om_close=0 "
        drSet = objMysql.query_mysql(strSQL, "one", MsgBoxResult.No)
        ' Val reads the leading number from the query result, and a total of 0 keeps Enter
        ' disabled below.
        Label_money.Text = Val(drSet)

        If Label_money.Text = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If

        Me.Text = _LANGDATA("DAYCHECKOUTWINDOW")
        Label1.Text = _LANGDATA("DAYCHECKOUTMONEY")
        Button1.Text = _LANGDATA("ENTER")
        Button2.Text = _LANGDATA("CANCEL")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
