''' <summary>
''' Edits a list of attachment file names in a modal dialog. The caller passes a source table
''' through attachmentsSendTable. Load copies its filename values into Attachments. Add and Delete
''' edit Files.Tables("Attachments"), which the caller reads back through attachmentsReturnTable.
''' Save and Cancel only set DialogResult and undo nothing, so the caller decides from DialogResult
''' whether to keep the rows.
''' </summary>
Public Class AttachmentListing
    Private _dataTableFiles As DataTable
    Public ReadOnly Property attachmentsReturnTable() As DataTable
        Get
            ' Returns the table edited in this dialog, not the one passed in.
            Return Files.Tables("Attachments")
        End Get
    End Property

    Public WriteOnly Property attachmentsSendTable() As DataTable
        Set(ByVal value As DataTable)
            _dataTableFiles=value

        End Set
    End Property

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try

            For Each dgRow As DataGridViewRow In DataGridAttachments.SelectedRows
                ' Find searches by the table's primary key, so the grid's filename cell must hold
                ' the key value; lookup errors go to the Catch below.
                Dim row As DataRow = Files.Tables("Attachments").Rows.Find(New Object() {dgRow.Cells("filename").Value})
                If Not IsNothing(row) Then
                    ' Rows committed by AcceptChanges stay in the table, marked Deleted, until the
                    ' changes are accepted below. Rows copied at Load are removed at once.
                    row.Delete()
                End If
            Next
            ' Removes the rows that Delete marked Deleted.
            Files.Tables("Attachments").AcceptChanges()

        Catch ex As Exception
            MsgBox(ex.ToString)


        End Try

    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Dim openDialog As OpenFileDialog = New OpenFileDialog
        With openDialog
            .Multiselect = True
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Add all selected file names to the DataSet:
                Dim selectedFile As String
                For Each selectedFile In .FileNames
                    Dim dataRowNew As DataRow
                    dataRowNew = Files.Tables("Attachments").NewRow()
                    dataRowNew.Item("filename") = selectedFile
                    Try
                        ' A filename that breaks the table's constraints raises
                        ' ConstraintException; the message is shown and the loop goes on with the
                        ' next file.
                        Files.Tables("Attachments").Rows.Add(dataRowNew)
                    Catch Except As ConstraintException
                        MsgBox("File already in list")
                    End Try

                    ' Commits each added row, so a later Delete marks it Deleted instead of
                    ' removing it.
                    Files.Tables("Attachments").AcceptChanges()
                Next selectedFile
                DataGridAttachments.Refresh()
            End If


        End With
    End Sub

    Private Sub AttachmentListing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' attachmentsSendTable must be assigned before Load; otherwise _dataTableFiles is Nothing
        ' and this throws.
        For Each row As DataRow In _dataTableFiles.Rows
            Dim newRow As DataRow = Attachments.NewRow
            newRow("filename") = row.Item("filename")
            Attachments.Rows.Add(newRow)
        Next
    End Sub
End Class
