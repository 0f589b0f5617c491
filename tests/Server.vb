' Starts the address-book server stand-in on a free loopback port for all tests, points the program at it
' through RUST_LOGON_SERVER, and runs the tests in a new folder, where RustDesk.log is written.
<SetUpFixture>
Public Class Server
    Public Shared DataFile As String
    Public Shared Output As New Text.StringBuilder
    Private Shared process As Process
    Private Shared sPort As String

    <OneTimeSetUp>
    Public Shared Sub StartOnce()
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        DataFile = Path.GetFullPath("AddressBook.txt")
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        sPort = CStr(CType(listener.LocalEndpoint, Net.IPEndPoint).Port)
        listener.Stop()
        Environment.SetEnvironmentVariable("RUST_LOGON_SERVER", "127.0.0.1:" & sPort & "/MyAccounts")
        Form1.sLogonServer = "127.0.0.1:" & sPort & "/MyAccounts" ' before any Form1 loads, no request goes to the fixed address
        Start("account" & vbTab & "1" & vbTab & "ann" & vbTab & "pw-ann" & vbTab & "ann@example.org" & vbTab & "relay.test",
              "entry" & vbTab & "1" & vbTab & "Office" & vbTab & "111",
              "entry" & vbTab & "1" & vbTab & "Home" & vbTab & "222",
              "account" & vbTab & "2" & vbTab & "bob" & vbTab & "pw-bob" & vbTab & "bob@example.org" & vbTab,
              "entry" & vbTab & "2" & vbTab & "Lab" & vbTab & "333",
              "account" & vbTab & "3" & vbTab & "eve" & vbTab & "pw-eve" & vbTab & "eve@example.org" & vbTab & "relay.old",
              "entry" & vbTab & "3" & vbTab & "Den" & vbTab & "444")
    End Sub

    ' Adds lines to the data file, then starts the stand-in anew, as the README says to do for address-book entries.
    Public Shared Sub Start(ParamArray lines() As String)
        StopServer()
        SyncLock Output
            Output.Clear()
        End SyncLock
        File.AppendAllLines(DataFile, lines)
        Dim sExe As String = Path.Combine(TestContext.CurrentContext.TestDirectory, "AddressBookServer.exe")
        process = New Process With {.StartInfo = New ProcessStartInfo("mono", """" & sExe & """ " & sPort & " """ & DataFile & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        AddHandler process.OutputDataReceived, Sub(sender, e) AddLine(e.Data)
        process.Start()
        process.BeginOutputReadLine()
        Driver.WaitFor(Function() AddLine("").Contains("stand-in on http://127.0.0.1:" & sPort))
    End Sub

    ' The stand-in's console so far, with the given line added; its lines come in on another thread.
    Public Shared Function AddLine(sLine As String) As String
        SyncLock Output
            If sLine <> "" Then Output.AppendLine(sLine)
            Return Output.ToString()
        End SyncLock
    End Function

    <OneTimeTearDown>
    Public Shared Sub StopServer()
        If process IsNot Nothing AndAlso Not process.HasExited Then process.Kill() : process.WaitForExit()
    End Sub
End Class
