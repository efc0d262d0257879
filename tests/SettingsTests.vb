''' <summary>
''' Checks that Go saves the settings of both tabs, that settings.xml holds no password as plain
''' text, and that a new form reads every value back. Fields lists the sixteen boxes in the order of
''' values, payroll first and then AP.
''' </summary>
Public Class SettingsTests
    Private Shared Function Fields(form As Global.Mailer.MainForm2) As Control()
        Return {form.TextProcessFolder, form.TextSMTPServer, form.TextSMTPPort, form.TextSMTPUsername, form.TextSMTPPassword, form.TextReplyToEmail, form.TextiSeries, form.TextLibrary,
                form.TextProcessFolderAP, form.TextSMTPServerAP, form.TextSMTPPortAP, form.TextSMTPUsernameAP, form.TextSMTPPasswordAP, form.TextReplyToEmailAP, form.TextiSeriesAP, form.TextLibraryAP}
    End Function

    <Fact>
    Public Sub GoSavesBothTabsAndTheNextStartReadsThemFromSettingsXml()
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' The database files don't exist, so the connection refuses them and nothing is mailed. Go
        ' is pressed only to save the settings, and Dialogs answers the message boxes.
        Dim values = {folder, "mail.test", "2525", "payroll", "s3cret-pw", "payroll@test.example", Path.Combine(folder, "none.db"), "LIB",
                      folder, "mail-ap.test", "2526", "ap", "ap-s3cret", "ap@test.example", Path.Combine(folder, "none-ap.db"), "LIBAP"}
        Using form As New Global.Mailer.MainForm2()
            form.Show()
            For i = 0 To values.Length - 1
                Fields(form)(i).Text = values(i)
            Next
            form.CheckUseSSL.Checked = True
            Using New Dialogs()
                form.ButtonGoPR.PerformClick()
            End Using
            form.Close()
        End Using
        Dim xml = File.ReadAllText(Path.Combine(FileIO.SpecialDirectories.CurrentUserApplicationData, "settings.xml"))
        Assert.DoesNotContain("s3cret-pw", xml)
        Assert.DoesNotContain("ap-s3cret", xml)

        ' Reset returns My.Settings to its defaults, so the values the second form shows can't
        ' come from what the first form left in memory.
        Global.Mailer.My.MySettings.Default.Reset()
        Using form As New Global.Mailer.MainForm2()
            form.Show()
            Assert.Equal(values, Fields(form).Select(Function(c) c.Text).ToArray())
            Assert.True(form.CheckUseSSL.Checked)
            ' Only payroll's SSL box was checked, which shows the two tabs are stored separately.
            Assert.False(form.CheckSSLAP.Checked)
        End Using
    End Sub
End Class
