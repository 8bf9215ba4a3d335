<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Parameters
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
        Me.VerboseLoggingCheckBox = New System.Windows.Forms.CheckBox()
        Me.MinutesLabel = New System.Windows.Forms.Label()
        Me.MinutesTextBox = New System.Windows.Forms.TextBox()
        Me.ThresholdLabel = New System.Windows.Forms.Label()
        Me.ThresholdTextBox = New System.Windows.Forms.TextBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'VerboseLoggingCheckBox
        '
        Me.VerboseLoggingCheckBox.AutoSize = True
        Me.VerboseLoggingCheckBox.Location = New System.Drawing.Point(12, 12)
        Me.VerboseLoggingCheckBox.Name = "VerboseLoggingCheckBox"
        Me.VerboseLoggingCheckBox.Size = New System.Drawing.Size(200, 17)
        Me.VerboseLoggingCheckBox.TabIndex = 0
        Me.VerboseLoggingCheckBox.Tag = "VerboseLogging"
        Me.VerboseLoggingCheckBox.Text = "Verbose logging"
        '
        'MinutesLabel
        '
        Me.MinutesLabel.AutoSize = True
        Me.MinutesLabel.Location = New System.Drawing.Point(12, 41)
        Me.MinutesLabel.Name = "MinutesLabel"
        Me.MinutesLabel.Size = New System.Drawing.Size(100, 13)
        Me.MinutesLabel.TabIndex = 1
        Me.MinutesLabel.Text = "Minutes"
        '
        'MinutesTextBox
        '
        Me.MinutesTextBox.Location = New System.Drawing.Point(150, 38)
        Me.MinutesTextBox.Name = "MinutesTextBox"
        Me.MinutesTextBox.Size = New System.Drawing.Size(180, 20)
        Me.MinutesTextBox.TabIndex = 2
        Me.MinutesTextBox.Tag = "Minutes"
        '
        'ThresholdLabel
        '
        Me.ThresholdLabel.AutoSize = True
        Me.ThresholdLabel.Location = New System.Drawing.Point(12, 67)
        Me.ThresholdLabel.Name = "ThresholdLabel"
        Me.ThresholdLabel.Size = New System.Drawing.Size(100, 13)
        Me.ThresholdLabel.TabIndex = 3
        Me.ThresholdLabel.Text = "Threshold"
        '
        'ThresholdTextBox
        '
        Me.ThresholdTextBox.Location = New System.Drawing.Point(150, 64)
        Me.ThresholdTextBox.Name = "ThresholdTextBox"
        Me.ThresholdTextBox.Size = New System.Drawing.Size(180, 20)
        Me.ThresholdTextBox.TabIndex = 4
        Me.ThresholdTextBox.Tag = "Threshold"
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(255, 94)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'Parameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 129)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ThresholdTextBox)
        Me.Controls.Add(Me.ThresholdLabel)
        Me.Controls.Add(Me.MinutesTextBox)
        Me.Controls.Add(Me.MinutesLabel)
        Me.Controls.Add(Me.VerboseLoggingCheckBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Parameters"
        Me.Text = "Parameters"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VerboseLoggingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MinutesLabel As System.Windows.Forms.Label
    Friend WithEvents MinutesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThresholdLabel As System.Windows.Forms.Label
    Friend WithEvents ThresholdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
End Class
