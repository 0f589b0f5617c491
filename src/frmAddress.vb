Public Class frmAddress
    'Function to hand the entry back to the address book as Add, Edit or Remove
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If txtName.Text = "" Then
            MsgBox("Please enter a name")
            txtName.Focus()
            Exit Sub
        End If
        If txtAddress.Text = "" Then
            MsgBox("Please enter an address")
            txtAddress.Focus()
            Exit Sub
        End If
        frmAddressBook.sAction = Button1.Text
        frmAddressBook.sName = txtName.Text
        frmAddressBook.sAddress = txtAddress.Text
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
