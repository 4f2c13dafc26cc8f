<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    Public Shared ReadOnly AppFolder As String = IO.Path.GetDirectoryName(GetType(DownloadManagerForm).Assembly.Location) + "\"

    <Fact>
    Public Sub StartsInItsOwnFolderAndExits()
        Dim form As New DownloadManagerForm
        form.Show()
        Assert.True(form.Visible)
        Assert.Equal(4, form.DirectoryComboBox.SelectedIndex)
        Assert.Equal(AppFolder, form.DirectoryComboBox.SelectedItem)
        form.MenuItem1.PerformClick()
        Assert.False(form.Visible)
    End Sub
End Class
