' Form1 reads and writes the program's own folder, which here is the test output folder.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Form1 lists and writes files in this folder, so each file a test adds is recorded in Created
    ''' and removed again by Dispose.
    ''' </summary>
    Private ReadOnly AppDir As String = My.Application.Info.DirectoryPath
    Private ReadOnly Created As New List(Of String)

    ''' <summary>
    ''' The full path is recorded so Dispose deletes the file even when an assertion fails.
    ''' </summary>
    Private Sub Put(ByVal name As String, ByVal text As String)
        File.WriteAllText(Path.Combine(AppDir, name), text)
        Created.Add(Path.Combine(AppDir, name))
    End Sub

    Private Function ShowForm() As Form1
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    ' Chooses the patch in the list, clicks Process and returns what the exe named after it holds.
    Private Function Process(ByVal patch As String, ByVal quotes As Boolean) As String
        ' The expected exe sits beside the patch with its extension swapped, so "aliens.deh" gives
        ' AppDir\aliens.exe; it is recorded before clicking so a failed run is still cleaned up.
        Dim output As String = Path.Combine(AppDir, Path.GetFileNameWithoutExtension(patch) + ".exe")
        Created.Add(output)
        Using form As Form1 = ShowForm()
            form.chkQuotes.Checked = quotes
            ' Single throws unless exactly one listed item has this text.
            form.lvFiles.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = patch).Selected = True
            form.btnProcess.PerformClick()
        End Using
        Return File.ReadAllText(output)
    End Function

    ''' <summary>
    ''' xUnit builds a fresh instance for each test and disposes it afterwards, so no test sees
    ''' another test's files.
    ''' </summary>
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
            ' The items are sorted because list order is not asserted; readme.txt must be left out
            ' and each Tag holds the full path.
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
            ' With no slash the Path part is empty, and only the last dot splits off the
            ' extension, so "my.mod.deh" keeps "my.mod".
            Assert.Equal("my.mod.deh", form.GetFileNameParts("my.mod.deh", Form1.FileNamePart.Name))
            Assert.Equal("", form.GetFileNameParts("my.mod.deh", Form1.FileNamePart.Path))
            Assert.Equal("my.mod", form.GetFileNameParts("my.mod.deh", Form1.FileNamePart.NameNoExt))
        End Using
    End Sub

    <Fact>
    Public Sub ProcessWritesThePatchedExeNamedAfterThePatch()
        Put("DOOM2.EXE", "GAME")
        Put("aliens.deh", "ALIENS")
        Put("batman.deh", "BATMAN")
        ' The stub appends the patch to the game exe, giving "GAME" plus "ALIENS"; doomhack.exe
        ' must not be left behind.
        Assert.Equal("GAMEALIENS", Process("aliens.deh", False))
        Assert.False(File.Exists(Path.Combine(AppDir, "doomhack.exe")))
    End Sub

    <Fact>
    Public Sub ProcessPrefersDoomExeAndQuotesNamesWithSpaces()
        Put("DOOM.EXE", "DOOM")
        Put("DOOM2.EXE", "DOOM2")
        Put("aliens.deh", "ALIENS")
        Put("my mod.deh", "MOD")
        ' With both exes present, DOOM.EXE is the one patched.
        Assert.Equal("DOOMALIENS", Process("aliens.deh", False))
        ' The stub accepts exactly three arguments, so "my mod.deh" must reach it as a single
        ' argument.
        Assert.Equal("DOOMMOD", Process("my mod.deh", True))
    End Sub
End Class
