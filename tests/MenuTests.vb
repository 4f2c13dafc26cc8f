''' <summary>
''' Covers the form's menu commands other than downloading. About and Main Menu switch between
''' Panel1 and the address box, while MenuItem1 changes role between Main Menu and Exit. Help shows
''' its text, typing aids edit TextBox1, the chosen folder changes where downloads are saved, and
''' the log can be switched off and on. Dialogs captures the boxes in the order they appear.
''' </summary>
Public Class MenuTests
    <Fact>
    Public Sub AboutThenMainMenuThenExitEndsTheProgram()
        ' There is no Using here because the test ends by exiting the form itself.
        Dim form = Started()
        form.MenuItem21.PerformClick()
        Assert.True(form.Panel1.Visible)
        Assert.Equal("Main Menu", form.MenuItem1.Text)
        ' The first click returns to the main view and the second exits.
        form.MenuItem1.PerformClick()
        Assert.False(form.Panel1.Visible)
        Assert.True(form.TextBox1.Visible)
        form.MenuItem1.PerformClick()
        Assert.False(form.Visible)
    End Sub

    <Fact>
    Public Sub HelpShowsItsText()
        Using form = Started(), answers As New Dialogs
            form.MenuItem7.PerformClick()
            Assert.StartsWith("A simple download manager for smartphone.", Assert.Single(answers.Texts))
        End Using
    End Sub

    <Fact>
    Public Sub TypingAssistanceInsertsAtTheCaretAndReplacesTheAddress()
        Using form = Started()
            form.TextBox1.Text = "http://hostexample"
            form.TextBox1.SelectionStart = 11
            form.MenuItem8.PerformClick()
            form.MenuItem9.PerformClick()
            Assert.Equal("http://host/@example", form.TextBox1.Text)
            ' MenuItem11 and MenuItem10 replace the whole address rather than inserting at the
            ' caret.
            form.MenuItem11.PerformClick()
            Assert.Equal("http://www.", form.TextBox1.Text)
            form.MenuItem10.PerformClick()
            Assert.Equal("http://", form.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveFilesToSetsTheDownloadFolder()
        Using form = Started(), answers As New Dialogs
            form.SaveFilesMenuItem.PerformClick()
            Assert.True(form.DirectoryComboBox.Visible)
            Assert.False(form.MenuItem2.Enabled)
            form.DirectoryComboBox.SelectedIndex = 0
            form.DestinationCheckBox.CheckState = CheckState.Checked
            ' Choosing a folder disables MenuItem2 until the destination is confirmed, and then
            ' hides both pickers.
            Assert.Equal("Files ,will be saved to \Storage\", answers.Texts(0))
            Assert.False(form.DirectoryComboBox.Visible)
            Assert.False(form.DestinationCheckBox.Visible)
            Assert.True(form.MenuItem2.Enabled)

            ' No declines the save confirmation, so no server is needed; Texts(0) already holds
            ' the folder message, so the download's box is Texts(1).
            answers.Replies.Enqueue(DialogResult.No)
            form.TextBox1.Text = "http://localhost/some/sample.zip"
            form.MenuItem3.PerformClick()
            Assert.Contains("would be saved as \Storage\sample.zip", answers.Texts(1))
        End Using
    End Sub

    <Fact>
    Public Sub KeepLogFileTurnsTheLogOffAndOn()
        Dim log = InFolder("dmanagersp_log.txt")
        Using server As New FileServer, form = Started(), answers As New Dialogs
            form.KeepLogMenuItem.PerformClick()
            Assert.False(form.KeepLogMenuItem.Checked)
            server.Files("/sample.bin") = New Byte(2047) {}
            form.TextBox1.Text = server.Address + "sample.bin"
            answers.Replies.Enqueue(DialogResult.Yes)
            form.MenuItem4.PerformClick()
            ' 2048 bytes are 2 kb; Texts(0) is the disabled notice, so the look-up's size box is
            ' Texts(2).
            Assert.Contains("( 2 )", answers.Texts(2))
            Assert.False(IO.File.Exists(log))
            form.KeepLogMenuItem.PerformClick()
            Assert.True(form.KeepLogMenuItem.Checked)
            ' The re-enable notice follows the look-up's two boxes and lands at index 3.
            Assert.Equal({"Logging disabled..", "Logging enabled.."}, {answers.Texts(0), answers.Texts(3)})
        End Using
    End Sub
End Class
