''' <summary>Each job of the window, through frmAutoLogon shown as the program shows it, against a Winlogon key in a temporary Mono registry.</summary>
Public Class FormTests
    Private Const WinlogonPath As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon"

    Shared Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()))
    End Sub

    ''' <summary>Writes the Winlogon key with these name/value pairs; with none, leaves no key at all.</summary>
    Private Shared Sub SetWinlogon(ParamArray pairs() As String)
        Registry.LocalMachine.DeleteSubKeyTree(WinlogonPath, False)
        If pairs.Length = 0 Then Return
        Using key = Registry.LocalMachine.CreateSubKey(WinlogonPath)
            For i = 0 To pairs.Length - 1 Step 2
                key.SetValue(pairs(i), pairs(i + 1))
            Next
        End Using
    End Sub

    Private Shared Function Open() As AutoLogon2.frmAutoLogon
        Dim form As New AutoLogon2.frmAutoLogon()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function Boxes(form As Form) As TextBox()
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

        SetWinlogon()
        Using form = Open()
            Assert.True(Find(Of RadioButton)(form, "optYes").Checked)
        End Using
    End Sub
End Class
