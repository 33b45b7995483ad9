''' <summary>
''' The shopping list of Form_pos: lines of row no, name, quantity, price and amount, with the
''' goods sn in the Tag.
''' </summary>
Public Class TshopCar
    Dim TarForm
    Dim TarList

    Sub New(ByVal Form_Obj, ByVal List_obj)
        TarForm = Form_Obj
        TarList = List_obj
    End Sub

    Public Function addItem(ByVal d) As Object
        Dim qty = 1
        Dim item As New ListViewItem(CStr(TarList.Items.Count + 1))
        item.SubItems.Add(CStr(d("NAME")))
        item.SubItems.Add(CStr(qty))
        item.SubItems.Add(CStr(d("PRICE")))
        item.SubItems.Add(CStr(Val(d("PRICE")) * qty))
        item.Tag = d("SN")
        TarList.Items.Add(item)
        ' The new line becomes the selected and focused one, so DEL, return or a quantity click acts on it.
        item.Selected = True
        item.Focused = True
        item.EnsureVisible()
        TarForm.setShoping("UpdatePayInfo", "")
        Return ""
    End Function

    Public Function cleanItem() As Object
        TarList.Items.Clear()
        TarForm.setShoping("UpdatePayInfo", "")
        Return ""
    End Function

    Public Function delItem(ByVal msg) As Object
        If TarList.SelectedItems.Count = 0 Then
            MsgBox(msg)
            Return ""
        End If
        TarList.SelectedItems(0).Remove()
        TarForm.setShoping("UpdatePayInfo", "")
        Return ""
    End Function

    Public Function return_goods(ByVal msg) As Object
        If TarList.SelectedItems.Count = 0 Then
            MsgBox(msg)
            Return ""
        End If
        Dim sub_items = TarList.SelectedItems(0).SubItems
        ' Abs keeps a line that is already a return negative.
        sub_items(2).Text = -Math.Abs(Val(sub_items(2).Text))
        sub_items(4).Text = -Math.Abs(Val(sub_items(4).Text))
        TarForm.setShoping("UpdatePayInfo", "")
        Return ""
    End Function

End Class
