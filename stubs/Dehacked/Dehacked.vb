' Stand-in for DEHACKED.EXE, the outside DOS tool that applies a DeHackEd patch to a Doom
' executable. Called as DEHACKED.EXE <game exe> -load <patch>, it writes doomhack.exe in the
' current folder as the game exe's bytes followed by the patch's; the real tool's work on the
' game's tables is not rebuilt.
Module Dehacked

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 3 OrElse args(1) <> "-load" Then
            Console.Error.WriteLine("Usage: DEHACKED.EXE <game exe> -load <patch>")
            Return 1
        End If
        For Each name As String In {args(0), args(2)}
            If Not IO.File.Exists(name) Then
                Console.Error.WriteLine("File not found: " + name)
                Return 1
            End If
        Next

        Dim output As New List(Of Byte)(IO.File.ReadAllBytes(args(0)))
        output.AddRange(IO.File.ReadAllBytes(args(2)))
        IO.File.WriteAllBytes("doomhack.exe", output.ToArray())
        Return 0
    End Function
End Module
