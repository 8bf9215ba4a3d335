<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewDataFrm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ViewDataFrm))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.IPAddressDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PluginName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AttackDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AttacksBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AttacksDS = New WinFail2BanGUI.AttacksDS
        Me.AttacksTableAdapter = New WinFail2BanGUI.AttacksDSTableAdapters.AttacksTableAdapter
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AttacksBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AttacksDS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IPAddressDataGridViewTextBoxColumn, Me.PluginName, Me.AttackDateDataGridViewTextBoxColumn})
        Me.DataGridView1.DataSource = Me.AttacksBindingSource
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(460, 282)
        Me.DataGridView1.TabIndex = 0
        '
        'IPAddressDataGridViewTextBoxColumn
        '
        Me.IPAddressDataGridViewTextBoxColumn.DataPropertyName = "IPAddress"
        Me.IPAddressDataGridViewTextBoxColumn.HeaderText = "IPAddress"
        Me.IPAddressDataGridViewTextBoxColumn.Name = "IPAddressDataGridViewTextBoxColumn"
        Me.IPAddressDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PluginName
        '
        Me.PluginName.DataPropertyName = "PluginName"
        Me.PluginName.HeaderText = "PluginName"
        Me.PluginName.Name = "PluginName"
        Me.PluginName.ReadOnly = True
        '
        'AttackDateDataGridViewTextBoxColumn
        '
        Me.AttackDateDataGridViewTextBoxColumn.DataPropertyName = "AttackDate"
        Me.AttackDateDataGridViewTextBoxColumn.HeaderText = "AttackDate"
        Me.AttackDateDataGridViewTextBoxColumn.Name = "AttackDateDataGridViewTextBoxColumn"
        Me.AttackDateDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AttacksBindingSource
        '
        Me.AttacksBindingSource.DataMember = "Attacks"
        Me.AttacksBindingSource.DataSource = Me.AttacksDS
        '
        'AttacksDS
        '
        Me.AttacksDS.DataSetName = "AttacksDS"
        Me.AttacksDS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AttacksTableAdapter
        '
        Me.AttacksTableAdapter.ClearBeforeFill = True
        '
        'ViewDataFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 282)
        Me.Controls.Add(Me.DataGridView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ViewDataFrm"
        Me.Text = "View Data"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AttacksBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AttacksDS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents AttacksDS As WinFail2BanGUI.AttacksDS
    Friend WithEvents AttacksBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents AttacksTableAdapter As WinFail2BanGUI.AttacksDSTableAdapters.AttacksTableAdapter
    Friend WithEvents PluginDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IPAddressDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PluginName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttackDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
