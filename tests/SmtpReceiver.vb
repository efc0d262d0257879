''' <summary>
''' An SMTP server on a loopback port that keeps every message it is sent. netDumbster can't serve
''' here: under Mono it drops each message that has an attachment (a NullReferenceException in its
''' GetAttachmentHeaders), and every mail of a run has one.
''' </summary>
Friend Class SmtpReceiver
    Implements IDisposable

    Private ReadOnly listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
    ''' <summary>The data of each message received, headers and MIME parts as sent.</summary>
    Friend ReadOnly Messages As New Concurrent.ConcurrentQueue(Of String)

    Friend Sub New()
        listener.Start()
        Call New Threading.Thread(AddressOf Serve) With {.IsBackground = True}.Start()
    End Sub

    Friend ReadOnly Property Port As Integer
        Get
            Return CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        End Get
    End Property

    Private Sub Serve()
        Try
            Do
                Dim client = listener.AcceptTcpClient()
                ' Each client has its own thread: a send that fails halfway leaves its conversation open.
                Call New Threading.Thread(Sub() Converse(client)) With {.IsBackground = True}.Start()
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Private Sub Converse(connection As Net.Sockets.TcpClient)
        Using client = connection, stream = connection.GetStream()
            Dim reader As New StreamReader(stream)
            Dim writer As New StreamWriter(stream) With {.NewLine = vbCrLf, .AutoFlush = True}
            writer.WriteLine("220 test")
            Dim line = reader.ReadLine()
            Do Until line Is Nothing OrElse line.ToUpperInvariant() = "QUIT"
                If line.ToUpperInvariant() = "DATA" Then
                    writer.WriteLine("354 send the message")
                    Dim data As New Text.StringBuilder()
                    line = reader.ReadLine()
                    Do Until line Is Nothing OrElse line = "."
                        data.AppendLine(line)
                        line = reader.ReadLine()
                    Loop
                    If line Is Nothing Then Return
                    Messages.Enqueue(data.ToString())
                End If
                writer.WriteLine("250 ok")
                line = reader.ReadLine()
            Loop
            If line IsNot Nothing Then writer.WriteLine("221 bye")
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub
End Class
