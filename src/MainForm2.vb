' Emails each file in a processing folder to the address found for it in the iSeries UAEMAIL
' table, in two parallel flows, PR and AP. A Go click checks that flow's inputs with ParmTest,
' saves all settings, then runs ProcessPayrollFiles or ProcessAPFiles. Each run opens a
' timestamped log in the shared sw writer, loads the UAEMAIL rows into a DataTable, matches each
' file by the text before its first underscore, and hands it to SendMail or SendMailAP. Both send
' functions add the shared Attachments table's files to every message and write their outcome into
' that same log, so they must only be called while a run holds sw open. After sending, files are
' deleted or moved to a save subfolder unless a test run is checked.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.IO

Public Class MainForm2

    ''' <summary>
    ''' Log writer shared by a whole run. It is created at the start of ProcessPayrollFiles or
    ''' ProcessAPFiles, written by them and by SendMail/SendMailAP, and closed in their Finally
    ''' blocks; between runs it refers to a closed writer.
    ''' </summary>
    Dim sw As StreamWriter

    ''' <summary>
    ''' Start and end of the current run, used for the log header and for the elapsed-seconds line
    ''' written in Finally.
    ''' </summary>
    Dim dStart, dEnd As DateTime
    ''' <summary>
    ''' Number of top-level files found in the processing folder when a run starts; it sets the
    ''' progress bar maximum and the "of N" in the status text, and is reset to 0 when the run ends.
    ''' </summary>
    Dim iCount As Integer
    ''' <summary>
    ''' Set False when a run stops for a missing save folder name; in ProcessAPFiles it also tells,
    ''' per file, whether the last send to a matching address succeeded. ParmTest uses its own local
    ''' of the same name.
    ''' </summary>
    Dim bStatus As Boolean
    ''' <summary>
    ''' Comma-joined full paths of AP files that were sent to all their addresses; ProcessAPFiles
    ''' clears it at the start and deletes or moves exactly these files in its Finally block.
    ''' </summary>
    Dim sFiles As String
    Dim filler() As String
    Dim appSettings As New Settings()


    ''' <summary>
    ''' Both attach buttons edit the same Attachments table, so the extra files chosen here go with
    ''' every message of both PR and AP runs. The dialog receives the current table, and its result
    ''' replaces that table only on OK; Cancel keeps the old list.
    ''' </summary>
    Private Sub ButtonAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttach.Click
        Try
            Dim oAttachmentListing As New AttachmentListing()
            With oAttachmentListing
                .attachmentsSendTable = Attachments
                If .ShowDialog() = DialogResult.OK Then
                    Attachments = .attachmentsReturnTable
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same shared Attachments table as ButtonAttach_Click; the list changes only on an OK result,
    ''' and any error is shown in full.
    ''' </summary>
    Private Sub ButtonAttachAP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAttachAP.Click
        Try
            Dim oAttachmentListing As New AttachmentListing()
            With oAttachmentListing
                .attachmentsSendTable = Attachments
                If .ShowDialog() = DialogResult.OK Then
                    Attachments = .attachmentsReturnTable
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A path is copied to the PR folder box only on OK with a non-empty selection; comparing a
    ''' string to Nothing in VB treats Nothing as an empty string, so an empty path counts as no
    ''' selection.
    ''' </summary>
    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click
        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If FolderBrowser.SelectedPath <> Nothing Then
                TextProcessFolder.Text = FolderBrowser.SelectedPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as ButtonBrowse_Click but fills the AP folder box; both use one FolderBrowser, so the
    ''' dialog starts from whichever path was picked last.
    ''' </summary>
    Private Sub ButtonBrowseAP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseAP.Click
        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If FolderBrowser.SelectedPath <> Nothing Then
                TextProcessFolderAP.Text = FolderBrowser.SelectedPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' This click writes nothing to My.Settings when any check fails, because SaveSettings runs
    ''' only after ParmTest passes; SaveSettings then stores the PR and the AP boxes, not only this
    ''' flow's.
    ''' </summary>
    Private Sub ButtonGoPR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoPR.Click
        If ParmTest("PR") Then
            SaveSettings()
            ' Both Go buttons stay off while a run goes: a click taken by its DoEvents would start a
            ' second run inside it, which replaces and closes the log writer the first run uses.
            ButtonGoPR.Enabled = False
            ButtonGOAP.Enabled = False
            ProcessPayrollFiles()
            ButtonGoPR.Enabled = True
            ButtonGOAP.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Mirror of ButtonGoPR_Click for the AP flow, with the same disabling of both Go buttons for
    ''' the length of the run.
    ''' </summary>
    Private Sub ButtonGOAP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGOAP.Click
        If ParmTest("AP") Then
            SaveSettings()
            ButtonGoPR.Enabled = False
            ButtonGOAP.Enabled = False
            ProcessAPFiles()
            ButtonGoPR.Enabled = True
            ButtonGOAP.Enabled = True
        End If
    End Sub

    Private Sub MainForm2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        appSettings.ExportMySettings()
    End Sub

    Private Sub MainForm2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = String.Format("AldeRia Mailer          Version: {0}.{1}.{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Revision)
        ' ImportMySettings runs before LoadSettings copies My.Settings into the boxes.
        appSettings.ImportMySettings()
        LoadSettings()
    End Sub

    ''' <summary>
    ''' Each flow's group of boxes is filled only when that flow's processing folder setting is
    ''' non-empty (Nothing and "" both count as unset). The folder setting therefore decides whether
    ''' the whole group, including the SMTP and iSeries values, is restored.
    ''' </summary>
    Private Sub LoadSettings()
        If My.Settings.ProcessingFolder <> Nothing Then
            TextProcessFolder.Text = My.Settings.ProcessingFolder
            TextSMTPServer.Text = My.Settings.SMTPServer
            TextSMTPPort.Text = My.Settings.SMTPPort
            CheckUseSSL.Checked = My.Settings.SMTPUseSSL
            TextSMTPUsername.Text = My.Settings.SMTPUsername
            TextSMTPPassword.Text = My.Settings.SMTPPassword
            TextReplyToEmail.Text = My.Settings.ReplyToEmail
            TextiSeries.Text = My.Settings.iSeries
            TextLibrary.Text = My.Settings.Library
        End If

        If My.Settings.ProcessingFolderAP <> Nothing Then
            TextProcessFolderAP.Text = My.Settings.ProcessingFolderAP
            TextSMTPServerAP.Text = My.Settings.SMTPServerAP
            TextSMTPPortAP.Text = My.Settings.SMTPPortAP
            CheckSSLAP.Checked = My.Settings.SMTPUseSSLAP
            TextSMTPUsernameAP.Text = My.Settings.SMTPUsernameAP
            TextSMTPPasswordAP.Text = My.Settings.SMTPPasswordAP
            TextReplyToEmailAP.Text = My.Settings.ReplyToEmailAP
            TextiSeriesAP.Text = My.Settings.iSeriesAP
            TextLibraryAP.Text = My.Settings.LibraryAP
        End If

    End Sub

    ''' <summary>
    ''' Runs every check for the chosen flow and shows a separate error box for each check that
    ''' fails, instead of stopping at the first, so the user sees all problems at once. It returns
    ''' True only when no check failed. "PR" selects the payroll boxes, and any other value selects
    ''' the AP boxes.
    ''' </summary>
    Private Function ParmTest(ByVal product As String) As Boolean
        Dim bStatus As Boolean = True

        Const lineSeparator As String = vbCrLf & vbCrLf

        Dim title As String = "Parameters Test Error"

        Try
            If product = "PR" Then
                'Process Folder Testing
                Try
                    If Not Directory.Exists(TextProcessFolder.Text) Then
                        MessageBox.Show("The processing folder could not be located.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        bStatus = False
                    End If
                Catch ex As Exception
                    MessageBox.Show("An error has occured while trying to locate the processing folder." & lineSeparator _
                        & ex.Message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End Try

                Try
                    ' Writing and then deleting test.file proves the folder allows both, which the
                    ' run later needs for its logs and for deleting or moving sent files; a file
                    ' already named test.file there is overwritten and removed.
                    Dim sw As New StreamWriter(String.Format("{0}\test.file", TextProcessFolder.Text))
                    sw.WriteLine("TEST")
                    sw.Close()
                    sw.Dispose()

                    File.Delete(String.Format("{0}\test.file", TextProcessFolder.Text))
                Catch ex As Exception
                    MessageBox.Show("An error has occured while trying to write and/or delete data in the processing folder." & lineSeparator _
                        & ex.Message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End Try

                'SMTP Tesing
                If TextSMTPServer.Text = Nothing Then
                    MessageBox.Show("SMTP Server is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End If

                ' IsNumeric only checks that the text parses as a number; SendMail later turns it
                ' into the port with CInt.
                If Not IsNumeric(TextSMTPPort.Text) Then
                    MessageBox.Show("SMTP Port is required and must be a number.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End If

                If TextSMTPUsername.Text = Nothing Then
                    MessageBox.Show("Username / Email Address is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End If

                If TextSMTPPassword.Text = Nothing Then
                    MessageBox.Show("Password is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End If

                If TextReplyToEmail.Text = Nothing Then
                    MessageBox.Show("Reply To Email Address is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End If

                ' iSeries Checking
                Try
                    If TextiSeries.Text = Nothing Then
                        MessageBox.Show("iSeries IP / URL is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        bStatus = False
                    End If

                    If TextLibrary.Text = Nothing Then
                        MessageBox.Show("Library is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        bStatus = False
                    End If
                Catch ex As Exception

                End Try

                Return bStatus

            Else

                'Process Folder Testing
                Try
                    ' The AP branch repeats the PR checks against the AP boxes.
                    If Not Directory.Exists(TextProcessFolderAP.Text) Then
                        MessageBox.Show("The processing folder could not be located.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        bStatus = False
                    End If
                Catch ex As Exception
                    MessageBox.Show("An error has occured while trying to locate the processing folder." & lineSeparator _
                        & ex.Message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End Try

                Try
                    Dim sw As New StreamWriter(String.Format("{0}\test.file", TextProcessFolderAP.Text))
                    sw.WriteLine("TEST")
                    sw.Close()
                    sw.Dispose()

                    File.Delete(String.Format("{0}\test.file", TextProcessFolderAP.Text))
                Catch ex As Exception
                    MessageBox.Show("An error has occured while trying to write and/or delete data in the processing folder." & lineSeparator _
                        & ex.Message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End Try

                'SMTP Tesing
                If TextSMTPServerAP.Text = Nothing Then
                    MessageBox.Show("SMTP Server is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End If

                If Not IsNumeric(TextSMTPPortAP.Text) Then
                    MessageBox.Show("SMTP Port is required and must be a number.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End If

                If TextSMTPUsernameAP.Text = Nothing Then
                    MessageBox.Show("Username / Email Address is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End If

                If TextSMTPPasswordAP.Text = Nothing Then
                    MessageBox.Show("Password is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End If

                If TextReplyToEmailAP.Text = Nothing Then
                    MessageBox.Show("Reply To Email Address is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bStatus = False
                End If

                ' iSeries Checking
                Try
                    If TextiSeriesAP.Text = Nothing Then
                        MessageBox.Show("iSeries IP / URL is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        bStatus = False
                    End If

                    If TextLibraryAP.Text = Nothing Then
                        MessageBox.Show("Library is required.", title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        bStatus = False
                    End If
                Catch ex As Exception

                End Try

                Return bStatus

            End If

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Sends one message per file. The file name's first underscore-separated part is looked up as
    ''' EMCNO among the UAEMAIL rows with EMCODE U3PAYROL, and a match is mailed with SendMail. A
    ''' file is deleted or moved only after its own send returns True and the run is not a test;
    ''' unmatched or failed files stay in the folder and are logged as FAILURE. Any exception ends
    ''' the whole run with the remaining files unsent, but Finally still closes the database
    ''' connection and the log.
    ''' </summary>
    Private Sub ProcessPayrollFiles()

        Dim iCurrentFile As Integer
        Dim sFormattedFolder As String

        Dim EMTable As New DataTable()

        Dim selectEMDataRow As DataRow
        Dim dbConnection As OleDbConnection
        Dim dbCMD As OleDbCommand
        Dim dbReader As OleDbDataReader

        Dim connectionString As String
        Dim emailAddress As String
        Dim emailName As String
        Dim fileName As String
        Dim tempComponents() As String

        Try

            Directory.CreateDirectory(String.Format("{0}\logs", TextProcessFolder.Text))
            ' Opens the run's log as logs\<yyyyMMdd>_<HHmmss>.log before the save-folder check, so
            ' even a run stopped there leaves a log. Two runs started in the same second get the
            ' same name, and the later one overwrites the file.
            sw = New StreamWriter(String.Format("{0}\logs\{1}_{2}.log", TextProcessFolder.Text, DateTime.Now.ToString("yyyyMMdd"), DateTime.Now.ToString("HHmmss")))

            'Perform Folder name required check
            If RadioSave.Checked Then
                If TextSaveFolder.Text.Trim = "" Then

                    MessageBox.Show("You must specify a folder name to proceed with emailing.", "Folder Name Required", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    bStatus = False
                    ' Exit Sub inside Try still runs the Finally block, which writes the end line
                    ' and closes sw.
                    Exit Sub

                End If
            End If

            dStart = DateTime.Now

            iCount = 0
            iCurrentFile = 1

            ' Create log & attched file folder as necessary

            sFormattedFolder = String.Format("{0}/logs", TextProcessFolder.Text)

            ' The logs folder already exists from the CreateDirectory above; this repeats the
            ' check with forward slashes, which Windows paths accept.
            If Not Directory.Exists(sFormattedFolder) Then
                Directory.CreateDirectory(sFormattedFolder)
            End If

            If RadioSave.Checked Then
                ' Saved files go into a subfolder of the processing folder. Directory.GetFiles
                ' lists only the top level, so files moved there, like the logs, are not picked up
                ' by later runs.
                sFormattedFolder = String.Format("{0}/{1}", TextProcessFolder.Text, TextSaveFolder.Text)

                If Not Directory.Exists(sFormattedFolder) Then
                    Directory.CreateDirectory(sFormattedFolder)
                End If
            End If

            'Capture current file count for Progressbar
            For Each file In Directory.GetFiles(TextProcessFolder.Text)
                ' Only top-level files are counted, which matches the files the send loop below
                ' visits.
                iCount += 1
            Next

            ProgressBar.Minimum = 0
            ProgressBar.Maximum = iCount

            'Write to Log Header - using try/finally to catch all
            sw.WriteLine(String.Format("AldeRia Mailer"))
            sw.WriteLine(String.Format(""))
            sw.WriteLine(String.Format("Processing Began: {0}", dStart.ToString("MM/dd/yyyy HH:mm:ss")))
            sw.WriteLine(String.Format("Processing {0} files...", iCount))
            sw.WriteLine(String.Format("", ""))
            sw.WriteLine(String.Format("", ""))

            'Add columns to email datatable and define the primary key

            EMTable.Columns.Add("EMCNO")
            EMTable.Columns.Add("EMNAME")
            EMTable.Columns.Add("EMADDR")

            ' EMCNO alone is the primary key. Rows.Find relies on it, and it makes a repeated
            ' EMCNO throw on Rows.Add and halt the run.
            EMTable.Constraints.Add("PK", EMTable.Columns(0), True)

            'Retrieve email addresses and employee names from iSeries and save to datatable

            connectionString = String.Format("Provider=IBMDA400;Data Source={0};Default Collection={1}", TextiSeries.Text, TextLibrary.Text)

            dbConnection = New OleDbConnection(connectionString)
            dbConnection.Open()

            dbCMD = New OleDbCommand()
            dbCMD.Connection = dbConnection
            ' Only rows with EMCODE U3PAYROL are loaded; the value placed in the query is a fixed
            ' literal, not text from the form.
            dbCMD.CommandText = String.Format("SELECT EMCNO, EMNAME, EMADDR FROM UAEMAIL WHERE EMCODE = '{0}'", "U3PAYROL")
            dbReader = dbCMD.ExecuteReader

            ' Columns added without a type hold strings, so each reader value is stored as text.
            ' All rows are loaded before any file is processed, and the connection is closed
            ' before the file loop starts.
            Do While dbReader.Read
                selectEMDataRow = EMTable.NewRow
                selectEMDataRow("EMCNO") = dbReader("EMCNO")
                selectEMDataRow("EMNAME") = dbReader("EMNAME")
                selectEMDataRow("EMADDR") = dbReader("EMADDR")
                EMTable.Rows.Add(selectEMDataRow)
            Loop

            dbReader.Close()
            dbConnection.Close()

            'Process the files...
            For Each sFile In Directory.GetFiles(TextProcessFolder.Text)

                ' Progress starts at 1 for the first file, so the bar reaches Maximum on the last
                ' one. The DoEvents below lets the form repaint and handle clicks mid-run, and
                ' that is why the caller disables both Go buttons.
                ProgressBar.Value = iCurrentFile
                LabelStatus.Text = String.Format("Processing file {0} of {1}...", iCurrentFile, iCount)

                ' Allow screen repaint in this slow loop.  Messy but supported by MS...
                Application.DoEvents()

                'NOTE: Moved this from File Process Loop
                sw.WriteLine(String.Format("File {0} of {1}", iCurrentFile, iCount))
                sw.WriteLine(String.Format(""))

                'Obtain file info
                Dim fi As New FileInfo(sFile)

                'Create array of file name components
                tempComponents = fi.Name.Split("_")

                ' Example: for "01234_March.pdf", Split gives "01234" and "March.pdf", and "01234"
                ' is the EMCNO looked up. A name without an underscore yields one part, so the
                ' whole file name becomes the key.
                fileName = fi.Name

                fi = Nothing

                'get email info
                selectEMDataRow = EMTable.Rows.Find(tempComponents(0))

                ' Find returns Nothing when no row has that EMCNO; such a file is logged as
                ' FAILURE and left in place.
                If Not selectEMDataRow Is Nothing Then

                    ' CStr on a null EMADDR or EMNAME throws, which ends the whole run through the
                    ' Catch below; only these two values are trimmed.
                    emailAddress = CStr(selectEMDataRow("EMADDR")).Trim
                    emailName = CStr(selectEMDataRow("EMNAME")).Trim

                    sw.WriteLine(String.Format("File:       {0}", fileName))
                    sw.WriteLine(String.Format("Employee:   {0} ({1})", emailName, tempComponents(0)))
                    sw.WriteLine(String.Format("Email:      {0}", emailAddress))

                    ' SendMail returns True in a test run without sending, and the CheckTestRun
                    ' test below then keeps the file in place.
                    If SendMail(emailAddress, sFile) Then
                        If Not CheckTestRun.Checked Then
                            If RadioDeleteFiles.Checked Then
                                File.Delete(sFile)
                            End If
                            If RadioSave.Checked Then
                                ' The move target is processing\savefolder\name. A file of that
                                ' name already there makes File.Move throw, which halts the run.
                                File.Move(sFile, String.Format("{0}\{1}\{2}", TextProcessFolder.Text, TextSaveFolder.Text, fileName))
                            End If
                        End If
                    End If

                Else

                    sw.WriteLine(String.Format("File:       {0}", fileName))
                    sw.WriteLine(String.Format("Employee:   {0} ({1})", "Employee NOT found in UAEMAIL", tempComponents(0)))
                    sw.WriteLine(String.Format("Email:      {0}", "Email NOT found in UAEMAIL"))
                    sw.WriteLine(String.Format("Status:     {0}", "FAILURE"))

                End If

                iCurrentFile = iCurrentFile + 1

                sw.WriteLine(String.Format(""))
                sw.WriteLine(String.Format("", ""))

            Next

            ProgressBar.Value = 0

            LabelStatus.Text = "Ready"

            ' Reached only when every file was visited. Individual send failures do not stop the
            ' loop, so this message also appears when some files were logged as FAILURE.
            MessageBox.Show("File processing completed sucessfully." & vbCrLf & "Please see the log file for more details.", "Processing Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Errors from the database, from a file move, or from the MailAddress, attachment and
            ' port setup that SendMail does outside its own Try all land here.
            sw.WriteLine("Processing Error")
            sw.WriteLine(ex.Message)

            MessageBox.Show("An error has occured and processing has been halted.  One or more file have not been sent." & vbCrLf & "Please see the log file for more details.", "Processing Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This also closes the connection when reading the rows failed, e.g. on a repeated EMCNO.
            If dbConnection IsNot Nothing Then dbConnection.Close()
            dEnd = DateTime.Now

            iCount = 0

            ' Elapsed time is whole seconds from DateDiff; for example, a start at 10:00:05 and an
            ' end at 10:01:07 give 62.
            sw.WriteLine(String.Format("Processing Ended: {0} ({1} Seconds)", dEnd.ToString("MM/dd/yyyy HH:mm:ss"), DateDiff(DateInterval.Second, dStart, dEnd)))

            sw.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Like ProcessPayrollFiles, but one file can go to several addresses. Every UAEMAIL row with
    ''' EMCODE U2APACH and the file's EMCNO prefix is mailed, one message each through SendMailAP.
    ''' Deleting or moving waits until Finally and applies only to the files collected in sFiles, so
    ''' it also happens for files already finished when a later error halts the run.
    ''' </summary>
    Private Sub ProcessAPFiles()
        Dim iCurrentFile As Integer
        Dim sFormattedFolder As String

        Dim EMTable As New DataTable()

        Dim selectEMDataRow As DataRow
        Dim dbConnection As OleDbConnection
        Dim dbCMD As OleDbCommand
        Dim dbReader As OleDbDataReader

        Dim connectionString As String
        Dim emailAddress As String
        Dim emailName As String
        Dim fileName As String
        Dim tempComponents() As String
        ' pk(1) declares a two-element array, indexes 0 and 1, for the compound key.
        Dim pk(1) As DataColumn
        Dim bFileFailed As Boolean

        Try
            ' The list of sent files starts empty, so a run never deletes or moves an earlier run's files.
            sFiles = Nothing

            Directory.CreateDirectory(String.Format("{0}\logs", TextProcessFolderAP.Text))
            ' Same log naming as the PR run, under the AP processing folder.
            sw = New StreamWriter(String.Format("{0}\logs\{1}_{2}.log", TextProcessFolderAP.Text, DateTime.Now.ToString("yyyyMMdd"), DateTime.Now.ToString("HHmmss")))

            'Perform Folder name required check
            If RadioSaveAP.Checked Then
                If TextSaveFolderAP.Text.Trim = "" Then

                    MessageBox.Show("You must specify a folder name to proceed with emailing.", "Folder Name Required", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    bStatus = False
                    Exit Sub

                End If
            End If

            dStart = DateTime.Now

            iCount = 0
            iCurrentFile = 1

            ' Create log & attched file folder as necessary

            sFormattedFolder = String.Format("{0}/logs", TextProcessFolderAP.Text)

            If Not Directory.Exists(sFormattedFolder) Then
                Directory.CreateDirectory(sFormattedFolder)
            End If

            If RadioSaveAP.Checked Then
                sFormattedFolder = String.Format("{0}/{1}", TextProcessFolderAP.Text, TextSaveFolderAP.Text)

                If Not Directory.Exists(sFormattedFolder) Then
                    Directory.CreateDirectory(sFormattedFolder)
                End If
            End If

            'Capture current file count for Progressbar

            For Each file In Directory.GetFiles(TextProcessFolderAP.Text)
                iCount += 1
            Next

            ProgressBarAP.Minimum = 0
            ProgressBarAP.Maximum = iCount

            'Write to Log Header - using try/finally to catch all
            sw.WriteLine(String.Format("AldeRia Mailer"))
            sw.WriteLine(String.Format(""))
            sw.WriteLine(String.Format("Processing Began: {0}", dStart.ToString("MM/dd/yyyy HH:mm:ss")))
            sw.WriteLine(String.Format("Processing {0} files...", iCount))
            sw.WriteLine(String.Format("", ""))
            sw.WriteLine(String.Format("", ""))

            'Add columns to email datatable and define the primary key

            EMTable.Columns.Add("EMCNO")
            EMTable.Columns.Add("EMNAME")
            EMTable.Columns.Add("EMADDR")

            pk(0) = EMTable.Columns(0)
            pk(1) = EMTable.Columns(2)

            ' The key is EMCNO plus EMADDR, so one EMCNO may carry several addresses; only an
            ' exact repeated pair throws on Rows.Add.
            EMTable.Constraints.Add("PK", pk, True)

            'Retrieve email addresses and employee names from iSeries and save to datatable

            connectionString = String.Format("Provider=IBMDA400;Data Source={0};Default Collection={1}", TextiSeriesAP.Text, TextLibraryAP.Text)

            dbConnection = New OleDbConnection(connectionString)
            dbConnection.Open()

            dbCMD = New OleDbCommand()
            dbCMD.Connection = dbConnection
            dbCMD.CommandText = String.Format("SELECT EMCNO, EMNAME, EMADDR FROM UAEMAIL WHERE EMCODE = '{0}'", "U2APACH")
            dbReader = dbCMD.ExecuteReader

            Do While dbReader.Read
                selectEMDataRow = EMTable.NewRow
                selectEMDataRow("EMCNO") = dbReader("EMCNO")
                selectEMDataRow("EMNAME") = dbReader("EMNAME")
                selectEMDataRow("EMADDR") = dbReader("EMADDR")
                ' Each loaded row's three values are also written to the log, one per line, ahead
                ' of the per-file entries.
                sw.WriteLine(selectEMDataRow("EMCNO"))
                sw.WriteLine(selectEMDataRow("EMNAME"))
                sw.WriteLine(selectEMDataRow("EMADDR"))
                EMTable.Rows.Add(selectEMDataRow)
            Loop

            dbReader.Close()
            dbConnection.Close()

            'Process the files...
            For Each sFile In Directory.GetFiles(TextProcessFolderAP.Text)

                ProgressBarAP.Value = iCurrentFile

                LabelStatusAP.Text = String.Format("Processing file {0} of {1}...", iCurrentFile, iCount)

                ' Allow screen repaint in this slow loop.  Messy but supported by MS...
                Application.DoEvents()

                'NOTE: Moved this from File Process Loop
                sw.WriteLine(String.Format("File {0} of {1}", iCurrentFile, iCount))
                sw.WriteLine(String.Format(""))

                'Obtain file info
                Dim fi As New FileInfo(sFile)

                'Create array of file name components
                tempComponents = fi.Name.Split("_")

                fileName = fi.Name

                fi = Nothing

                'get email info
                sw.WriteLine("start send")
                ' Unlike the PR run, matching scans every row instead of calling Rows.Find,
                ' because the key needs both columns. A file with no matching row logs only these
                ' two lines and no FAILURE entry.
                sw.WriteLine("rows in table: " & EMTable.Rows.Count)


                bStatus = False
                bFileFailed = False
                For Each selectEMDataRow In EMTable.Rows

                    ' The row value is compared with the string late-bound, as text. Example: two
                    ' rows with EMCNO 0456 and different EMADDR both match "0456_inv.pdf", so that
                    ' file is sent twice, once to each address.
                    If selectEMDataRow("EMCNO") = tempComponents(0) Then

                        emailAddress = CStr(selectEMDataRow("EMADDR")).Trim
                        emailName = CStr(selectEMDataRow("EMNAME")).Trim

                        sw.WriteLine(String.Format("File:       {0}", fileName))
                        sw.WriteLine(String.Format("Employee:   {0} ({1})", emailName, tempComponents(0)))
                        sw.WriteLine(String.Format("Email:      {0}", emailAddress))

                        ' bStatus tells whether this file was sent; bFileFailed keeps a failure
                        ' to any one of the vendor's addresses.
                        If SendMailAP(emailAddress, sFile) Then
                            bStatus = True
                        Else
                            bStatus = False
                            bFileFailed = True
                            sw.WriteLine(String.Format("File:       {0}", fileName))
                            sw.WriteLine(String.Format("Vendor:   {0} ({1})", "Vendor NOT found in UAEMAIL", tempComponents(0)))
                            sw.WriteLine(String.Format("Email:      {0}", "Email NOT found in UAEMAIL"))
                            sw.WriteLine(String.Format("Status:     {0}", "FAILURE"))

                        End If

                        sw.WriteLine(String.Format(""))
                        sw.WriteLine(String.Format("", ""))

                    End If

                Next

                ' This collects each file sent to every address of its vendor. An unmatched or
                ' failed file stays for the next run. The Finally block deletes or moves exactly this list.
                If bStatus And Not bFileFailed Then
                    ' Example: after two files, sFiles is "D:\ap\a.pdf,D:\ap\b.pdf". This test
                    ' treats Nothing and "" alike, so the first path is stored without a leading
                    ' comma.
                    If sFiles <> Nothing Then
                        sFiles &= "," & sFile
                    Else
                        sFiles = sFile
                    End If
                End If

                iCurrentFile = iCurrentFile + 1

            Next

            ProgressBarAP.Value = 0

            LabelStatusAP.Text = "Ready"

            MessageBox.Show("File processing completed sucessfully." & vbCrLf & "Please see the log file for more details.", "Processing Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            sw.WriteLine("Processing Error")
            sw.WriteLine(ex.Message)
            ' The full exception text is shown here, rather than the fixed message the PR run
            ' uses.
            MessageBox.Show(ex.ToString)

        Finally
            If dbConnection IsNot Nothing Then dbConnection.Close()

            ' By this point every SendMailAP call has disposed its attachments, so the listed
            ' files are no longer held open and can be deleted or moved.
            If sFiles <> Nothing Then
                Try
                    If Not CheckTestRunAP.Checked Then
                        If RadioDeleteFilesAP.Checked Then
                            Dim oneFile As String
                            For Each oneFile In sFiles.Split(",")
                                File.Delete(oneFile)
                            Next
                        End If
                        If RadioSaveAP.Checked Then
                            ' Each path becomes a FileInfo so its Name can build the target
                            ' processing\savefolder\name. An error on any one file shows a message
                            ' and skips the rest of the list, but the end line is still logged.
                            Dim aryFi As IO.FileInfo() = Array.ConvertAll(sFiles.Split(","), Function(oneFile) New IO.FileInfo(oneFile))
                            Dim fi As IO.FileInfo
                            For Each fi In aryFi
                                File.Move(fi.FullName, String.Format("{0}\{1}\{2}", TextProcessFolderAP.Text, TextSaveFolderAP.Text, fi.Name))
                            Next
                        End If

                    End If
                    filler = Nothing
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                End Try
            End If
            dEnd = DateTime.Now

            iCount = 0

            ' Written after the file handling, so the elapsed seconds include the deleting or
            ' moving.
            sw.WriteLine(String.Format("Processing Ended: {0} ({1} Seconds)", dEnd.ToString("MM/dd/yyyy HH:mm:ss"), DateDiff(DateInterval.Second, dStart, dEnd)))

            sw.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Copies both flows' boxes into My.Settings and persists them with Save, so the next
    ''' LoadSettings restores them.
    ''' </summary>
    Private Sub SaveSettings()
        My.Settings.ProcessingFolder = TextProcessFolder.Text
        My.Settings.SMTPServer = TextSMTPServer.Text
        My.Settings.SMTPPort = TextSMTPPort.Text
        My.Settings.SMTPUseSSL = CheckUseSSL.Checked
        My.Settings.SMTPUsername = TextSMTPUsername.Text
        My.Settings.SMTPPassword = TextSMTPPassword.Text
        My.Settings.ReplyToEmail = TextReplyToEmail.Text
        My.Settings.iSeries = TextiSeries.Text
        My.Settings.Library = TextLibrary.Text

        My.Settings.ProcessingFolderAP = TextProcessFolderAP.Text
        My.Settings.SMTPServerAP = TextSMTPServerAP.Text
        My.Settings.SMTPPortAP = TextSMTPPortAP.Text
        My.Settings.SMTPUseSSLAP = CheckSSLAP.Checked
        My.Settings.SMTPUsernameAP = TextSMTPUsernameAP.Text
        My.Settings.SMTPPasswordAP = TextSMTPPasswordAP.Text
        My.Settings.ReplyToEmailAP = TextReplyToEmailAP.Text
        My.Settings.iSeriesAP = TextiSeriesAP.Text
        My.Settings.LibraryAP = TextLibraryAP.Text

        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Builds one message to email, carrying attach plus every file in the shared Attachments
    ''' table, and logs SUCCESS or FAILURE with the reason into sw. The reply-to box is used as the
    ''' From address. The addresses, the main Attachment, the CInt port and the SmtpClient are
    ''' created before the Try, so a bad address, a missing file or a non-integer port throws to
    ''' ProcessPayrollFiles and halts the run instead of returning False.
    ''' </summary>
    Private Function SendMail(ByVal email As String, ByVal attach As String) As Boolean

        Dim bSent As Boolean = False

        ' Create a new email message

        Dim oReplyTo As MailAddress = New MailAddress(TextReplyToEmail.Text)
        Dim oTo As MailAddress = New MailAddress(email)

        Dim oEmailMessage As New MailMessage(oReplyTo, oTo)

        Dim oEmailAttachment As New Attachment(attach)


        Dim oSmtpClient As New SmtpClient(TextSMTPServer.Text, CInt(TextSMTPPort.Text))
        Dim oSmtpCredentials As New Net.NetworkCredential(TextSMTPUsername.Text, TextSMTPPassword.Text)

        Try
            ' Set the email message properties
            For Each attachmentRow As DataRow In Attachments.Rows
                ' Each row must have a fileName column holding a readable path. A failure opening
                ' any one of them is caught below and marks the whole message FAILURE.
                Dim othermailattachment As New Attachment(CStr(attachmentRow("fileName")))
                oEmailMessage.Attachments.Add(othermailattachment)
            Next

            oEmailMessage.Subject = TextSubject.Text
            oEmailMessage.Body = ""
            oEmailMessage.Attachments.Add(oEmailAttachment)


            If CheckUseSSL.Checked Then oSmtpClient.EnableSsl = True
            oSmtpClient.DeliveryMethod = SmtpDeliveryMethod.Network
            oSmtpClient.Credentials = oSmtpCredentials

            ' In a test run the message is still fully built, so missing attachments still show as
            ' FAILURE; nothing is sent, and SUCCESS is logged.
            If Not CheckTestRun.Checked Then
                oSmtpClient.Send(oEmailMessage)
            End If

            sw.WriteLine(String.Format("Status:     {0}", "SUCCESS"))

            bSent = True

        Catch ex As Exception
            sw.WriteLine(String.Format("Status:     {0}", "FAILURE"))
            sw.WriteLine(String.Format("Reason:     {0}", ex.Message.Trim))
            sw.WriteLine("The full error message is as follows...")
            sw.WriteLine(ex.ToString)
            bSent = False
        Finally
            oEmailAttachment.Dispose()
            ' This also closes the extra attachments' files.
            oEmailMessage.Attachments.Dispose()
        End Try

        Return bSent

    End Function

    ''' <summary>
    ''' Same as SendMail but uses the AP boxes. Here the main file is attached before the extra
    ''' ones, and any failure is also shown in a message box, which pauses the run until that box is
    ''' closed.
    ''' </summary>
    Private Function SendMailAP(ByVal email As String, ByVal attach As String) As Boolean

        Dim bSent As Boolean = False

        ' Create a new email message

        Dim oReplyTo As MailAddress = New MailAddress(TextReplyToEmailAP.Text)
        Dim oTo As MailAddress = New MailAddress(email)

        Dim oEmailMessage As New MailMessage(oReplyTo, oTo)

        Dim oEmailAttachment As New Attachment(attach)


        Dim oSmtpClient As New SmtpClient(TextSMTPServerAP.Text, CInt(TextSMTPPortAP.Text))
        Dim oSmtpCredentials As New Net.NetworkCredential(TextSMTPUsernameAP.Text, TextSMTPPasswordAP.Text)

        Try
            ' Set the email message properties
            oEmailMessage.Subject = TextSubjectAP.Text
            oEmailMessage.Body = ""
            oEmailMessage.Attachments.Add(oEmailAttachment)


            For Each attachmentRow As DataRow In Attachments.Rows
                Dim othermailattachment As New Attachment(CStr(attachmentRow("fileName")))
                oEmailMessage.Attachments.Add(othermailattachment)
            Next

            If CheckSSLAP.Checked Then oSmtpClient.EnableSsl = True
            oSmtpClient.DeliveryMethod = SmtpDeliveryMethod.Network
            oSmtpClient.Credentials = oSmtpCredentials

            If Not CheckTestRunAP.Checked Then
                oSmtpClient.Send(oEmailMessage)
            End If

            sw.WriteLine(String.Format("Status:     {0}", "SUCCESS"))

            bSent = True

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            sw.WriteLine(String.Format("Status:     {0}", "FAILURE"))
            sw.WriteLine(String.Format("Reason:     {0}", ex.Message.Trim))
            sw.WriteLine("The full error message is as follows...")
            sw.WriteLine(ex.ToString)
            bSent = False
        Finally
            oEmailAttachment.Dispose()
            ' This also closes the extra attachments' files.
            oEmailMessage.Attachments.Dispose()
        End Try

        Return bSent

    End Function

End Class
