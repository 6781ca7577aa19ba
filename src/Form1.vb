' Lists the dehacked patches found beside the program and, on request, runs DEHACKED.EXE on
' DOOM.EXE or DOOM2.EXE with the chosen patch, then renames the resulting doomhack.exe after that
' patch. On load, ReadFilesFromDir fills lvFiles with one item per .deh file. Each item keeps the
' bare file name as its text and the full path in its Tag. btnProcess_Click reads both from the
' first selected item. GetFileNameParts does the path splitting for both the display and the new
' exe name.
Imports Microsoft.VisualBasic.FileIO

Public Class Form1

    ''' <summary>
    ''' Picks which piece GetFileNameParts returns; any value outside 1 to 4 makes it return an
    ''' empty string.
    ''' </summary>
    Public Enum FileNamePart
        Name = 1
        Path = 2
        Extension = 3
        NameNoExt = 4
    End Enum

    ''' <summary>
    ''' Searches the directory twice, once to count matches and once to walk them; with no match it
    ''' returns and leaves the list as it was, otherwise it appends items without clearing earlier
    ''' ones.
    ''' </summary>
    Public Sub ReadFilesFromDir(ByVal NameDirectory As String, ByVal SearchWildCard As String, ByVal SearchType As SearchOption, Optional ByVal FilePartReturned As FileNamePart = FileNamePart.Name)

        Dim NumbFilesInFolder As Integer = 0
        NumbFilesInFolder = My.Computer.FileSystem.GetFiles(NameDirectory, SearchType, SearchWildCard).Count

        If NumbFilesInFolder < 1 Then
            Exit Sub
        End If

        Dim curFile As String
        Dim textstr As String = ""
        For Each curFile In My.Computer.FileSystem.GetFiles(NameDirectory, SearchType, SearchWildCard)
            Dim ThisItem As New ListViewItem

            ThisItem.Text = ""
            ThisItem.SubItems.Clear()
            textstr = GetFileNameParts(curFile, FileNamePart.Name)
            ThisItem.Text = textstr
            ' The full path goes in Tag for naming the output exe, while Text holds only the file
            ' name that is passed to the tool.
            ThisItem.Tag = curFile
            lvFiles.Items.Add(ThisItem)
        Next

    End Sub

    ''' <summary>
    ''' For "C:\Doom\aliens.deh" this gives path "C:\Doom\", name "aliens.deh", extension "deh" and
    ''' name without extension "aliens".
    ''' </summary>
    Public Function GetFileNameParts(ByVal NameOfFile As String, ByVal PartOfNameWanted As FileNamePart) As String

        Dim retstr As String = ""
        ' With no "\" or "/", j is -1, so the whole string is the name and the directory is empty.
        Dim j As Integer = NameOfFile.LastIndexOfAny({"\"c, "/"c})

        Dim namefile As String = NameOfFile.Substring(j + 1)
        Dim namedir As String = NameOfFile.Substring(0, j + 1)

        ' The last dot splits the name, so "a.b.deh" gives "deh" and "a.b"; the name must contain
        ' a dot, since with j at -1 Substring(0, j) raises an exception.
        j = namefile.LastIndexOf(".")
        Dim nameExt As String = namefile.Substring(j + 1)
        Dim namenoExt As String = namefile.Substring(0, j)

        If PartOfNameWanted = FileNamePart.Name Then
            retstr = namefile
        ElseIf PartOfNameWanted = FileNamePart.Path Then
            retstr = namedir
        ElseIf PartOfNameWanted = FileNamePart.Extension Then
            retstr = nameExt
        ElseIf PartOfNameWanted = FileNamePart.NameNoExt Then
            retstr = namenoExt
        End If

        Return retstr
    End Function

    Private Function AddBackslash(ByVal strPath As String) As String
        ' Either separator counts, so "C:\Doom" becomes "C:\Doom\" while "C:\Doom/" is returned
        ' unchanged.
        If strPath.EndsWith("\") OrElse strPath.EndsWith("/") Then
            Return strPath
        Else
            Return strPath & "\"
        End If
    End Function

    Private Sub btnProcess_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnProcess.Click
        If lvFiles.SelectedItems.Count = 0 Then
            MsgBox("Choose a Deh file from the list!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        Else

            Dim appDirectoryPath As String = ""
            Dim DoomhackPath As String = ""
            Dim Doom_exe As String = ""

            appDirectoryPath = My.Application.Info.DirectoryPath

            ' DOOM.EXE is checked first, so when both executables exist DOOM.EXE is the one
            ' patched.
            If Not FileIO.FileSystem.FileExists(appDirectoryPath + "\DOOM.EXE") Then
                If Not FileIO.FileSystem.FileExists(appDirectoryPath + "\DOOM2.EXE") Then
                    MessageBox.Show("No DOOM.EXE or DOOM2.EXE detected!", "AutoDehacked: Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Doom_exe = "DOOM2.EXE"
            Else
                Doom_exe = "DOOM.EXE"
            End If

            Dim strRunStr As String = """DEHACKED.EXE"""
            ' Quoting keeps names with spaces as single arguments, e.g. "DEHACKED.EXE" "DOOM2.EXE"
            ' -load "aliens.deh"; the tool name itself is always quoted.
            If chkQuotes.Checked Then
                strRunStr += " """ + Doom_exe + """"
                strRunStr += " -load """ + lvFiles.SelectedItems(0).Text + """"
            Else
                strRunStr += " " + Doom_exe
                strRunStr += " -load " + lvFiles.SelectedItems(0).Text
            End If

            ' The tool, game exe and patch are named without a directory, so the working directory
            ' must be the program folder before Shell runs.
            My.Computer.FileSystem.CurrentDirectory = appDirectoryPath

            Try
                ' Shell waits until the tool has ended, so its doomhack.exe is there to be checked.
                Shell(strRunStr, AppWinStyle.NormalFocus, True)
            Catch ex As Exception
                MessageBox.Show(Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End Try

            ' The tool is expected to write doomhack.exe into the program folder; without it
            ' nothing is renamed.
            DoomhackPath = appDirectoryPath + "\doomhack.exe"
            If Not FileIO.FileSystem.FileExists(DoomhackPath) Then
                MessageBox.Show("No doomhack.exe detected!", "AutoDehacked: Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim newname As String = ""
            ' RenameFile takes a bare new name in the same folder, so a Tag of
            ' "C:\Doom\aliens.deh" yields aliens.exe; if that name already exists the rename fails
            ' and doomhack.exe stays in place.
            newname += GetFileNameParts(lvFiles.SelectedItems(0).Tag, FileNamePart.NameNoExt)
            newname += ".exe"
            Try
                My.Computer.FileSystem.RenameFile(DoomhackPath, newname)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "AutoDehacked: Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Only the top level of the program folder is searched, matching where the Process step
    ''' expects the patch to be.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim ModuleDirectoryPath As String = ""
        ModuleDirectoryPath = My.Application.Info.DirectoryPath

        ReadFilesFromDir(ModuleDirectoryPath, "*.deh", SearchOption.SearchTopLevelOnly, FileNamePart.Name)

    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpToolStripMenuItem.Click
        Dim aboutText As String = ""
        aboutText = "What is it: Simple utility to automatically apply a dehacked patch." + vbNewLine + vbNewLine
        aboutText = aboutText + "Setup: You must have DEHACKED.EXE and either DOOM.EXE" + vbNewLine
        aboutText = aboutText + "or DOOM2.EXE in the same folder as this program." + vbNewLine + vbNewLine
        aboutText = aboutText + "Usage: 1. On execution it will show you any dehacked patches it has found in the folder." + vbNewLine
        aboutText = aboutText + "2. Choose one from the list and click Process button" + vbNewLine
        aboutText = aboutText + "3. It will create a hacked Doom exe file with the same name as" + vbNewLine
        aboutText = aboutText + "the .deh file e.g. aliens.deh will create an aliens.exe in the same folder."
        MessageBox.Show(aboutText, "AutoDehacked: Problem", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
