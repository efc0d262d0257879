<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AttachmentListing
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
        Me.Files = New System.Data.DataSet
        Me.Attachments = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataGridAttachments = New System.Windows.Forms.DataGridView
        Me.Filename = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ButtonAdd = New System.Windows.Forms.Button
        Me.ButtonDelete = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        CType(Me.Files, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Attachments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Files
        '
        Me.Files.DataSetName = "NewDataSet"
        Me.Files.Tables.AddRange(New System.Data.DataTable() {Me.Attachments})
        '
        'Attachments
        '
        Me.Attachments.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1})
        Me.Attachments.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"Filename"}, true)})
        Me.Attachments.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.Attachments.TableName = "Attachments"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = false
        Me.DataColumn1.ColumnName = "Filename"
        '
        'DataGridAttachments
        '
        Me.DataGridAttachments.AllowUserToAddRows = false
        Me.DataGridAttachments.AllowUserToDeleteRows = false
        Me.DataGridAttachments.AllowUserToResizeRows = false
        Me.DataGridAttachments.AutoGenerateColumns = false
        Me.DataGridAttachments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridAttachments.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Filename})
        Me.DataGridAttachments.DataMember = "Attachments"
        Me.DataGridAttachments.DataSource = Me.Files
        Me.DataGridAttachments.Location = New System.Drawing.Point(12, 12)
        Me.DataGridAttachments.Name = "DataGridAttachments"
        Me.DataGridAttachments.RowHeadersVisible = false
        Me.DataGridAttachments.RowTemplate.Height = 24
        Me.DataGridAttachments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridAttachments.Size = New System.Drawing.Size(545, 264)
        Me.DataGridAttachments.TabIndex = 0
        '
        'Filename
        '
        Me.Filename.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.Filename.DataPropertyName = "Filename"
        Me.Filename.HeaderText = "Filename"
        Me.Filename.Name = "Filename"
        Me.Filename.Width = 5
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(12, 302)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(75, 28)
        Me.ButtonAdd.TabIndex = 1
        Me.ButtonAdd.Text = "Add"
        Me.ButtonAdd.UseVisualStyleBackColor = true
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(109, 302)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(75, 28)
        Me.ButtonDelete.TabIndex = 2
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = true
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(482, 302)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 28)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = true
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(401, 302)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 28)
        Me.ButtonSave.TabIndex = 4
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = true
        '
        'AttachmentListing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 346)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.DataGridAttachments)
        Me.Name = "AttachmentListing"
        Me.Text = "Attachment Listing"
        CType(Me.Files, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Attachments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Files As System.Data.DataSet
    Friend WithEvents Attachments As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataGridAttachments As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents Filename As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
