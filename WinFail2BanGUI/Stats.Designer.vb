<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Stats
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MonthColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDPColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MSSQLColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTPColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MonthColumn, Me.RDPColumn, Me.MSSQLColumn, Me.FTPColumn})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(460, 320)
        Me.DataGridView1.TabIndex = 0
        '
        'MonthColumn
        '
        Me.MonthColumn.HeaderText = "Month"
        Me.MonthColumn.Name = "MonthColumn"
        Me.MonthColumn.ReadOnly = True
        '
        'RDPColumn
        '
        Me.RDPColumn.HeaderText = "RDP"
        Me.RDPColumn.Name = "RDPColumn"
        Me.RDPColumn.ReadOnly = True
        '
        'MSSQLColumn
        '
        Me.MSSQLColumn.HeaderText = "MSSQL"
        Me.MSSQLColumn.Name = "MSSQLColumn"
        Me.MSSQLColumn.ReadOnly = True
        '
        'FTPColumn
        '
        Me.FTPColumn.HeaderText = "FTP"
        Me.FTPColumn.Name = "FTPColumn"
        Me.FTPColumn.ReadOnly = True
        '
        'Stats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 320)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "Stats"
        Me.Text = "Stats"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents MonthColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RDPColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MSSQLColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTPColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
