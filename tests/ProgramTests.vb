' The program's jobs, through its own forms, against the address-book server stand-in that Server starts.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ProgramTests

    ''' <summary>
    ''' Driver.Messages is shared by every test, so it is emptied before each one and each test's
    ''' assertions see only the MsgBox texts it caused itself.
    ''' </summary>
    <SetUp>
    Public Sub ClearMessages()
        Messages.Clear()
    End Sub

    ' Logs on through Form1; inBook gets the address book once its list has loaded, and more answers the dialogs opened from it.
    Private Sub LogOn(sName As String, sPassword As String, inBook As Action(Of frmAddressBook), ParamArray more() As Action(Of Form))
        Using logon As New Form1
            logon.Show()
            logon.txtName.Text = sName
            logon.txtPassword.Text = sPassword
            ' The address book is the first dialog the logon click opens. This answer polls until
            ' ListBox2 fills, because the entries load after the book opens; WaitFor gives up
            ' after 20 seconds, so inBook still runs for an account with no entries. Hiding the
            ' book lets Drive's wait for its answered dialogs end.
            Dim bookAnswer As Action(Of Form) = Sub(form)
                                                    Dim book As frmAddressBook = DirectCast(form, frmAddressBook)
                                                    WaitFor(Function() book.ListBox2.Items.Count > 0)
                                                    inBook(book)
                                                    book.Hide()
                                                End Sub
            ' Answers are dealt out in order of opening, so the book answer goes first and the
            ' more answers take the dialogs opened from the book, such as message boxes raised
            ' inside inBook.
            Drive(AddressOf logon.Button1.PerformClick, {bookAnswer}.Concat(more).ToArray())
        End Using
        RustAddressBook.My.MyProject.Forms.frmAddressBook = Nothing ' the next logon loads a new address book
    End Sub

    Private Function Items(list As ListBox) As String()
        Return list.Items.Cast(Of Object)().Select(Function(item) item.ToString()).ToArray()
    End Function

    Private Function Remote(sName As String, sPassword As String, iEntry As Integer) As String
        File.Delete("RustDesk.log")
        LogOn(sName, sPassword, Sub(book)
                                    ' The tests expect pressing Button1 to start RustDesk with the
                                    ' address at the selected index of ListBox1.
                                    book.ListBox1.SelectedIndex = iEntry
                                    book.Button1.PerformClick()
                                End Sub)
        WaitFor(Function() File.Exists("RustDesk.log") AndAlso File.ReadAllText("RustDesk.log").EndsWith(vbLf))
        Return File.ReadAllText("RustDesk.log").Trim()
    End Function

    <Test>
    Public Sub AboutOpensFromTheLogonWindowAndTheAddressBook()
        Dim titles As New List(Of String)
        Dim about As Action(Of Form) = Sub(box)
                                           titles.Add(DirectCast(box, AboutBox1).LabelProductName.Text & " " & DirectCast(box, AboutBox1).LabelCopyright.Text)
                                           DirectCast(box, AboutBox1).OKButton.PerformClick()
                                       End Sub
        Using logon As New Form1
            logon.Show()
            Assert.That(logon.Visible And logon.Text = "Rust Desktop Address Book (c)2023 Sam Sample")
            Drive(AddressOf logon.Button3.PerformClick, about)
        End Using
        ' This Drive runs inside the book answer, within the book's own message loop; since its
        ' list of forms already open holds the book, only the About box counts as new.
        LogOn("bob", "pw-bob", Sub(book) Drive(AddressOf book.AboutToolStripMenuItem.PerformClick, about))
        Assert.That(titles, [Is].EqualTo({"Rust Desktop Address Book (c)2023 Sam Sample", "Rust Desktop Address Book (c)2023 Sam Sample"}))
    End Sub

    <Test>
    Public Sub AddEditAndRemoveKeepNamesAndAddressesInStep()
        Dim book As New frmAddressBook
        Dim asked As New List(Of String)
        Form1.sUID = ""
        book.Show()
        For Each sName As String In {"a", "b", "c"}
            Drive(AddressOf book.AddAddressToolStripMenuItem.PerformClick, Sub(form) Fill(form, sName, sName & "-id", asked))
        Next
        ' Editing b to B leaves a, c, B: the edited entry leaves its index and is appended at the
        ' end, and the name and address lists move together.
        book.ListBox1.SelectedIndex = 1
        Drive(AddressOf book.EditAddressToolStripMenuItem.PerformClick, Sub(form) Fill(form, "B", "B-id", asked))
        Assert.That(Items(book.ListBox1), [Is].EqualTo({"a", "c", "B"}))
        Assert.That(Items(book.ListBox2), [Is].EqualTo({"a-id", "c-id", "B-id"}))
        book.ListBox1.SelectedIndex = 1
        Drive(AddressOf book.RemoveAddressToolStripMenuItem.PerformClick, Sub(form) Fill(form, Nothing, Nothing, asked))
        Assert.That(Items(book.ListBox1), [Is].EqualTo({"a", "B"}))
        Assert.That(Items(book.ListBox2), [Is].EqualTo({"a-id", "B-id"}))
        ' Each entry is the button caption plus the two boxes as the dialog opened: both empty for
        ' Add, hence the two spaces, and the selected name and address for Edit and Remove.
        Assert.That(asked, [Is].EqualTo({"Add  ", "Add  ", "Add  ", "Edit b b-id", "Remove c c-id"}))
        book.Hide()
        book.Dispose()
    End Sub

    ' Notes what frmAddress showed, fills in the given name and address (Nothing keeps what it shows), and presses its button.
    Private Sub Fill(form As Form, sName As String, sAddress As String, asked As List(Of String))
        Dim dialog As frmAddress = DirectCast(form, frmAddress)
        asked.Add(dialog.Button1.Text & " " & dialog.txtName.Text & " " & dialog.txtAddress.Text)
        ' Both assignments belong to the single-line If, so a Nothing name leaves both boxes as
        ' shown and sAddress is then ignored.
        If sName IsNot Nothing Then dialog.txtName.Text = sName : dialog.txtAddress.Text = sAddress
        dialog.Button1.PerformClick()
    End Sub

    <Test>
    Public Sub AddressDialogRefusesAnEmptyNameOrAddress()
        ' frmAddress writes sAction only after both checks pass, so finding it still empty at the
        ' end shows that neither refused click nor Cancel handed anything back.
        frmAddressBook.sAction = ""
        Using dialog As New frmAddress
            ' The dialog opens modally inside the act. Its one answer makes both refused clicks
            ' and then cancels, and each refused click's MsgBox opens on top and goes to the next
            ' PressOk in turn.
            Drive(Sub() dialog.ShowDialog(), Sub(form)
                                                Fill(form, "", "1", New List(Of String))
                                                Fill(form, "x", "", New List(Of String))
                                                dialog.Button2.PerformClick()
                                            End Sub, AddressOf PressOk, AddressOf PressOk)
        End Using
        Assert.That(Messages, [Is].EqualTo({"Please enter a name", "Please enter an address"}))
        Assert.That(frmAddressBook.sAction, [Is].EqualTo(""))
    End Sub

    <Test>
    Public Sub SignUpMakesAnAccountThatLogsOnToItsBook()
        Using logon As New Form1
            logon.Show()
            Drive(AddressOf logon.Button2.PerformClick, Sub(form) SignUp(form, "carol", "pw-carol", "pw-carol"), AddressOf PressOk)
        End Using
        Dim account As String = File.ReadAllLines(Server.DataFile).Single(Function(sLine) sLine.Contains(vbTab & "carol" & vbTab))
        Assert.That(account, Does.EndWith(vbTab & "carol" & vbTab & "pw-carol" & vbTab & "carol@example.org" & vbTab & "relay.carol"))
        Server.Start("entry" & vbTab & account.Split(vbTab)(1) & vbTab & "Attic" & vbTab & "555")
        Dim listed() As String = Nothing
        LogOn("carol", "pw-carol", Sub(book) listed = Items(book.ListBox1).Concat(Items(book.ListBox2)).ToArray())
        Assert.That(Messages, [Is].EqualTo({"Sign up completed"}))
        Assert.That(listed, [Is].EqualTo({"Attic", "555"}))
    End Sub

    Private Sub SignUp(form As Form, sName As String, sPassword As String, sPasswordAgain As String)
        Dim dialog As frmSignUp = DirectCast(form, frmSignUp)
        dialog.txtName.Text = sName
        dialog.txtPassword.Text = sPassword
        dialog.txtPasswordAgain.Text = sPasswordAgain
        dialog.txtEmailAddress.Text = sName & "@example.org"
        dialog.txtServer.Text = "relay." & sName
        dialog.Button1.PerformClick()
        ' When the first button leaves the dialog open, the second closes it so that Drive's wait
        ' for answered dialogs can end.
        If dialog.Visible Then dialog.Button2.PerformClick()
    End Sub

    <Test>
    Public Sub SignUpRefusesPasswordsThatDontMatchAndSaysWhenTheServerFails()
        Using logon As New Form1
            logon.Show()
            Drive(AddressOf logon.Button2.PerformClick, Sub(form) SignUp(form, "dan", "pw-dan", "pw-other"), AddressOf PressOk)
            Server.StopServer()
            Drive(AddressOf logon.Button2.PerformClick, Sub(form) SignUp(form, "dan", "pw-dan", "pw-dan"), AddressOf PressOk)
            Server.Start()
        End Using
        Assert.That(Messages.Select(Function(sMessage) sMessage.Split(":"c)(0)), [Is].EqualTo({"Passwords dont match", "Sign up failed"}))
        Assert.That(File.ReadAllText(Server.DataFile), Does.Not.Contain("dan"))
    End Sub

    <Test>
    Public Sub LogOnRefusesAnEmptyNameAWrongPasswordAndAnUnreadableAnswer()
        Using logon As New Form1
            logon.Show()
            logon.txtPassword.Text = "pw-ann"
            Drive(AddressOf logon.Button1.PerformClick, AddressOf PressOk)
            logon.txtName.Text = "ann"
            logon.txtPassword.Text = "wrong"
            ' Only one PressOk follows, so a second logon started by the Enter key would open a
            ' message box that nothing answers, and Drive would time out.
            Drive(Sub() ' click, then Enter while that logon is pending: one logon
                      logon.Button1.PerformClick()
                      GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(logon.txtPassword, {New KeyPressEventArgs(Chr(13))})
                  End Sub, AddressOf PressOk)
            Assert.That(Messages, [Is].EqualTo({"Please enter a user name", "Logon Failed"}))
            Assert.That(logon.Visible)
        End Using
        Assert.That(Form1.DecryptWithHash("not encoded"), [Is].Null)
    End Sub

    <Test>
    Public Sub SettingsShowAndSaveTheAccount()
        Dim shown As String = ""
        LogOn("eve", "pw-eve", Sub(book) book.SettingsToolStripMenuItem.PerformClick(),
              Sub(form)
                  Dim settings As frmSignUp = DirectCast(form, frmSignUp)
                  shown = settings.Text & " " & settings.txtName.Text & " " & settings.txtEmailAddress.Text & " " & settings.txtServer.Text
                  settings.txtPasswordAgain.Text = settings.txtPassword.Text
                  settings.txtServer.Text = "relay.new"
                  Server.StopServer()
                  settings.Button1.PerformClick()
                  Server.Start()
                  settings.Button1.PerformClick()
              End Sub, AddressOf PressOk, AddressOf PressOk)
        Assert.That(shown, [Is].EqualTo("Edit Settings eve eve@example.org relay.old"))
        Assert.That(Messages.Select(Function(sMessage) sMessage.Split(":"c)(0)), [Is].EqualTo({"Settings not saved", "Settings Saved"}))
        ' The saved line keeps UID 3 and all other fields, with only the server changed to
        ' relay.new.
        Assert.That(File.ReadAllLines(Server.DataFile), Has.Member("account" & vbTab & "3" & vbTab & "eve" & vbTab & "pw-eve" & vbTab & "eve@example.org" & vbTab & "relay.new"))
    End Sub

    <Test>
    Public Sub ForgotPasswordSendsTheEmailToTheServer()
        Using logon As New Form1
            logon.Show()
            Dim link As LinkLabel = logon.LinkLabel1
            ' OnLinkClicked is protected, so reflection raises the click for the link's first
            ' link.
            Drive(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))}),
                  Sub(form)
                      Dim forgot As frmForgotPassword = DirectCast(form, frmForgotPassword)
                      forgot.Button1.PerformClick()
                      forgot.txtEmailAddress.Text = "ann@example.org"
                      forgot.Button1.PerformClick()
                  End Sub, AddressOf PressOk, AddressOf PressOk)
        End Using
        WaitFor(Function() Server.AddLine("").Contains("Mail to ann@example.org"))
        Assert.That(Messages, [Is].EqualTo({"Please enter your Email address.", "Your password was sent to ann@example.org"}))
        Assert.That(Server.AddLine(""), Does.Contain("Mail to ann@example.org: user name ann, password pw-ann"))
    End Sub

    <Test>
    Public Sub RemoteConnectsToTheChosenAddress()
        ' ann's entries are Office 111 and Home 222, so index 1 connects to 222 with her
        ' relay.test server. bob's server field is empty, so his call has no relay option.
        Assert.That(Remote("ann", "pw-ann", 1), [Is].EqualTo("--connect 222 --set-relay-server relay.test"))
        Assert.That(Remote("bob", "pw-bob", 0), [Is].EqualTo("--connect 333"))
    End Sub
End Class
