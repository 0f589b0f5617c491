''' <summary>
''' Asks the logon server to mail an account's password. The first button refuses an empty address,
''' then posts the encoded address to the RustForgotPassword page at Form1.sLogonServer, and closes
''' only after that request returns. If the request throws, the error is shown and the dialog stays
''' open; the second button closes without sending.
''' </summary>
Public Class frmForgotPassword
    'Function to have the logon server send the password to the account's email address
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If txtEmailAddress.Text = "" Then
            MsgBox("Please enter your Email address.")
            txtEmailAddress.Focus()
            Exit Sub
        End If
        Try
            Using client As New System.Net.WebClient()
                client.Headers(System.Net.HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                client.UploadString("http://" & Form1.sLogonServer & "/RustForgotPassword.aspx?Email=" & Form1.EncryptAndHash(txtEmailAddress.Text), "Email=" & Form1.EncryptAndHash(txtEmailAddress.Text))
            End Using
        Catch ex As System.Exception
            MsgBox("Could not reach the logon server: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Your password was sent to " & txtEmailAddress.Text)
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
