Imports System.Net.Http

''' <summary>
''' Keeps an address book of names and connection addresses in two parallel list boxes, with
''' ListBox1 holding names and ListBox2 holding the address at the same index. On load, Main fetches
''' the book from the logon server as a comma-separated run of name,address pairs between
''' &lt;Start&gt; and &lt;Finish&gt; markers. The add, edit and remove actions open a frmAddress
''' dialog and read the shared sAction, sName and sAddress fields once it closes. Double-clicking or
''' Button1 starts the executable with a quoted --connect argument for the selected address.
''' </summary>
Public Class frmAddressBook
    ''' <summary>
    ''' Read after the address dialog closes. Only "Add", "Edit" and "Remove" change the lists, and
    ''' the handlers reset it to empty so that a later cancelled dialog does not repeat the action.
    ''' </summary>
    Public Shared sAction As String = ""
    Public Shared sName As String = ""
    Public Shared sAddress As String = ""
    ''' <summary>
    ''' One client is shared across instances and reused for every request.
    ''' </summary>
    Private Shared ReadOnly client As New HttpClient()


    Private Sub frmAddressBook_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Main is not awaited, so the form shows first and the lists fill when the response
        ' arrives.
        Main()
    End Sub

    ' Function to add addressbook entries to listbox
    Protected Sub tbUpdateListBox(sItem As String)
        ListBox1.Items.Add(sItem)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' -1 means nothing is selected, and tbRun needs a selection to index ListBox2.
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        tbRun()
    End Sub
    'Function to load rustdesk if selected address from the addressbook
    Protected Sub tbRun()
        ' Aligns the address list with the chosen name so that SelectedItem is the paired address.
        ListBox2.SelectedIndex = ListBox1.SelectedIndex
        ' In debug mode a fixed install path and relay are used. Otherwise the executable is taken
        ' from beside the application, and a relay is passed only when Form1.sServer is non-empty.
        If Form1.bDebug = True Then
            Process.Start("C:\Program Files\RustDesk\RustDesk.exe", "--connect " + QuoteArgument(ListBox2.SelectedItem.ToString) + " --set-relay-server relay.example")
        Else
            Dim fName As String = "RustDesk.exe"
            ' TrimEnd stops a doubled backslash when StartupPath already ends with one.
            Dim Path2 As String = Application.StartupPath.TrimEnd("\"c) & "\" & fName

            If Form1.sServer <> "" Then
                Process.Start(Path2, "--connect " + QuoteArgument(ListBox2.SelectedItem.ToString) + " --set-relay-server " + QuoteArgument(Form1.sServer))
            Else
                Process.Start(Path2, "--connect " + QuoteArgument(ListBox2.SelectedItem.ToString))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wraps the value in double quotes using Windows command-line rules, where backslashes are
    ''' literal unless they precede a quote. For example, a"b\ becomes "a\"b\\".
    ''' </summary>
    Private Shared Function QuoteArgument(value As String) As String
        Dim sb As New System.Text.StringBuilder("""")
        Dim backslashes As Integer = 0
        For Each c As Char In value
            If c = "\"c Then
                backslashes += 1
            ElseIf c = """"c Then
                ' A run of n backslashes before a quote becomes 2n+1: 2n keep the backslashes
                ' literal and one escapes the quote.
                sb.Append("\"c, backslashes * 2 + 1)
                backslashes = 0
                sb.Append(c)
            Else
                ' Backslashes that are not followed by a quote are copied unchanged.
                sb.Append("\"c, backslashes)
                backslashes = 0
                sb.Append(c)
            End If
        Next
        ' Trailing backslashes are doubled so that the closing quote appended next is not escaped.
        sb.Append("\"c, backslashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' End terminates the whole application, not only this form.
    ''' </summary>
    Private Sub frmAddressBook_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        End
    End Sub
    'Function to close AddressBook
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        End
    End Sub
    'Function to add to address book
    Private Sub AddAddressToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAddressToolStripMenuItem.Click
        Dim AddressForm As New frmAddress
        AddressForm.ShowDialog()
        AddressForm.Dispose()
        If sAction = "Add" Then
            ' Both lists are appended together so their indices stay paired.
            ListBox1.Items.Add(sName)
            ListBox2.Items.Add(sAddress)
            sAction = ""
            sName = ""
            sAddress = ""
        End If
    End Sub
    'Function to edit address book
    Private Sub EditAddressToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditAddressToolStripMenuItem.Click
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        Dim AddressForm As New frmAddress
        AddressForm.txtName.Text = ListBox1.SelectedItem.ToString
        AddressForm.txtAddress.Text = ListBox2.SelectedItem.ToString
        AddressForm.Button1.Text = "Edit"
        AddressForm.ShowDialog()
        AddressForm.Dispose()
        If sAction = "Edit" Then
            ' ListBox2 is cleared first because removing ListBox1's selection fires
            ' SelectedIndexChanged, which sets ListBox2.SelectedIndex to -1 and would leave no
            ' item to remove. The edited pair is then appended at the bottom.
            ListBox2.Items.Remove(ListBox2.SelectedItem)
            ListBox1.Items.Remove(ListBox1.SelectedItem)
            sAction = ""
            ListBox1.Items.Add(sName)
            ListBox2.Items.Add(sAddress)
            sName = ""
            sAddress = ""
        End If
    End Sub


    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Mirrors the selection, which is valid only while both lists have the same count.
        ListBox2.SelectedIndex = ListBox1.SelectedIndex
    End Sub
    'Funtion to remove from addressBook
    Private Sub RemoveAddressToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveAddressToolStripMenuItem.Click
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        Dim AddressForm As New frmAddress
        AddressForm.txtName.Text = ListBox1.SelectedItem.ToString
        AddressForm.txtAddress.Text = ListBox2.SelectedItem.ToString
        AddressForm.Button1.Text = "Remove"
        AddressForm.ShowDialog()
        AddressForm.Dispose()
        If sAction = "Remove" Then
            ' Same order as in edit, for the same selection-reset reason.
            ListBox2.Items.Remove(ListBox2.SelectedItem)
            ListBox1.Items.Remove(ListBox1.SelectedItem)
            sAction = ""
        End If
    End Sub


    ''' <summary>
    ''' Produces a MACTripleDES of the value, keyed with the 16-byte MD5 of a fixed key, then
    ''' appends "-" and the Base64 of the value, all URL-encoded.
    ''' </summary>
    Public Shared Function EncryptAndHash(value As String) As String
        Dim secretkey As String = "YOUR_SECRET_KEY"
        Dim des As New System.Security.Cryptography.MACTripleDES()
        Dim hashmd5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
        des.Key = hashmd5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(secretkey))
        Dim sRes As String = Convert.ToBase64String(des.ComputeHash(System.Text.Encoding.UTF8.GetBytes(value))) & "-" & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(value))

        ' URL encoding escapes the +, / and = that Base64 can produce, so the result fits in a
        ' query string.
        Return System.Web.HttpUtility.UrlEncode(sRes)
    End Function
    'Function to change the settings
    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        Dim SettingsForm As New frmSignUp
        SettingsForm.Text = "Edit Settings"
        SettingsForm.Button1.Text = "Save Settings"
        SettingsForm.ShowDialog()
        SettingsForm.Dispose()
    End Sub
    'Function to show the About box
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        tbRun()
    End Sub
    'main function to get addresses from server
    Public Async Function Main() As Task

        Dim iStart As Integer = 0
        Dim iFinish As Integer = 0
        Dim sResponse As String = ""
        Try
            Using response As HttpResponseMessage = Await client.GetAsync("http://" & Form1.sLogonServer & "/RustGetAddress.aspx?UID=" & EncryptAndHash(Form1.sUID))
                response.EnsureSuccessStatusCode()
                Dim responseBody As String = Await response.Content.ReadAsStringAsync()

                Console.WriteLine(responseBody)
                sResponse = responseBody
            End Using
        Catch e As HttpRequestException
            Console.WriteLine(vbLf + "Exception Caught!")
            Console.WriteLine("Message :{0} ", e.Message)
        End Try
        ' InStr is 1-based and returns 0 when the text is missing, and 7 is the length of
        ' "<Start>". For "<Start>a,b<Finish>", iStart is 8, iFinish is 11-8=3, and Mid returns
        ' "a,b".
        iStart = InStr(sResponse, "<Start>")
        iStart = iStart + 7
        iFinish = InStr(sResponse, "<Finish>")
        iFinish = iFinish - iStart

        Dim scut As String = Mid(sResponse, iStart, iFinish)
        Dim entries = New List(Of String)(scut.Split(","c))

        ' The manual increment makes each pass consume one name and one address. The Count-2 bound
        ' guarantees that entries(i+1) exists, so an unpaired trailing item is skipped.
        For i As Integer = 0 To entries.Count - 2
            tbUpdateListBox(entries(i))
            i = i + 1
            ListBox2.Items.Add(entries(i))
        Next
    End Function

End Class
