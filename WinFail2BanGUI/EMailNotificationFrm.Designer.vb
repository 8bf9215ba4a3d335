<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EMailNotificationFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SMTPNotificationCheckBox = New System.Windows.Forms.CheckBox()
        Me.SMTPServerLabel = New System.Windows.Forms.Label()
        Me.SMTPServerTextBox = New System.Windows.Forms.TextBox()
        Me.SMTPReceiverAddressLabel = New System.Windows.Forms.Label()
        Me.SMTPReceiverAddressTextBox = New System.Windows.Forms.TextBox()
        Me.SMTPSenderAddressLabel = New System.Windows.Forms.Label()
        Me.SMTPSenderAddressTextBox = New System.Windows.Forms.TextBox()
        Me.SMTPAuthenticatedCheckBox = New System.Windows.Forms.CheckBox()
        Me.SMTPAuthUsernameLabel = New System.Windows.Forms.Label()
        Me.SMTPAuthUsernameTextBox = New System.Windows.Forms.TextBox()
        Me.SMTPAuthPasswordLabel = New System.Windows.Forms.Label()
        Me.SMTPAuthPasswordTextBox = New System.Windows.Forms.TextBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'SMTPNotificationCheckBox
        '
        Me.SMTPNotificationCheckBox.AutoSize = True
        Me.SMTPNotificationCheckBox.Location = New System.Drawing.Point(12, 12)
        Me.SMTPNotificationCheckBox.Name = "SMTPNotificationCheckBox"
        Me.SMTPNotificationCheckBox.Size = New System.Drawing.Size(200, 17)
        Me.SMTPNotificationCheckBox.TabIndex = 0
        Me.SMTPNotificationCheckBox.Tag = "SMTPNotification"
        Me.SMTPNotificationCheckBox.Text = "Send an e-mail for each ban"
        '
        'SMTPServerLabel
        '
        Me.SMTPServerLabel.AutoSize = True
        Me.SMTPServerLabel.Location = New System.Drawing.Point(12, 41)
        Me.SMTPServerLabel.Name = "SMTPServerLabel"
        Me.SMTPServerLabel.Size = New System.Drawing.Size(100, 13)
        Me.SMTPServerLabel.TabIndex = 1
        Me.SMTPServerLabel.Text = "SMTP server"
        '
        'SMTPServerTextBox
        '
        Me.SMTPServerTextBox.Location = New System.Drawing.Point(150, 38)
        Me.SMTPServerTextBox.Name = "SMTPServerTextBox"
        Me.SMTPServerTextBox.Size = New System.Drawing.Size(180, 20)
        Me.SMTPServerTextBox.TabIndex = 2
        Me.SMTPServerTextBox.Tag = "SMTPServer"
        '
        'SMTPReceiverAddressLabel
        '
        Me.SMTPReceiverAddressLabel.AutoSize = True
        Me.SMTPReceiverAddressLabel.Location = New System.Drawing.Point(12, 67)
        Me.SMTPReceiverAddressLabel.Name = "SMTPReceiverAddressLabel"
        Me.SMTPReceiverAddressLabel.Size = New System.Drawing.Size(100, 13)
        Me.SMTPReceiverAddressLabel.TabIndex = 3
        Me.SMTPReceiverAddressLabel.Text = "Receiver address"
        '
        'SMTPReceiverAddressTextBox
        '
        Me.SMTPReceiverAddressTextBox.Location = New System.Drawing.Point(150, 64)
        Me.SMTPReceiverAddressTextBox.Name = "SMTPReceiverAddressTextBox"
        Me.SMTPReceiverAddressTextBox.Size = New System.Drawing.Size(180, 20)
        Me.SMTPReceiverAddressTextBox.TabIndex = 4
        Me.SMTPReceiverAddressTextBox.Tag = "SMTPReceiverAddress"
        '
        'SMTPSenderAddressLabel
        '
        Me.SMTPSenderAddressLabel.AutoSize = True
        Me.SMTPSenderAddressLabel.Location = New System.Drawing.Point(12, 93)
        Me.SMTPSenderAddressLabel.Name = "SMTPSenderAddressLabel"
        Me.SMTPSenderAddressLabel.Size = New System.Drawing.Size(100, 13)
        Me.SMTPSenderAddressLabel.TabIndex = 5
        Me.SMTPSenderAddressLabel.Text = "Sender address"
        '
        'SMTPSenderAddressTextBox
        '
        Me.SMTPSenderAddressTextBox.Location = New System.Drawing.Point(150, 90)
        Me.SMTPSenderAddressTextBox.Name = "SMTPSenderAddressTextBox"
        Me.SMTPSenderAddressTextBox.Size = New System.Drawing.Size(180, 20)
        Me.SMTPSenderAddressTextBox.TabIndex = 6
        Me.SMTPSenderAddressTextBox.Tag = "SMTPSenderAddress"
        '
        'SMTPAuthenticatedCheckBox
        '
        Me.SMTPAuthenticatedCheckBox.AutoSize = True
        Me.SMTPAuthenticatedCheckBox.Location = New System.Drawing.Point(12, 116)
        Me.SMTPAuthenticatedCheckBox.Name = "SMTPAuthenticatedCheckBox"
        Me.SMTPAuthenticatedCheckBox.Size = New System.Drawing.Size(200, 17)
        Me.SMTPAuthenticatedCheckBox.TabIndex = 7
        Me.SMTPAuthenticatedCheckBox.Tag = "SMTPAuthenticated"
        Me.SMTPAuthenticatedCheckBox.Text = "The server asks for a log on"
        '
        'SMTPAuthUsernameLabel
        '
        Me.SMTPAuthUsernameLabel.AutoSize = True
        Me.SMTPAuthUsernameLabel.Location = New System.Drawing.Point(12, 145)
        Me.SMTPAuthUsernameLabel.Name = "SMTPAuthUsernameLabel"
        Me.SMTPAuthUsernameLabel.Size = New System.Drawing.Size(100, 13)
        Me.SMTPAuthUsernameLabel.TabIndex = 8
        Me.SMTPAuthUsernameLabel.Text = "User name"
        '
        'SMTPAuthUsernameTextBox
        '
        Me.SMTPAuthUsernameTextBox.Location = New System.Drawing.Point(150, 142)
        Me.SMTPAuthUsernameTextBox.Name = "SMTPAuthUsernameTextBox"
        Me.SMTPAuthUsernameTextBox.Size = New System.Drawing.Size(180, 20)
        Me.SMTPAuthUsernameTextBox.TabIndex = 9
        Me.SMTPAuthUsernameTextBox.Tag = "SMTPAuthUsername"
        '
        'SMTPAuthPasswordLabel
        '
        Me.SMTPAuthPasswordLabel.AutoSize = True
        Me.SMTPAuthPasswordLabel.Location = New System.Drawing.Point(12, 171)
        Me.SMTPAuthPasswordLabel.Name = "SMTPAuthPasswordLabel"
        Me.SMTPAuthPasswordLabel.Size = New System.Drawing.Size(100, 13)
        Me.SMTPAuthPasswordLabel.TabIndex = 10
        Me.SMTPAuthPasswordLabel.Text = "Password"
        '
        'SMTPAuthPasswordTextBox
        '
        Me.SMTPAuthPasswordTextBox.Location = New System.Drawing.Point(150, 168)
        Me.SMTPAuthPasswordTextBox.Name = "SMTPAuthPasswordTextBox"
        Me.SMTPAuthPasswordTextBox.Size = New System.Drawing.Size(180, 20)
        Me.SMTPAuthPasswordTextBox.TabIndex = 11
        Me.SMTPAuthPasswordTextBox.Tag = "SMTPAuthPassword"
        Me.SMTPAuthPasswordTextBox.UseSystemPasswordChar = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(255, 198)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 12
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'EMailNotificationFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 233)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.SMTPAuthPasswordTextBox)
        Me.Controls.Add(Me.SMTPAuthPasswordLabel)
        Me.Controls.Add(Me.SMTPAuthUsernameTextBox)
        Me.Controls.Add(Me.SMTPAuthUsernameLabel)
        Me.Controls.Add(Me.SMTPAuthenticatedCheckBox)
        Me.Controls.Add(Me.SMTPSenderAddressTextBox)
        Me.Controls.Add(Me.SMTPSenderAddressLabel)
        Me.Controls.Add(Me.SMTPReceiverAddressTextBox)
        Me.Controls.Add(Me.SMTPReceiverAddressLabel)
        Me.Controls.Add(Me.SMTPServerTextBox)
        Me.Controls.Add(Me.SMTPServerLabel)
        Me.Controls.Add(Me.SMTPNotificationCheckBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "EMailNotificationFrm"
        Me.Text = "E-mail Notification"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SMTPNotificationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SMTPServerLabel As System.Windows.Forms.Label
    Friend WithEvents SMTPServerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SMTPReceiverAddressLabel As System.Windows.Forms.Label
    Friend WithEvents SMTPReceiverAddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SMTPSenderAddressLabel As System.Windows.Forms.Label
    Friend WithEvents SMTPSenderAddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SMTPAuthenticatedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SMTPAuthUsernameLabel As System.Windows.Forms.Label
    Friend WithEvents SMTPAuthUsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SMTPAuthPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents SMTPAuthPasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
End Class
