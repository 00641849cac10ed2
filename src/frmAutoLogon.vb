Public Class frmAutoLogon
    Private Delegate Sub SimpleDelegate()

    Private Sub txtUsername_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsername.Enter
        ' Queues SelectAll to run after the Enter event has been processed, so the whole text is
        ' selected once the box has focus.
        Me.BeginInvoke(New SimpleDelegate(AddressOf txtUsername.SelectAll))
    End Sub

    Private Sub txtPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.Enter
        Me.BeginInvoke(New SimpleDelegate(AddressOf txtPassword.SelectAll))
    End Sub

    Private Sub txtDomain_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDomain.Enter
        Me.BeginInvoke(New SimpleDelegate(AddressOf txtDomain.SelectAll))
    End Sub

    Private Sub frmAutoLogon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim registryKey As Microsoft.Win32.RegistryKey

        registryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon")

        If Not registryKey Is Nothing Then
            ' A missing value yields Nothing, which Val turns into 0, giving No; a stored "1"
            ' gives 1 > 0, so Yes.
            optYes.Checked = (Val(registryKey.GetValue("AutoAdminLogon")) > 0)

            ' Called directly because setting Checked raises CheckedChanged only on a change, so
            ' the boxes could otherwise keep the wrong enabled state.
            EnableLogonControls(Me, New System.EventArgs)

            txtUsername.Text = registryKey.GetValue("DefaultUserName")
            txtPassword.Text = registryKey.GetValue("DefaultPassword")
            txtDomain.Text = registryKey.GetValue("DefaultDomainName")

            registryKey.Close()
        Else
            ' With no Winlogon key to read, the form defaults to Yes.
            optYes.Checked = True
        End If
    End Sub

    ''' <summary>Event handler for cmdOK</summary>
    Protected Friend Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim registryKey As Microsoft.Win32.RegistryKey

        registryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", True)

        If Not registryKey Is Nothing Then
            ' Saved as the strings "1" or "0", which Load reads back through Val.
            registryKey.SetValue("AutoAdminLogon", IIf(optYes.Checked, "1", "0"), Microsoft.Win32.RegistryValueKind.String)
            registryKey.SetValue("DefaultUserName", txtUsername.Text.Trim(), Microsoft.Win32.RegistryValueKind.String)
            If optYes.Checked Then
                registryKey.SetValue("DefaultPassword", txtPassword.Text, Microsoft.Win32.RegistryValueKind.String)
            Else
                ' Choosing No removes the stored password; False means no error is raised if it is
                ' already absent.
                registryKey.DeleteValue("DefaultPassword", False)
            End If
            registryKey.SetValue("DefaultDomainName", txtDomain.Text.Trim, Microsoft.Win32.RegistryValueKind.String)

            registryKey.Close()
        End If

        ' The form closes even if the key could not be opened, and then nothing is saved.
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>Disable or Enable the 'automatic logon' controls. This is down simply so we don't have to use two different event handlers for both radio buttons.</summary>
    Private Sub EnableLogonControls(ByVal sender As Object, ByVal e As System.EventArgs) Handles optYes.CheckedChanged, optNo.CheckedChanged
        Dim blnEnabled As Boolean
        Dim backColor As System.Drawing.Color

        If optYes.Checked Then
            blnEnabled = True
            backColor = SystemColors.Window
        Else
            blnEnabled = False
            backColor = SystemColors.ButtonFace
        End If

        ' Setting optNo can raise CheckedChanged and re-enter this handler, which then finds
        ' nothing left to change.
        optNo.Checked = Not optYes.Checked

        With txtUsername
            .Enabled = blnEnabled
            .BackColor = backColor
        End With

        With txtPassword
            .Enabled = blnEnabled
            .BackColor = backColor
        End With

        With txtDomain
            .Enabled = blnEnabled
            .BackColor = backColor
        End With
    End Sub

    Private Sub txtUsername_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsername.LostFocus

        ' Like "*\*" matches any text containing a backslash, and a split happens only if the
        ' domain is blank. "corp\jsmith" splits at the first backslash into domain "CORP" and user
        ' "jsmith".
        If txtUsername.Text Like "*\*" AndAlso txtDomain.Text.Trim.Length = 0 Then
            'Horrible hack for janky users who enter the domain in the username.
            txtDomain.Text = txtUsername.Text.Substring(0, txtUsername.Text.IndexOf("\")).ToUpper
            txtUsername.Text = txtUsername.Text.Substring(txtUsername.Text.IndexOf("\") + 1)
        End If

    End Sub
End Class
