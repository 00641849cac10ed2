<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoLogon
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutoLogon))
        Me.lblInfo = New System.Windows.Forms.Label
        Me.fraAutoLogon = New System.Windows.Forms.GroupBox
        Me.optYes = New System.Windows.Forms.RadioButton
        Me.optNo = New System.Windows.Forms.RadioButton
        Me.txtDomain = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.lblDomain = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblUsername = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.fraAutoLogon.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(15, 14)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(398, 32)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "This computer can be configured to automatically logon when Windows™ starts.  Ple" & _
            "ase enter the automatic logon configuration details below."
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fraAutoLogon
        '
        Me.fraAutoLogon.Controls.Add(Me.optYes)
        Me.fraAutoLogon.Controls.Add(Me.optNo)
        Me.fraAutoLogon.Controls.Add(Me.txtDomain)
        Me.fraAutoLogon.Controls.Add(Me.txtPassword)
        Me.fraAutoLogon.Controls.Add(Me.txtUsername)
        Me.fraAutoLogon.Controls.Add(Me.lblDomain)
        Me.fraAutoLogon.Controls.Add(Me.lblPassword)
        Me.fraAutoLogon.Controls.Add(Me.lblUsername)
        Me.fraAutoLogon.Location = New System.Drawing.Point(15, 56)
        Me.fraAutoLogon.Name = "fraAutoLogon"
        Me.fraAutoLogon.Size = New System.Drawing.Size(401, 180)
        Me.fraAutoLogon.TabIndex = 1
        Me.fraAutoLogon.TabStop = False
        '
        'optYes
        '
        Me.optYes.AutoSize = True
        Me.optYes.Location = New System.Drawing.Point(17, 53)
        Me.optYes.Name = "optYes"
        Me.optYes.Size = New System.Drawing.Size(255, 17)
        Me.optYes.TabIndex = 3
        Me.optYes.TabStop = True
        Me.optYes.Text = "Logon to Windows™ with the following account:"
        Me.optYes.UseVisualStyleBackColor = True
        '
        'optNo
        '
        Me.optNo.AutoSize = True
        Me.optNo.Location = New System.Drawing.Point(17, 19)
        Me.optNo.Name = "optNo"
        Me.optNo.Size = New System.Drawing.Size(225, 17)
        Me.optNo.TabIndex = 2
        Me.optNo.TabStop = True
        Me.optNo.Text = "Do not automatically logon to Windows™."
        Me.optNo.UseVisualStyleBackColor = True
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(121, 139)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(208, 20)
        Me.txtDomain.TabIndex = 9
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(121, 113)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(208, 20)
        Me.txtPassword.TabIndex = 7
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(121, 87)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(208, 20)
        Me.txtUsername.TabIndex = 5
        '
        'lblDomain
        '
        Me.lblDomain.AutoSize = True
        Me.lblDomain.Location = New System.Drawing.Point(56, 142)
        Me.lblDomain.Name = "lblDomain"
        Me.lblDomain.Size = New System.Drawing.Size(46, 13)
        Me.lblDomain.TabIndex = 8
        Me.lblDomain.Text = "Domain:"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(56, 116)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(57, 13)
        Me.lblPassword.TabIndex = 6
        Me.lblPassword.Text = "Password:"
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Location = New System.Drawing.Point(55, 90)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(59, 13)
        Me.lblUsername.TabIndex = 4
        Me.lblUsername.Text = "Username:"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(341, 250)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 10
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmAutoLogon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 288)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.fraAutoLogon)
        Me.Controls.Add(Me.lblInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoLogon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Windows Automatic Logon"
        Me.fraAutoLogon.ResumeLayout(False)
        Me.fraAutoLogon.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents fraAutoLogon As System.Windows.Forms.GroupBox
    Friend WithEvents txtDomain As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblDomain As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents optYes As System.Windows.Forms.RadioButton
    Friend WithEvents optNo As System.Windows.Forms.RadioButton

End Class
