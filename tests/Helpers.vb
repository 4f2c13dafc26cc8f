''' <summary>
''' Answers the message boxes that a job opens, in the order given, as a user would, and keeps
''' their texts. A box with no answer left gets OK.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Public ReadOnly Replies As Queue(Of DialogResult)
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Public Sub New(ParamArray answers As DialogResult())
        Replies = New Queue(Of DialogResult)(answers)
        Ticker.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each box As Form In Application.OpenForms
            If box.GetType().Name = "MessageBoxForm" AndAlso box.DialogResult = DialogResult.None Then
                Texts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                box.DialogResult = If(Replies.Count > 0, Replies.Dequeue(), DialogResult.OK)
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class

''' <summary>The program's form as it starts, and the folder it keeps its files in.</summary>
Friend Module Running
    Public ReadOnly Folder As String = IO.Path.GetDirectoryName(GetType(DownloadManagerForm).Assembly.Location)
    ' As the program names it, with the trailing backslash.
    Public ReadOnly AppFolder As String = Folder + "\"

    Public Function Started() As DownloadManagerForm
        ' Exit leaves a quit message behind that would close the next message box at once.
        Application.DoEvents()
        Started = New DownloadManagerForm
        Started.Show()
    End Function

    ' A file in the program's folder, removed so that the test starts without it.
    Public Function InFolder(name As String) As String
        InFolder = IO.Path.Combine(Folder, name)
        IO.File.Delete(InFolder)
    End Function
End Module

''' <summary>
''' Serves the files put in Files over HTTP on localhost, each request on its own thread; any
''' other path gets 404. Requests counts what arrived.
''' </summary>
Friend Class FileServer
    Implements IDisposable

    Public ReadOnly Files As New Collections.Concurrent.ConcurrentDictionary(Of String, Byte())
    Public ReadOnly Address As String
    Public Requests As Integer
    Private ReadOnly listener As New Net.HttpListener

    Public Sub New()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Address = "http://localhost:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        probe.Stop()
        listener.Prefixes.Add(Address)
        listener.Start()
        listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Private Sub Serve(result As IAsyncResult)
        Dim context As Net.HttpListenerContext
        Try
            context = listener.EndGetContext(result)
            listener.BeginGetContext(AddressOf Serve, Nothing)
        Catch ex As Exception
            Exit Sub ' stopped
        End Try
        Threading.Interlocked.Increment(Requests)
        Try
            Dim body As Byte() = Nothing
            If Files.TryGetValue(context.Request.Url.AbsolutePath, body) Then
                context.Response.ContentLength64 = body.Length
                context.Response.OutputStream.Write(body, 0, body.Length)
            Else
                context.Response.StatusCode = 404
            End If
            context.Response.Close()
        Catch ex As Exception
            ' The client went away.
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
