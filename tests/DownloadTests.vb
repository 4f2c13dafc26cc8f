''' <summary>
''' Drives the form's download command (MenuItem3) and size look-up (MenuItem4) against a local
''' FileServer or a raw socket, while Dialogs answers each message box in turn and records its text.
''' Each test removes the files it checks through InFolder, then asserts on the box texts, the bytes
''' saved in the program's folder and the log file. Replies queued on Dialogs are used one per box,
''' and any box beyond them gets OK.
''' </summary>
Public Class DownloadTests
    Private Shared Function Bytes(count As Integer) As Byte()
        ' Visual Basic array bounds are upper indices, so count - 1 yields exactly count bytes;
        ' for example, 51200 gives indices 0 to 51199.
        Bytes = New Byte(count - 1) {}
        ' Seeding Random with the count makes the content repeatable for each size, so a failed
        ' comparison can be reproduced.
        Call New Random(count).NextBytes(Bytes)
    End Function

    <Fact>
    Public Sub DownloadsTheFileIntoTheProgramsFolderAndLogsIt()
        ' 51200 is 50 × 1024, which is why the second box is expected to say "( 50 ) kb".
        Dim body = Bytes(51200)
        Dim saved = InFolder("sample.bin"), log = InFolder("dmanagersp_log.txt")
        Using server As New FileServer, form = Started(), answers As New Dialogs(DialogResult.Yes)
            server.Files("/sample.bin") = body
            form.TextBox1.Text = server.Address + "sample.bin"
            form.MenuItem3.PerformClick()
            Assert.Contains("would be saved as " + AppFolder + "sample.bin", answers.Texts(0))
            ' Texts(0) is the save-as confirmation answered Yes, so the size text is in the second
            ' box.
            Assert.Contains("( 50 ) kb", answers.Texts(1))
            Assert.Equal(body, IO.File.ReadAllBytes(saved))
            ' The log must hold the same text the second box showed.
            Assert.Contains(answers.Texts(1), IO.File.ReadAllText(log))
        End Using
    End Sub

    ' Three in a row: the connections of a look-up must be given back, or the third one waits.
    <Fact>
    Public Sub LooksUpTheFileSizeAndLogsIt()
        Dim log = InFolder("dmanagersp_log.txt")
        Using server As New FileServer, form = Started(), answers As New Dialogs
            ' 1536000 is 1500 × 1024, which matches "( 1500 )".
            server.Files("/sample.bin") = Bytes(1536000)
            form.TextBox1.Text = server.Address + "sample.bin"
            For lookUp = 1 To 3
                answers.Texts.Clear()
                ' The Dialogs got no replies, so each round queues its own Yes for the first box
                ' of that round.
                answers.Replies.Enqueue(DialogResult.Yes)
                form.MenuItem4.PerformClick()
                Assert.Contains("( 1500 )", answers.Texts(1))
            Next
            Assert.Contains("( 1500 )", IO.File.ReadAllText(log))
        End Using
    End Sub

    <Fact>
    Public Sub RejectsBadAddressesWithoutARequest()
        Using server As New FileServer, form = Started()
            ' Each pair is an address and the first text expected for it; the second box is always
            ' "Please type again..".
            For Each bad In {
                    ({"ftp://localhost/some/file.zip", "Please add http://  "}),
                    ({"http://a.b/c.zip", "Incorrect adress length"}),
                    ({server.Address + "a b.zip", "Adress has invalid character , don't use spaces !!"}),
                    ({server.Address + "a\b.zip", "Adress has invalid character, use ( / ) instead of ( \ ) !"}),
                    ({server.Address + "a*b.zip", "Adress has invalid character"}),
                    ({server.Address + "a.abcdefghijk", "Incorrect file extension!!"})}
                ' A fresh Dialogs for each address keeps Texts down to that address's two boxes.
                Using answers As New Dialogs
                    form.TextBox1.Text = bad(0)
                    form.MenuItem3.PerformClick()
                    Assert.Equal({bad(1), "Please type again.."}, answers.Texts)
                End Using
            Next
            ' No request reaching the server shows that every address was rejected before any
            ' connection was made.
            Assert.Equal(0, server.Requests)
        End Using
    End Sub

    ' A download cut off midway must let go of the file, so that the next try can write it.
    <Fact>
    Public Sub ReleasesTheFileWhenTheConnectionBreaks()
        ' 300000 bytes are sent while the header promises 600000, so the transfer ends short.
        Dim body = Bytes(300000)
        Dim saved = InFolder("cut.bin")
        ' A raw listener on port 0 takes a free port and lets the test send a header that
        ' overstates the body.
        Dim broken As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        broken.Start()
        Threading.Tasks.Task.Run(
            Sub()
                Using client = broken.AcceptSocket()
                    ' The request is read once and otherwise ignored.
                    client.Receive(New Byte(4095) {})
                    client.Send(Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 600000" & vbCrLf & vbCrLf))
                    client.Send(body)
                    ' The pause gives the client time to take in the sent bytes before the reset.
                    Threading.Thread.Sleep(500)
                    client.LingerState = New Net.Sockets.LingerOption(True, 0) ' a reset, not a plain end
                End Using
            End Sub)
        Using server As New FileServer, form = Started(), answers As New Dialogs(DialogResult.Yes)
            form.TextBox1.Text = "http://localhost:" & CType(broken.LocalEndpoint, Net.IPEndPoint).Port & "/cut.bin"
            form.MenuItem3.PerformClick()
            Assert.Equal("Error occured,make sure you're connected..", answers.Texts(1))
            answers.Texts.Clear()
            ' The first Yes answers the save confirmation and the second answers the overwrite
            ' prompt, which appears because the cut-off try left cut.bin behind.
            answers.Replies.Enqueue(DialogResult.Yes)
            answers.Replies.Enqueue(DialogResult.Yes)
            server.Files("/cut.bin") = body
            form.TextBox1.Text = server.Address + "cut.bin"
            form.MenuItem3.PerformClick()
            Assert.Equal("Fuile exists ,overwrite  ?", answers.Texts(1))
            ' The full body being written shows the earlier attempt no longer holds the file.
            Assert.Equal(body, IO.File.ReadAllBytes(saved))
        End Using
        ' The listener is stopped only after the form and server are disposed.
        broken.Stop()
    End Sub

    <Fact>
    Public Sub LeavesAnExistingFileWhenOverwriteIsDeclined()
        Dim saved = InFolder("kept.bin")
        IO.File.WriteAllText(saved, "old")
        ' Yes answers the save confirmation and No declines the overwrite.
        Using server As New FileServer, form = Started(), answers As New Dialogs(DialogResult.Yes, DialogResult.No)
            server.Files("/kept.bin") = Bytes(2048)
            form.TextBox1.Text = server.Address + "kept.bin"
            form.MenuItem3.PerformClick()
            Assert.Equal("Fuile exists ,overwrite  ?", answers.Texts(1))
            Assert.Equal("old", IO.File.ReadAllText(saved))
        End Using
    End Sub

    ' A failed look-up must not leave its address behind for the next one.
    <Fact>
    Public Sub LookUpAfterAFailureKeepsNoAddress()
        ' missing.bin is not in Files, so the server answers 404; the single Yes is used up by
        ' that first look-up.
        Using server As New FileServer, form = Started(), answers As New Dialogs(DialogResult.Yes)
            form.TextBox1.Text = server.Address + "missing.bin"
            form.MenuItem4.PerformClick()
            Assert.Equal("Error occured,make sure you're connected..", answers.Texts(1))
            answers.Texts.Clear()
            form.TextBox1.Text = server.Address + "sample.abcdefghijklmno"
            form.MenuItem4.PerformClick()
            ' As asserted, the look-up's retry text begins with a space.
            Assert.Equal({"Incorrect file extension!!", " Please type again.."}, answers.Texts)
        End Using
    End Sub
End Class
