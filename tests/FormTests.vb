''' <summary>Each job of the window, through frmAutoLogon shown as the program shows it, against a Winlogon key in a temporary Mono registry.</summary>
Public Class FormTests
    ''' <summary>
    ''' Subkey path relative to Registry.LocalMachine; every helper deletes, writes or opens this
    ''' one key, so each test first calls SetWinlogon to replace whatever an earlier test left
    ''' there.
    ''' </summary>
    Private Const WinlogonPath As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon"

    Shared Sub New()
        ' Mono keeps its registry in files under MONO_REGISTRY_PATH. A new random folder under the
        ' temp directory gives the tests an empty store of their own, and the shared constructor
        ' sets it before any test reaches Registry.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()))
    End Sub

    ''' <summary>Writes the Winlogon key with these name/value pairs; with none, leaves no key at all.</summary>
    Private Shared Sub SetWinlogon(ParamArray pairs() As String)
        ' Passing False means a missing key is not an error, so the key is always cleared before
        ' it is written or left absent.
        Registry.LocalMachine.DeleteSubKeyTree(WinlogonPath, False)
        If pairs.Length = 0 Then Return
        Using key = Registry.LocalMachine.CreateSubKey(WinlogonPath)
            ' The pairs are read as name then value, so ("AutoAdminLogon", "1", "DefaultUserName",
            ' "alice") visits i = 0 and 2. An odd count indexes past the end.
            For i = 0 To pairs.Length - 1 Step 2
                ' A String value is stored as RegistryValueKind.String, the same kind the OK test
                ' expects the form to write.
                key.SetValue(pairs(i), pairs(i + 1))
            Next
        End Using
    End Sub

    Private Shared Function Winlogon() As RegistryKey
        ' The key is opened read-only, and the result is Nothing when the key does not exist,
        ' which the last OK case checks.
        Return Registry.LocalMachine.OpenSubKey(WinlogonPath)
    End Function

    Private Shared Function Open() As AutoLogon2.frmAutoLogon
        Dim form As New AutoLogon2.frmAutoLogon()
        form.Show()
        ' Pumps the messages queued by Show so the form is settled before the tests read its
        ' controls.
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Find(Of T As Control)(form As Form, name As String) As T
        ' Searching all children finds controls inside containers. The first match is taken, and a
        ' wrong name throws because the result array is empty.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function Boxes(form As Form) As TextBox()
        ' The order is user, password, domain, and the tests index the boxes as 0, 1 and 2.
        Return {Find(Of TextBox)(form, "txtUsername"), Find(Of TextBox)(form, "txtPassword"), Find(Of TextBox)(form, "txtDomain")}
    End Function

    <Fact>
    Public Sub LoadShowsTheWinlogonSettings()
        SetWinlogon("AutoAdminLogon", "1", "DefaultUserName", "alice", "DefaultPassword", "secret", "DefaultDomainName", "CORP")
        Using form = Open()
            Assert.True(Find(Of RadioButton)(form, "optYes").Checked)
            Assert.Equal({"alice", "secret", "CORP"}, Boxes(form).Select(Function(box) box.Text))
            Assert.All(Boxes(form), Sub(box) Assert.True(box.Enabled))
        End Using

        SetWinlogon("AutoAdminLogon", "0", "DefaultUserName", "alice")
        Using form = Open()
            Assert.True(Find(Of RadioButton)(form, "optNo").Checked)
            Assert.All(Boxes(form), Sub(box) Assert.False(box.Enabled))
        End Using

        ' With no key at all, the form still defaults to Yes.
        SetWinlogon()
        Using form = Open()
            Assert.True(Find(Of RadioButton)(form, "optYes").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAnOptionEnablesOrDisablesTheBoxes()
        SetWinlogon("AutoAdminLogon", "1")
        Using form = Open()
            Find(Of RadioButton)(form, "optNo").Checked = True
            Assert.False(Find(Of RadioButton)(form, "optYes").Checked)
            Assert.All(Boxes(form), Sub(box) Assert.False(box.Enabled))
            ' Disabled boxes are shown in the button-face colour, and enabled ones in the window
            ' colour.
            Assert.All(Boxes(form), Sub(box) Assert.Equal(SystemColors.ButtonFace, box.BackColor))

            Find(Of RadioButton)(form, "optYes").Checked = True
            Assert.False(Find(Of RadioButton)(form, "optNo").Checked)
            Assert.All(Boxes(form), Sub(box) Assert.True(box.Enabled))
            Assert.All(Boxes(form), Sub(box) Assert.Equal(SystemColors.Window, box.BackColor))
        End Using
    End Sub

    <Fact>
    Public Sub OkSavesTheSettingsAndCloses()
        SetWinlogon("AutoAdminLogon", "0", "DefaultUserName", "bob")
        Dim form = Open()
        Find(Of RadioButton)(form, "optYes").Checked = True
        ' The padding around " alice " and " CORP " checks that user name and domain are saved
        ' trimmed.
        Boxes(form)(0).Text = " alice "
        Boxes(form)(1).Text = "secret"
        Boxes(form)(2).Text = " CORP "
        Find(Of Button)(form, "cmdOK").PerformClick()
        ' No Using is needed here, because OK closes the form and a closed modeless form is
        ' disposed.
        Assert.True(form.IsDisposed)
        Using key = Winlogon()
            Assert.Equal(RegistryValueKind.String, key.GetValueKind("AutoAdminLogon"))
            Assert.Equal({"1", "alice", "secret", "CORP"}, {key.GetValue("AutoAdminLogon"), key.GetValue("DefaultUserName"), key.GetValue("DefaultPassword"), key.GetValue("DefaultDomainName")})
        End Using

        form = Open()
        Assert.Equal("alice", Boxes(form)(0).Text)
        Find(Of RadioButton)(form, "optNo").Checked = True
        Find(Of Button)(form, "cmdOK").PerformClick()
        Using key = Winlogon()
            Assert.Equal("0", key.GetValue("AutoAdminLogon"))
            ' Saving with No removes the stored password.
            Assert.Null(key.GetValue("DefaultPassword"))
        End Using

        SetWinlogon()
        form = Open()
        ' With no key and nothing changed, OK closes without creating the key.
        Find(Of Button)(form, "cmdOK").PerformClick()
        Assert.True(form.IsDisposed)
        Assert.Null(Winlogon())
    End Sub

    <Fact>
    Public Sub DomainTypedInTheUserNameMovesToTheDomainBox()
        SetWinlogon("AutoAdminLogon", "1")
        Using form = Open()
            Dim user = Boxes(form)(0), domain = Boxes(form)(2)
            user.Text = "corp\alice"
            user.Focus()
            ' Leaving the user box with "corp\alice" while the domain box is empty moves "CORP",
            ' upper-cased, into the domain box and leaves "alice".
            domain.Focus()
            Assert.Equal({"alice", "CORP"}, {user.Text, domain.Text})

            user.Text = "corp\alice"
            domain.Text = "OTHER"
            user.Focus()
            domain.Focus()
            ' When the domain box is already filled, the user text is left alone.
            Assert.Equal({"corp\alice", "OTHER"}, {user.Text, domain.Text})
        End Using
    End Sub

    <Fact>
    Public Sub EnteringABoxSelectsAllOfItsText()
        SetWinlogon("AutoAdminLogon", "1", "DefaultUserName", "alice", "DefaultPassword", "secret", "DefaultDomainName", "CORP")
        Using form = Open()
            For Each box In Boxes(form)
                ' Clearing the selection first proves that entering the box is what selects all of
                ' its text.
                box.Select(0, 0)
                box.Focus()
                Application.DoEvents()
                Assert.Equal(box.Text.Length, box.SelectionLength)
            Next
        End Using
    End Sub
End Class
