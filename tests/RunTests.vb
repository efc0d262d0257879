''' <summary>The Payroll and AP runs, each started with its tab's Go button, against UAEMAIL in a SQLite
''' file (the iSeries stand-in) and an SMTP server on a loopback port.</summary>
Public Class RunTests
    Implements IDisposable

    Private ReadOnly smtp As New SmtpReceiver()
    ''' <summary>
    ''' Each test gets a new random folder. It holds the files to process, the logs subfolder that
    ''' Log reads and any relative save folder.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' GetTempFileName creates an empty file, so the connection (which refuses missing files) finds
    ''' it, and SQLite treats it as a new database that the constructor fills.
    ''' </summary>
    Private ReadOnly database As String = Path.GetTempFileName()
    Friend ReadOnly Form As New Global.Mailer.MainForm2()

    Public Sub New()
        ' The fields are code, number, name and address, separated by bars. V1 is listed only
        ' under the AP code and has two addresses, so payroll can't find it and AP mails it twice.
        Dim rows = {"U3PAYROL|100|Ann|ann@test.example", "U3PAYROL|200|Bob|bob@test.example",
                    "U2APACH|V1|Vendor One|one@test.example", "U2APACH|V1|Vendor One|one-too@test.example", "U2APACH|V2|Vendor Two|two@test.example"}
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & database)
            connection.Open()
            Using create As New Mono.Data.Sqlite.SqliteCommand("CREATE TABLE UAEMAIL (EMCODE TEXT, EMCNO TEXT, EMNAME TEXT, EMADDR TEXT)", connection)
                create.ExecuteNonQuery()
            End Using
            For Each row In rows
                Using insert As New Mono.Data.Sqlite.SqliteCommand("INSERT INTO UAEMAIL VALUES (@code, @number, @name, @address)", connection)
                    ' Zip pairs the parameter names with the split fields in order, so each row
                    ' must have exactly four fields for all four parameters to be bound.
                    For Each pair In {"@code", "@number", "@name", "@address"}.Zip(row.Split("|"c), Function(name, value) (name, value))
                        insert.Parameters.AddWithValue(pair.name, pair.value)
                    Next
                    insert.ExecuteNonQuery()
                End Using
            Next
        End Using
        Form.Show()
        ' Each tuple holds a payroll box, its AP counterpart and the value both get. The database
        ' path goes in the iSeries box because the connection reads it as the SQLite Data Source.
        For Each box In {(Form.TextProcessFolder, Form.TextProcessFolderAP, folder), (Form.TextSMTPServer, Form.TextSMTPServerAP, "localhost"),
                         (Form.TextSMTPPort, Form.TextSMTPPortAP, CStr(smtp.Port)), (Form.TextSMTPUsername, Form.TextSMTPUsernameAP, "user"),
                         (Form.TextSMTPPassword, Form.TextSMTPPasswordAP, "pw"), (Form.TextReplyToEmail, Form.TextReplyToEmailAP, "office@test.example"),
                         (Form.TextiSeries, Form.TextiSeriesAP, database), (Form.TextLibrary, Form.TextLibraryAP, "LIB"), (Form.TextSubject, Form.TextSubjectAP, "Your statement")}
            box.Item1.Text = box.Item3
            box.Item2.Text = box.Item3
        Next
        ' The receiver speaks plain SMTP with no TLS, so SSL is turned off on both tabs.
        Form.CheckUseSSL.Checked = False
        Form.CheckSSLAP.Checked = False
    End Sub

    ''' <summary>Puts files in the processing folder, presses Go on the tab and answers its message boxes.</summary>
    Friend Function Go(page As TabPage, ParamArray files As String()) As List(Of String)
        For Each name In files
            File.WriteAllText(Path.Combine(folder, name), name)
        Next
        Form.TabControl1.SelectedTab = page
        ' The Dialogs is made before the click so that its timer ticks inside the run's modal
        ' message boxes. It has no answer, so only message boxes are expected.
        Using boxes As New Dialogs()
            CType(If(page Is Form.TabPage1, Form.ButtonGoPR, Form.ButtonGOAP), Button).PerformClick()
            ' The Messages list stays readable after Dispose, which only stops the timer.
            Return boxes.Messages
        End Using
    End Function

    Friend Function Files(Optional subfolder As String = "") As String()
        ' With no subfolder, Combine gives the processing folder itself. Ordinal sorting keeps the
        ' arrays comparable with the expected ones regardless of culture or file system order.
        Return Directory.GetFiles(Path.Combine(folder, subfolder)).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
    End Function

    Friend Function Log() As String
        ' Max picks the log whose name sorts last, and the tests rely on that being the newest
        ' run's log. The call fails if no run has written a log yet.
        Return File.ReadAllText(Directory.GetFiles(Path.Combine(folder, "logs")).Max())
    End Function

    ''' <summary>Each mail received as "to: attachment names | from | subject", sorted.</summary>
    Friend Function Mails() As String()
        Return smtp.Messages.Select(Function(m) String.Format("{0}: {1} | {2} | {3}", Header(m, "To"),
            String.Join(" ", Text.RegularExpressions.Regex.Matches(m, "filename=""?([^"";\r\n]+)").Cast(Of Text.RegularExpressions.Match).Select(Function(x) x.Groups(1).Value)),
            Header(m, "From"), Header(m, "Subject"))).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray()
    End Function

    Private Shared Function Header(message As String, name As String) As String
        ' Multiline lets ^ match each line start, and \r? drops a trailing carriage return. If no
        ' header matches, the result is an empty string.
        Return Text.RegularExpressions.Regex.Match(message, "^" & name & ": (.*?)\r?$", Text.RegularExpressions.RegexOptions.Multiline).Groups(1).Value
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        smtp.Dispose()
    End Sub

    <Fact>
    Public Sub PayrollMailsEachEmployeeTheirFileThenDeletesOrMovesItAndTestRunSendsNothing()
        ' Only 100 and 200 match payroll rows. V1 is logged as not found and left in the folder.
        Assert.Equal({"File processing completed sucessfully." & vbCrLf & "Please see the log file for more details."},
                     Go(Form.TabPage1, "100_stub.txt", "200_stub.txt", "V1_stub.txt"))
        Assert.Equal({"ann@test.example: 100_stub.txt | office@test.example | Your statement",
                      "bob@test.example: 200_stub.txt | office@test.example | Your statement"}, Mails())
        Assert.Equal({"V1_stub.txt"}, Files())
        Dim written = Log()
        Assert.Contains("File:       100_stub.txt", written)
        Assert.Contains("File:       200_stub.txt", written)
        Assert.Contains("File:       V1_stub.txt", written)
        Assert.Contains("Employee:   Employee NOT found in UAEMAIL (V1)", written)

        ' A relative save folder ends up as a subfolder of the processing folder.
        Form.RadioSave.Checked = True
        Form.TextSaveFolder.Text = "sent"
        Go(Form.TabPage1, "200_second.txt")
        Assert.Equal({"200_second.txt"}, Files("sent"))
        Assert.Equal({"V1_stub.txt"}, Files())

        ' With a test run, nothing is mailed and the file stays: the count is 2 from the first run
        ' plus 1 from the second.
        Form.CheckTestRun.Checked = True
        Go(Form.TabPage1, "100_third.txt")
        Assert.Equal(3, Mails().Length)
        Assert.Equal({"100_third.txt", "V1_stub.txt"}, Files())
    End Sub

    ''' <summary>Answers the file dialog as a person does: types the names and presses Open.</summary>
    Private Shared Function Choose(ParamArray names As String()) As Action(Of Form)
        Return Sub(dialog)
                   ' The editable combo box is the file name box. Quoted names separated by spaces
                   ' select several files at once.
                   dialog.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = String.Join(" ", names.Select(Function(n) """" & n & """"))
                   Dialogs.Press(dialog, "Open")
               End Sub
    End Function

    Private Shared Function Listed(list As Global.Mailer.AttachmentListing) As String()
        ' The Filename cell holds a full path, and only the name is compared.
        Return list.DataGridAttachments.Rows.Cast(Of DataGridViewRow).Select(Function(r) Path.GetFileName(CStr(r.Cells("Filename").Value))).ToArray()
    End Function

    <Fact>
    Public Sub AttachedFilesGoWithEveryMailAndADeletedOneIsNeitherListedNorSent()
        Dim extras = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim kept = Path.Combine(extras, "kept.txt"), deleted = Path.Combine(extras, "deleted.txt")
        File.WriteAllText(kept, "kept")
        File.WriteAllText(deleted, "deleted")
        Dim refused As List(Of String) = Nothing, added As String() = Nothing
        ' Each nested Dialogs records the visible list window as already handled. It therefore
        ' answers only the file dialog or message box that the Add click opens.
        Using New Dialogs(Sub(dialog)
                              Dim list = CType(dialog, Global.Mailer.AttachmentListing)
                              Using New Dialogs(Choose(kept, deleted))
                                  list.ButtonAdd.PerformClick()
                              End Using
                              Using again As New Dialogs(Choose(kept))
                                  list.ButtonAdd.PerformClick()
                                  refused = again.Messages
                              End Using
                              added = Listed(list)
                              list.DataGridAttachments.ClearSelection()
                              ' The row is found by its full path, and Single requires that the
                              ' file was listed once.
                              list.DataGridAttachments.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Filename").Value) = deleted).Selected = True
                              list.ButtonDelete.PerformClick()
                              ' Save keeps the list, so kept.txt goes with every later run until
                              ' it is removed.
                              list.ButtonSave.PerformClick()
                          End Sub)
            Form.ButtonAttach.PerformClick()
        End Using
        Assert.Equal({"File already in list"}, refused)
        Assert.Equal({"deleted.txt", "kept.txt"}, added.OrderBy(Function(n) n, StringComparer.Ordinal))

        Go(Form.TabPage1, "100_stub.txt")
        ' The added file comes before the processed file in the mail.
        Assert.Equal({"ann@test.example: kept.txt 100_stub.txt | office@test.example | Your statement"}, Mails())

        Dim reopened As String() = Nothing
        Using New Dialogs(Sub(dialog)
                              Dim list = CType(dialog, Global.Mailer.AttachmentListing)
                              reopened = Listed(list)
                              list.DataGridAttachments.Rows(0).Selected = True
                              list.ButtonDelete.PerformClick()
                              ' Cancel discards the deletion, as the next run still sends
                              ' kept.txt.
                              list.ButtonCancel.PerformClick()
                          End Sub)
            Form.ButtonAttach.PerformClick()
        End Using
        Assert.Equal({"kept.txt"}, reopened)
        Go(Form.TabPage1, "200_stub.txt")
        ' Contains is used because Mails also returns the first run's mail.
        Assert.Contains("bob@test.example: kept.txt 200_stub.txt | office@test.example | Your statement", Mails())
    End Sub

    <Fact>
    Public Sub ApMailsEachAddressOfTheVendorAndCountsEachFileOnceThenDeletesOrMovesOnlyTheSentFiles()
        ' XX matches no vendor. V1 is mailed to both of its addresses, yet the log numbers each of
        ' the three files only once.
        Go(Form.TabPage2, "XX_invoice.txt", "V1_invoice.txt", "V2_invoice.txt")
        Assert.Equal({"one-too@test.example: V1_invoice.txt | office@test.example | Your statement",
                      "one@test.example: V1_invoice.txt | office@test.example | Your statement",
                      "two@test.example: V2_invoice.txt | office@test.example | Your statement"}, Mails())
        Dim written = Log()
        For Each counted In {"File 1 of 3", "File 2 of 3", "File 3 of 3"}
            ' The counted text has no regex metacharacters, so Matches counts literal occurrences.
            Assert.Single(Text.RegularExpressions.Regex.Matches(written, counted))
        Next
        Assert.Equal({"XX_invoice.txt"}, Files())

        Form.RadioSaveAP.Checked = True
        Form.TextSaveFolderAP.Text = "sent"
        Go(Form.TabPage2, "V2_second.txt")
        Assert.Equal({"V2_second.txt"}, Files("sent"))
        Assert.Equal({"XX_invoice.txt"}, Files())
    End Sub

    <Fact>
    Public Sub GoPressedAgainWhileARunIsGoingStartsNoSecondRun()
        ' The 1 ms timer ticks in the message loop during the run. It presses Go once, when the
        ' status first shows a file being processed.
        Dim again As New Timer With {.Interval = 1}, pressed = False
        AddHandler again.Tick, Sub()
                                   If Form.LabelStatus.Text.StartsWith("Processing file") Then
                                       again.Stop()
                                       Form.ButtonGoPR.PerformClick()
                                       pressed = True
                                   End If
                               End Sub
        again.Start()
        Assert.Equal({"File processing completed sucessfully." & vbCrLf & "Please see the log file for more details."},
                     Go(Form.TabPage1, "100_stub.txt", "200_stub.txt"))
        again.Dispose()
        Assert.True(pressed)
        ' Two mails and an empty folder show that the second press started no second run.
        Assert.Equal(2, Mails().Length)
        Assert.Empty(Files())
    End Sub

    <Fact>
    Public Sub AnEmptySmtpServerIsRefusedAndNothingIsSent()
        ' The run is expected to stop at validation, before any mail is sent or any file is
        ' touched.
        Form.TextSMTPServer.Text = ""
        Assert.Equal({"SMTP Server is required."}, Go(Form.TabPage1, "100_stub.txt"))
        Assert.Empty(Mails())
        Assert.Equal({"100_stub.txt"}, Files())
    End Sub
End Class
