Imports System.Net.Http
Imports System.Threading.Tasks

Partial Public Class Form1

    Public Shared sUID As String
    Public Shared bDebug As Boolean = False
    Public Shared sServer As String = ""
    Public Shared sUserName As String = ""
    Public Shared sPassword As String = ""
    Public Shared sEmail As String = ""
    ''' <summary>
    ''' Form1_Load always replaces this starting value before any logon can be sent.
    ''' </summary>
    Public Shared sLogonServer As String = "10.0.0.179:100/MyAccounts"
    ''' <summary>
    ''' A single shared HttpClient serves every logon request.
    ''' </summary>
    Private Shared ReadOnly client As New HttpClient()

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        tbLogon()

    End Sub
    ''' <summary>
    ''' Both boxes must be non-empty, and the first empty one gets focus. Button1 stays disabled
    ''' while Main is awaited, so neither a click nor Enter in txtPassword can start a second
    ''' request before the first ends.
    ''' </summary>
    Protected Async Sub tbLogon()
        Dim sValue As String = txtName.Text
        If sValue = "" Then

            MsgBox("Please enter a user name")
            txtName.Focus()
            Return
        End If
        sValue = txtPassword.Text
        If sValue = "" Then

            MsgBox("Please enter a Password")
            txtPassword.Focus()
            Return
        End If
        Button1.Enabled = False
        Await Main()
        Button1.Enabled = True

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim sForm As New frmSignUp
        sForm.ShowDialog()
        sForm.Dispose()

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The debug flag picks the default address. A non-empty RUST_LOGON_SERVER variable
        ' overrides either choice. When the variable is unset it returns Nothing, which VB
        ' compares as equal to "", so the default stays.
        If (bDebug = True) Then sLogonServer = "10.0.0.179:100/MyAccounts" Else sLogonServer = "www.addressbook-server.example/MyAccounts"
        If Environment.GetEnvironmentVariable("RUST_LOGON_SERVER") <> "" Then sLogonServer = Environment.GetEnvironmentVariable("RUST_LOGON_SERVER")

        ToolTip1.SetToolTip(txtName, "Enter your name.")
        ToolTip1.SetToolTip(txtPassword, "Enter your password.")
        ToolTip1.SetToolTip(Button1, "Logon to your address book.")
        ToolTip1.SetToolTip(Button2, "Sign up for your free address book.")
        ToolTip1.SetToolTip(Button3, "About rust address book.")
        txtName.Focus()

    End Sub

    ''' <summary>
    ''' The MAC key is the 16-byte MD5 digest of sHashKey. The output is Base64(MAC of the UTF-8
    ''' value), then "-", then Base64 of the value itself, all URL-encoded. For example, "ab" gives
    ''' a second part of "YWI=". The value can therefore be read back without the key, and the MAC
    ''' only lets a reader detect a change. Base64 never contains "-", so the hyphen is a reliable
    ''' separator.
    ''' </summary>
    Public Shared Function EncryptAndHash(ByVal value As String) As String
        ' Create a byte array of the value we want to hash
        Dim sHashKey As String = "YOUR_HASH_KEY"
        Dim myMac As New System.Security.Cryptography.MACTripleDES ' A message authentication code (MAC) is a short piece of information used to authenticate a message
        Dim md5Crypto As New System.Security.Cryptography.MD5CryptoServiceProvider
        myMac.Key = md5Crypto.ComputeHash(System.Text.Encoding.UTF8.GetBytes(sHashKey)) ' Convert the key to bytes
        Dim sEncoded As String = Convert.ToBase64String(myMac.ComputeHash(System.Text.Encoding.UTF8.GetBytes(value))) & "-" _
        & System.Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(value))
        Return System.Web.HttpUtility.UrlEncode(sEncoded)
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        AboutBox1.ShowDialog()

    End Sub

    ''' <summary>
    ''' DecryptWithHash reverses EncryptAndHash and checks the result. It returns Nothing when the
    ''' MAC does not match. It also returns Nothing on any exception, such as a missing "-" (index
    ''' out of range) or bad Base64.
    ''' </summary>
    Public Shared Function DecryptWithHash(ByVal encoded As String) As String
        Dim sHashKey As String = "YOUR_HASH_KEY"
        Dim sValue As String = ""
        Try
            Dim myMac As New System.Security.Cryptography.MACTripleDES
            Dim md5Crypto As New System.Security.Cryptography.MD5CryptoServiceProvider
            myMac.Key = md5Crypto.ComputeHash(System.Text.Encoding.UTF8.GetBytes(sHashKey)) ' Convert the key to byte
            Dim sCode As String = System.Web.HttpUtility.UrlDecode(encoded)
            ' UrlDecode turns "+" into a space, so any "+" from Base64 that arrived unencoded is
            ' restored here before decoding.
            sCode = sCode.Replace(" ", "+") ' plus sign somehow translates to a space
            sValue = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(sCode.Split("-")(1))) ' Convert BACK to string, Split to get the  unencrypted hashed value
            Dim hashstring As String = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(sCode.Split("-")(0))) ' Split to get the crypt hashed value
            ' Both MACs go through the same UTF-8 conversion, so identical bytes give identical
            ' strings.
            Dim hashcode As String = System.Text.Encoding.UTF8.GetString(myMac.ComputeHash(System.Text.Encoding.UTF8.GetBytes(sValue)))
            If Not Object.Equals(hashstring, hashcode) Then
                Return Nothing
            End If
        Catch ex As Exception
            sValue = Nothing
        End Try

        Return sValue

    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' The timer fires once because it disables itself on the first tick.
        Timer1.Enabled = False
        txtName.Focus()

    End Sub

    Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPassword.KeyPress

        If e.KeyChar = ControlChars.Cr And Button1.Enabled Then 'enter key pressed while no logon is pending
            tbLogon()
        End If

    End Sub

    ''' <summary>
    ''' Main sends both fields through EncryptAndHash in one GET. Any network or status failure is
    ''' only written to the console. sHTML then stays empty and falls into the "Logon Failed" branch
    ''' below.
    ''' </summary>
    Async Function Main() As Task

        Dim iFrom As Integer = 0
        Dim iTo As Integer = 0
        Dim sHTML As String = ""

        ' Call asynchronous network methods in a try/catch block to handle exceptions.

        Try

            ' Three ways to make a request are, 1) using the client object .GetAsync
            ' 2) Invoke .SendAsync method using HttpMethod.Post. 3) Invoke .PostAsync
            Using httpResponse As HttpResponseMessage = Await client.GetAsync(
                "http://" & sLogonServer & "/RustLogon.aspx?Name=" & EncryptAndHash(txtName.Text) & "&Password=" & EncryptAndHash(txtPassword.Text))
                httpResponse.EnsureSuccessStatusCode()
                Dim responseBody As String = Await httpResponse.Content.ReadAsStringAsync()
                Console.WriteLine(responseBody)
                sHTML = responseBody
            End Using
        Catch e As Exception
            Console.WriteLine(vbLf & "Exception Caught!")
            Console.WriteLine("Message :{0} ", e.Message)
        End Try

        ' InStr is 1-based and returns 0 when the tag is not found. Adding 7 skips "<Start>". So
        ' iFrom = 7 means no start tag, iTo = 0 means no finish tag, and iFrom = iTo means nothing
        ' lies between them. For example, "<Start>a,b,c<Finish>" gives iFrom 8 and iTo 13, so the
        ' length is 5 and the result is "a,b,c".
        iFrom = InStr(sHTML, "<Start>")
        iFrom = iFrom + 7
        iTo = InStr(sHTML, "<Finish>")
        If iFrom = iTo Or iFrom = 7 Or iTo = 0 Then

            MsgBox("Logon Failed")
            Return
        End If
        iTo = iTo - iFrom
        Dim sCode As String = Mid(sHTML, iFrom, iTo)
        ' At least three comma-separated fields are needed, each in EncryptAndHash format.
        ' UrlEncode escapes commas, so a field cannot hold a raw one.
        Dim sDecoded() As String = sCode.Split(",")
        sUID = DecryptWithHash(sDecoded(0))
        sServer = DecryptWithHash(sDecoded(1))
        sEmail = DecryptWithHash(sDecoded(2))
        sUserName = txtName.Text
        sPassword = txtPassword.Text
        ' A UID that failed to decode is Nothing, which compares as "", so the form stays visible.
        ' Otherwise the form hides and the address book opens modally.
        If sUID > "" Then
            Me.Hide()
            frmAddressBook.ShowDialog()
        End If


    End Function

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        frmForgotPassword.ShowDialog()

    End Sub
End Class
