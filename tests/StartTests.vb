''' <summary>
''' Runs the application's own startup and lets a Dialogs answer read the main window's title and
''' tab captions. The answer then closes the window, which makes the blocking Run call return.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheTitledWindowWithBothTabs()
        Dim title As String = Nothing, tabs As String = Nothing
        Using New Dialogs(Sub(f)
                              title = f.Text
                              tabs = String.Join(",", CType(f, Global.Mailer.MainForm2).TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
                              f.Close()
                          End Sub)
            Global.Mailer.My.MyProject.Application.Run(New String() {})
        End Using
        Assert.Equal("AldeRia Mailer          Version: 1.0.0", title)
        Assert.Equal("Payroll,AP", tabs)
    End Sub
End Class
