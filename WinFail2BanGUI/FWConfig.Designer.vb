<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FWConfig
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
        Me.IPTableBanningCheckBox = New System.Windows.Forms.CheckBox()
        Me.BadRouteBanningCheckBox = New System.Windows.Forms.CheckBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'IPTableBanningCheckBox
        '
        Me.IPTableBanningCheckBox.AutoSize = True
        Me.IPTableBanningCheckBox.Location = New System.Drawing.Point(12, 12)
        Me.IPTableBanningCheckBox.Name = "IPTableBanningCheckBox"
        Me.IPTableBanningCheckBox.Size = New System.Drawing.Size(200, 17)
        Me.IPTableBanningCheckBox.TabIndex = 0
        Me.IPTableBanningCheckBox.Tag = "IPTableBanning"
        Me.IPTableBanningCheckBox.Text = "Ban with a Windows Firewall rule"
        '
        'BadRouteBanningCheckBox
        '
        Me.BadRouteBanningCheckBox.AutoSize = True
        Me.BadRouteBanningCheckBox.Location = New System.Drawing.Point(12, 38)
        Me.BadRouteBanningCheckBox.Name = "BadRouteBanningCheckBox"
        Me.BadRouteBanningCheckBox.Size = New System.Drawing.Size(200, 17)
        Me.BadRouteBanningCheckBox.TabIndex = 1
        Me.BadRouteBanningCheckBox.Tag = "BadRouteBanning"
        Me.BadRouteBanningCheckBox.Text = "Ban with a bad route"
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(255, 68)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'FWConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 103)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.BadRouteBanningCheckBox)
        Me.Controls.Add(Me.IPTableBanningCheckBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FWConfig"
        Me.Text = "Firewall"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents IPTableBanningCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BadRouteBanningCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
End Class
