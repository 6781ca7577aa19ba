' Form1 reads and writes the program's own folder, which here is the test output folder.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly AppDir As String = My.Application.Info.DirectoryPath
    Private ReadOnly Created As New List(Of String)

    Private Sub Put(ByVal name As String, ByVal text As String)
        File.WriteAllText(Path.Combine(AppDir, name), text)
        Created.Add(Path.Combine(AppDir, name))
    End Sub

    Private Function ShowForm() As Form1
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each name As String In Created
            File.Delete(name)
        Next
    End Sub

    <Fact>
    Public Sub ListsTheDehFilesOfItsFolderByName()
        Put("aliens.deh", "a")
        Put("batman.deh", "b")
        Put("readme.txt", "c")
        Using form As Form1 = ShowForm()
            Dim items = form.lvFiles.Items.Cast(Of ListViewItem)().OrderBy(Function(i) i.Text).ToList()
            Assert.Equal({"aliens.deh", "batman.deh"}, items.Select(Function(i) i.Text))
            Assert.Equal({Path.Combine(AppDir, "aliens.deh"), Path.Combine(AppDir, "batman.deh")}, items.Select(Function(i) i.Tag))
        End Using
    End Sub

    <Fact>
    Public Sub GetFileNamePartsSplitsAtTheLastSlashOfEitherKind()
        Using form As New Form1()
            For Each dir As String In {"C:\g\", "/home/g/"}
                Assert.Equal("aliens.deh", form.GetFileNameParts(dir & "aliens.deh", Form1.FileNamePart.Name))
                Assert.Equal(dir, form.GetFileNameParts(dir & "aliens.deh", Form1.FileNamePart.Path))
                Assert.Equal("deh", form.GetFileNameParts(dir & "aliens.deh", Form1.FileNamePart.Extension))
                Assert.Equal("aliens", form.GetFileNameParts(dir & "aliens.deh", Form1.FileNamePart.NameNoExt))
            Next
            Assert.Equal("my.mod.deh", form.GetFileNameParts("my.mod.deh", Form1.FileNamePart.Name))
            Assert.Equal("", form.GetFileNameParts("my.mod.deh", Form1.FileNamePart.Path))
            Assert.Equal("my.mod", form.GetFileNameParts("my.mod.deh", Form1.FileNamePart.NameNoExt))
        End Using
    End Sub
End Class
