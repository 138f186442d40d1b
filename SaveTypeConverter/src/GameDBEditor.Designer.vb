<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GameDBEditor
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
        Me.components = New System.ComponentModel.Container
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.dgvCC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvGameName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataSourceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GameDBEditorBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GameDBEditorBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSourceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GameDBEditorBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GameDBEditorBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvCC, Me.dgvGameName})
        Me.DataGridView1.DataSource = Me.DataSourceBindingSource
        Me.DataGridView1.Location = New System.Drawing.Point(12, 38)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(240, 150)
        Me.DataGridView1.TabIndex = 0
        '
        'dgvCC
        '
        Me.dgvCC.HeaderText = "Country Code"
        Me.dgvCC.Name = "dgvCC"
        '
        'dgvGameName
        '
        Me.dgvGameName.HeaderText = "Game Name"
        Me.dgvGameName.Name = "dgvGameName"
        '
        'DataSourceBindingSource
        '
        Me.DataSourceBindingSource.DataSource = GetType(SaveTypeConverter.DataSource)
        '
        'GameDBEditorBindingSource
        '
        Me.GameDBEditorBindingSource.DataSource = GetType(SaveTypeConverter.GameDBEditor)
        '
        'GameDBEditorBindingSource1
        '
        Me.GameDBEditorBindingSource1.DataSource = GetType(SaveTypeConverter.GameDBEditor)
        '
        'GameDBEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "GameDBEditor"
        Me.Text = "GameDBEditor"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSourceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GameDBEditorBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GameDBEditorBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GameDBEditorBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents GameDBEditorBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dgvCC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvGameName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataSourceBindingSource As System.Windows.Forms.BindingSource
End Class
