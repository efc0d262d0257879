''' <summary>
''' Drives each tab's Browse button through a real folder dialog, which a Dialogs timer answers
''' while the click runs. The dialog is first cancelled and then answered by choosing Personal, and
''' the tab's folder box is checked after each answer.
''' </summary>
Public Class BrowseTests
    ''' <summary>Picks the Personal folder in the folder dialog's tree, as a person clicks it, and presses OK.</summary>
    Private Shared Sub ChoosePersonal(dialog As Form)
        Dim tree = dialog.Controls.OfType(Of TreeView).Single()
        ' Personal is looked for among the children of the tree's first root node, and Single
        ' fails unless exactly one child has that text.
        tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Personal")
        Dialogs.Press(dialog, "OK")
    End Sub

    <Fact>
    Public Sub BrowseFillsTheBoxOfEachTabAndCancelLeavesIt()
        Dim personal = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Using form As New Global.Mailer.MainForm2()
            form.Show()
            For Each page In {(form.TabPage1, form.ButtonBrowse, form.TextProcessFolder), (form.TabPage2, form.ButtonBrowseAP, form.TextProcessFolderAP)}
                form.TabControl1.SelectedTab = page.Item1
                ' The marker shows that Cancel leaves the box unchanged and does not clear it.
                page.Item3.Text = "/before"
                Using New Dialogs(Sub(d) Dialogs.Press(d, "Cancel"))
                    page.Item2.PerformClick()
                End Using
                Assert.Equal("/before", page.Item3.Text)
                Using New Dialogs(AddressOf ChoosePersonal)
                    page.Item2.PerformClick()
                End Using
                Assert.Equal(personal, page.Item3.Text)
            Next
        End Using
    End Sub
End Class
