Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Serves both sign-up and settings editing. The form's caption at load decides whether fields are
''' prefilled, and the submit button's caption decides which server page receives the post.
''' </summary>
Public Class frmSignUp
    ''' <summary>
    ''' Closes the form without sending anything.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in field order and stop at the first failure, focusing that field. The button
    ''' stays enabled until every check passes. The server field is never checked, so it may be
    ''' blank and is then sent as the encoding of an empty string.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If txtName.Text = "" Then
            MsgBox("Please enter a user name")
            txtName.Focus()
            Exit Sub
        End If
        If txtPassword.Text = "" Then
            MsgBox("Please enter a Password")
            txtPassword.Focus()
            Exit Sub
        End If
        If txtPasswordAgain.Text = "" Then
            MsgBox("Please enter a Password again")
            txtPasswordAgain.Focus()
            Exit Sub
        End If
        If txtPasswordAgain.Text <> txtPassword.Text Then
            MsgBox("Passwords dont match")
            txtPasswordAgain.Focus()
            Exit Sub
        End If
        If txtEmailAddress.Text = "" Then
            MsgBox("Please enter your Email address.")
            txtEmailAddress.Focus()
            Exit Sub
        End If

        ' Disabled before the network call so the request cannot be sent twice. Only the failure
        ' paths re-enable it; on success the form closes.
        Button1.Enabled = False

        ' Any caption other than "Sign Up" takes the update path.
        If Button1.Text = "Sign Up" Then
            Try
                ' Each field goes through EncryptAndHash for both the query string and the post
                ' body, so the server receives the same values twice. The values are already
                ' URL-encoded, so they need no further escaping in either place.
                Dim request As WebRequest = WebRequest.Create("http://" & Form1.sLogonServer & "/RustAddUser.aspx?Name=" & EncryptAndHash(txtName.Text) & "&Password=" & EncryptAndHash(txtPassword.Text) & "&Email=" & EncryptAndHash(txtEmailAddress.Text) & "&Server=" & EncryptAndHash(txtServer.Text))
                ' Set the Method property of the request to POST.
                request.Method = "POST"
                ' Create POST data and convert it to a byte array.
                Dim postData As String = "Name=" & EncryptAndHash(txtName.Text) & "&Password=" & EncryptAndHash(txtPassword.Text) & "&Email=" & EncryptAndHash(txtEmailAddress.Text) & "&Server=" & EncryptAndHash(txtServer.Text)
                ' ContentLength must be the byte count. EncryptAndHash output is ASCII, so this
                ' equals the character count of postData.
                Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)
                ' Set the ContentType property of the WebRequest.
                request.ContentType = "application/x-www-form-urlencoded"
                ' Set the ContentLength property of the WebRequest.
                request.ContentLength = byteArray.Length
                ' Get the request stream.
                Dim dataStream As Stream = request.GetRequestStream()
                ' Write the data to the request stream.
                dataStream.Write(byteArray, 0, byteArray.Length)
                ' Close the Stream object.
                dataStream.Close()
                ' Get the response.
                Dim response As WebResponse = request.GetResponse()
                ' Display the status.
                Console.WriteLine(DirectCast(response, HttpWebResponse).StatusDescription)
                ' Close the response.
                response.Close()

            Catch ex As System.Exception
                ' WriteToEventLogWarning returns False instead of throwing, so the message box
                ' below is still shown.
                WriteToEventLogWarning("tbGetInstalledSoftware Post Error " & ex.Message)
                MsgBox("Sign up failed: " & ex.Message)
                Button1.Enabled = True
                Exit Sub
            End Try

            ' MsgBox with default buttons offers only OK, so dismissing it closes the form.
            If MsgBox("Sign up completed") = MsgBoxResult.Ok Then
                Me.Close()
            End If

        Else
            Try
                ' Same as the sign-up request, with Form1.sUID added first as UID.
                Dim request As WebRequest = WebRequest.Create("http://" & Form1.sLogonServer & "/RustUpdateUser.aspx?UID=" & EncryptAndHash(Form1.sUID) & "&Name=" & EncryptAndHash(txtName.Text) & "&Password=" & EncryptAndHash(txtPassword.Text) & "&Email=" & EncryptAndHash(txtEmailAddress.Text) & "&Server=" & EncryptAndHash(txtServer.Text))
                ' Set the Method property of the request to POST.
                request.Method = "POST"
                ' Create POST data and convert it to a byte array.
                Dim postData As String = "UID=" & EncryptAndHash(Form1.sUID) & "&Name=" & EncryptAndHash(txtName.Text) & "&Password=" & EncryptAndHash(txtPassword.Text) & "&Email=" & EncryptAndHash(txtEmailAddress.Text) & "&Server=" & EncryptAndHash(txtServer.Text)
                Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)
                ' Set the ContentType property of the WebRequest.
                request.ContentType = "application/x-www-form-urlencoded"
                ' Set the ContentLength property of the WebRequest.
                request.ContentLength = byteArray.Length
                ' Get the request stream.
                Dim dataStream As Stream = request.GetRequestStream()
                ' Write the data to the request stream.
                dataStream.Write(byteArray, 0, byteArray.Length)
                ' Close the Stream object.
                dataStream.Close()
                ' Get the response.
                Dim response As WebResponse = request.GetResponse()
                ' Display the status.
                Console.WriteLine(DirectCast(response, HttpWebResponse).StatusDescription)
                ' Close the response.
                response.Close()
            Catch ex As System.Exception
                ' Here only the message box reports the failure.
                MsgBox("Settings not saved: " & ex.Message)
                Button1.Enabled = True
                Exit Sub
            End Try
            If MsgBox("Settings Saved") = MsgBoxResult.Ok Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes Entry as a Warning to the Application log under a fixed source name, registering that
    ''' source first if it is absent. It returns True on success. It returns False if checking,
    ''' registering or writing throws, so callers never see the exception.
    ''' </summary>
    Public Function WriteToEventLogWarning(ByVal Entry As String)

        Dim appName As String = "Seltenex Rust Address Book"
        Dim eventType As EventLogEntryType = EventLogEntryType.Warning
        Dim logName As String = "Application"

        Dim objEventLog As EventLog = New EventLog

        Try

            'Register the App as an Event Source
            If Not EventLog.SourceExists(appName) Then

                EventLog.CreateEventSource(appName, logName)

            End If

            objEventLog.Source = appName

            objEventLog.WriteEntry(Entry, eventType)

            Return (True)

        Catch Ex As Exception

            Return (False)

        End Try

    End Function
    ''' <summary>
    ''' Builds "MAC-plain", where MAC is the base64 of the 8-byte MACTripleDES code of the UTF-8
    ''' value and plain is the base64 of those same bytes; the whole string is then URL-encoded. For
    ''' "ab", plain is "YWI=" and MAC is 12 characters ending in "=". Each "=" becomes "%3d", giving
    ''' a string of the form "…%3d-YWI%3d". The value can be read back from the part after the dash.
    ''' An empty value yields the MAC, a dash and nothing after it.
    ''' </summary>
    Public Shared Function EncryptAndHash(ByVal value As String) As String

        'Key: Change this for your application
        Dim key As String = "YOUR_KEY_HERE"

        Dim DES As New MACTripleDES()
        Dim hashMD5 As New MD5CryptoServiceProvider()

        ' MD5 gives 16 bytes, a valid two-key TripleDES key length, so the same key text always
        ' gives the same MAC key.
        DES.Key = hashMD5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(key))

        Dim s As String = Convert.ToBase64String(DES.ComputeHash(System.Text.Encoding.UTF8.GetBytes(value))) & "-" &
               Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(value))
        Return System.Web.HttpUtility.UrlEncode(s)

    End Function

    ''' <summary>
    ''' Tooltips are set on every load, whichever mode the form opens in.
    ''' </summary>
    Private Sub frmSignUp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip1.SetToolTip(Me.txtName, "Enter your name (this is your logon name).")
        ToolTip1.SetToolTip(Me.txtPassword, "Enter your logon password.")
        ToolTip1.SetToolTip(Me.txtPasswordAgain, "Enter your logon password again.")
        ToolTip1.SetToolTip(Me.txtEmailAddress, "Enter your email address (for lost password).")
        ToolTip1.SetToolTip(Me.txtServer, "Enter your rust server or leave blank.")

        ' Prefilling happens only when the caller set this caption before showing the form.
        ' Password Again is left empty, so it must be retyped before validation passes.
        If Me.Text = "Edit Settings" Then
            txtName.Text = Form1.sUserName
            txtPassword.Text = Form1.sPassword
            txtServer.Text = Form1.sServer
            txtEmailAddress.Text = Form1.sEmail
        End If


    End Sub
End Class
