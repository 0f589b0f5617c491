' Stand-in for the address-book web server (the MyAccounts site), which can't be had here. Not that server:
' a small HttpListener program on 127.0.0.1 that keeps accounts and their address books in a plain text file
' and sends no mail. Start: AddressBookServer.exe <port> [data file, default AddressBook.txt]
' Data file, one tab-separated line each:  account UID Name Password Email Server  /  entry UID Name Address
Module AddressBookServer
    Private sDataFile As String
    Private accounts As New List(Of String()) ' UID, Name, Password, Email, Server
    Private entries As New List(Of String())  ' UID, Name, Address

    Sub Main(args() As String)
        sDataFile = If(args.Length > 1, args(1), "AddressBook.txt")
        If File.Exists(sDataFile) Then
            For Each sLine As String In File.ReadAllLines(sDataFile)
                Dim fields() As String = sLine.Split(vbTab)
                If fields(0) = "account" AndAlso fields.Length = 6 Then accounts.Add(fields.Skip(1).ToArray())
                If fields(0) = "entry" AndAlso fields.Length = 4 Then entries.Add(fields.Skip(1).ToArray())
            Next
        End If
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/MyAccounts/")
        listener.Start()
        Console.WriteLine("Address-book server stand-in on http://127.0.0.1:" & args(0) & "/MyAccounts/, data in " & Path.GetFullPath(sDataFile))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim sPage As String = context.Request.Url.AbsolutePath.Substring("/MyAccounts/".Length)
            Dim sBody As String = Answer(sPage, context.Request)
            If sBody Is Nothing Then context.Response.StatusCode = 404 : sBody = "Not found"
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(sBody)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function Answer(sPage As String, request As HttpListenerRequest) As String
        Select Case sPage
            Case "RustAddUser.aspx"
                Dim iUID As Integer = accounts.Select(Function(a) CInt(Val(a(0)))).DefaultIfEmpty(0).Max() + 1
                accounts.Add({CStr(iUID), Field(request, "Name"), Field(request, "Password"), Field(request, "Email"), Field(request, "Server")})
                Save()
                Return "Account " & iUID & " made"
            Case "RustUpdateUser.aspx"
                Dim sUID As String = Field(request, "UID")
                Dim account() As String = accounts.FirstOrDefault(Function(a) a(0) = sUID)
                If account Is Nothing Then Return "No such account"
                accounts(accounts.IndexOf(account)) = {account(0), Field(request, "Name"), Field(request, "Password"), Field(request, "Email"), Field(request, "Server")}
                Save()
                Return "Account " & account(0) & " changed"
            Case "RustLogon.aspx"
                Dim sName As String = Field(request, "Name"), sPassword As String = Field(request, "Password")
                Dim account() As String = accounts.FirstOrDefault(Function(a) a(1) = sName AndAlso a(2) = sPassword)
                If account Is Nothing Then Return "<Start><Finish>"
                Return "<Start>" & EncryptAndHash(account(0)) & "," & EncryptAndHash(account(4)) & "," & EncryptAndHash(account(3)) & "<Finish>"
            Case "RustGetAddress.aspx"
                Dim sUID As String = Field(request, "UID")
                Return "<Start>" & String.Join(",", entries.Where(Function(en) en(0) = sUID).Select(Function(en) en(1) & "," & en(2))) & "<Finish>"
            Case "RustForgotPassword.aspx"
                Dim sEmail As String = Field(request, "Email")
                Dim account() As String = accounts.FirstOrDefault(Function(a) a(3) = sEmail)
                If account Is Nothing Then
                    Console.WriteLine("Forgot password: no account has the email " & sEmail)
                Else
                    Console.WriteLine("Mail to " & account(3) & ": user name " & account(1) & ", password " & account(2))
                End If
                Return "OK"
        End Select
        Return Nothing
    End Function

    ' A value the program sends is "<MAC>-<base64 of the value>"; the value is read after the "-".
    Private Function Field(request As HttpListenerRequest, sName As String) As String
        Dim sCode As String = If(request.QueryString(sName), "").Replace(" ", "+")
        Return Encoding.UTF8.GetString(Convert.FromBase64String(sCode.Substring(sCode.IndexOf("-") + 1)))
    End Function

    ' The logon answer's values, MAC'd with the key of the program's Form1.EncryptAndHash so that its DecryptWithHash takes them.
    Private Function EncryptAndHash(sValue As String) As String
        Dim mac As New System.Security.Cryptography.MACTripleDES()
        mac.Key = System.Security.Cryptography.MD5.Create().ComputeHash(Encoding.UTF8.GetBytes("YOUR_HASH_KEY"))
        Return Uri.EscapeDataString(Convert.ToBase64String(mac.ComputeHash(Encoding.UTF8.GetBytes(sValue))) & "-" & Convert.ToBase64String(Encoding.UTF8.GetBytes(sValue)))
    End Function

    Private Sub Save()
        File.WriteAllLines(sDataFile, accounts.Select(Function(a) "account" & vbTab & String.Join(vbTab, a)).Concat(
                           entries.Select(Function(en) "entry" & vbTab & String.Join(vbTab, en))))
    End Sub
End Module
