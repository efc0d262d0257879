<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal windows (message boxes, file and folder dialogs, the attachment list) that
''' open while a click runs: a timer started before the click ticks inside their modal loop.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Private ReadOnly timer As New Timer With {.Interval = 50}
    Private ReadOnly handled As New List(Of Form)
    ''' <summary>The text of each message box answered, in order.</summary>
    Friend ReadOnly Messages As New List(Of String)

    ''' <summary>Each new window is handed to answer, which closes it; a message box is closed with OK.</summary>
    Friend Sub New(Optional answer As Action(Of Form) = Nothing)
        handled.AddRange(Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible))
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If handled.Contains(f) OrElse Not f.Visible Then Continue For
                    handled.Add(f)
                    Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                    If text IsNot Nothing Then
                        Messages.Add(CStr(text.GetValue(f)))
                        f.DialogResult = DialogResult.OK
                    Else
                        answer(f)
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Clicks the button of a dialog whose caption is text.</summary>
    Friend Shared Sub Press(dialog As Control, text As String)
        For Each c As Control In dialog.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then CType(c, Button).PerformClick() : Return
            Press(c, text)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
