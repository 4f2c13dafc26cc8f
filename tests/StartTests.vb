<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub StartsInItsOwnFolderAndExits()
        Dim form = Started()
        Assert.True(form.Visible)
        ' Folder list starts at index 4, the program's own folder with its trailing backslash.
        Assert.Equal(4, form.DirectoryComboBox.SelectedIndex)
        Assert.Equal(AppFolder, form.DirectoryComboBox.SelectedItem)
        form.MenuItem1.PerformClick()
        Assert.False(form.Visible)
    End Sub
End Class
