''' <summary>
''' Confirms a payment by showing the amount due, the amount paid and the change, all read from
''' PayMoneyInfo. The result goes back through Tag, which the caller reads after the dialog closes.
''' </summary>
Public Class Form_checkout

    Private Sub Form_checkout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = New Point((Form_pos.Width - Me.Size.Width) / 2, (Form_pos.Height - Me.Size.Height) / 2)
        ' Tag starts at 0, so Cancel or closing the window reports that nothing was confirmed.
        Tag = 0
        Dim paymoney, PayMoneyTrue
        paymoney = Val(PayMoneyInfo("paymoney"))
        PayMoneyTrue = Val(PayMoneyInfo("PayMoneyTrue"))
        Label_paymoney.Text = paymoney
        Label_PayMoneyTrue.Text = PayMoneyTrue
        ' Change is paid minus due, e.g. 500 - 320 = 180. It goes negative when the payment is
        ' short.
        Label_change.Text = PayMoneyTrue - paymoney

        Me.Text = _LANGDATA("MONEYCHECKOUT") & _LANGDATA("WINDOWS")
        Label1.Text = _LANGDATA("COLLECTIONSS")
        Label2.Text = _LANGDATA("PAYMONEYTRUE")
        Label3.Text = _LANGDATA("CHANGEMONEY")
        Button1.Text = _LANGDATA("ENTER")
        Button2.Text = _LANGDATA("CANCEL")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Tag 1 tells Form_pos to save the sale.
        Tag = 1
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
