''' <summary>
''' Exercises the favorites list that MenuItem5 creates or loads as favorites.txt in the program's
''' folder: a header line followed by numbered "Empty" slots. As the asserts show, ticking CheckBox4
''' writes the address in badi into the selected slot, CheckBox3 copies that slot into TextBox1, and
''' CheckBox2 empties it. Exit writes the list to the file, and the second form checks that it is
''' read back.
''' </summary>
Public Class FavoritesTests
    Const Address As String = "http://localhost/fav/three.zip"

    <Fact>
    Public Sub AddsWritesSavesReadsBackAndDeletesAFavorite()
        Dim favorites = InFolder("favorites.txt")
        Using form = Started(), answers As New Dialogs
            form.MenuItem5.PerformClick()
            Assert.Equal("Empty favorite list created...", answers.Texts(1))
            Assert.Equal("Favorites :", IO.File.ReadAllLines(favorites)(0))
            Assert.Equal("9) Empty", IO.File.ReadAllLines(favorites)(9))

            ' Index 3 is slot "3)" because index 0 is the header.
            form.fliste.SelectedIndex = 3
            form.badi.Text = Address
            answers.Replies.Enqueue(DialogResult.Yes)
            ' Setting CheckState runs the form's handler as a user's tick would, and the queued
            ' Yes answers its confirmation.
            form.CheckBox4.CheckState = CheckState.Checked
            Assert.Equal("3) " + Address, form.fliste.Items(3))

            form.TextBox1.Text = ""
            answers.Replies.Enqueue(DialogResult.Yes)
            form.CheckBox3.CheckState = CheckState.Checked
            Assert.Equal(Address, form.TextBox1.Text)

            answers.Replies.Enqueue(DialogResult.Yes)
            form.MenuItem1.PerformClick()
            Assert.Equal("Exit", form.MenuItem1.Text)
            Assert.Equal("3) " + Address, IO.File.ReadAllLines(favorites)(3))
        End Using

        ' A new form reads the saved file, which proves the write on Exit reached the disk.
        Using form = Started(), answers As New Dialogs(DialogResult.Yes)
            form.MenuItem5.PerformClick()
            Assert.Equal("3) " + Address, form.fliste.Items(3))
            form.fliste.SelectedIndex = 3
            form.CheckBox2.CheckState = CheckState.Checked
            Assert.Equal("3) Empty", form.fliste.Items(3))
        End Using
    End Sub

    <Fact>
    Public Sub RefusesTheHeaderAsAFavorite()
        Using form = Started(), answers As New Dialogs
            form.MenuItem5.PerformClick()
            For Each box In {form.CheckBox4, form.CheckBox3, form.CheckBox2}
                answers.Texts.Clear()
                form.fliste.SelectedIndex = 0
                ' With the header selected, each of the three actions must be refused with a
                ' single box.
                box.CheckState = CheckState.Checked
                Assert.StartsWith("Please select a valid list number..", Assert.Single(answers.Texts))
                Assert.False(box.Checked)
            Next
            ' Slot 1 stays untouched by the refused actions.
            Assert.Equal("1) Empty", form.fliste.Items(1))
        End Using
    End Sub
End Class
