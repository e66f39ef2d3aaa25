' Stand-in for the 7za command-line archiver: the zip add (a -tzip) and extract (x -o -aoa) commands Sett_Backup runs.
Imports System.IO
Imports System.IO.Compression

Module SevenZa

    Function Main(ByVal args() As String) As Integer
        Try
            Dim files As New List(Of String)
            Dim outDir As String = Directory.GetCurrentDirectory()
            ' All switches except -o are ignored, so extraction always overwrites. The real 7za
            ' asks before replacing a file unless -aoa or a similar switch is given.
            For Each a As String In args.Skip(1)
                If a.StartsWith("-o") Then
                    outDir = a.Substring(2)
                ElseIf Not a.StartsWith("-") Then
                    files.Add(a)
                End If
            Next
            If args.Length = 0 OrElse files.Count = 0 Then
                Console.Error.WriteLine("Usage: 7za a -tzip ARCHIVE NAME... | 7za x ARCHIVE -oDIR -aoa")
                Return 7
            End If
            Select Case args(0)
                Case "a"
                    Return Add(files(0), files.Skip(1))
                Case "x"
                    Return Extract(files(0), outDir)
            End Select
            Console.Error.WriteLine("Unknown command: " & args(0))
            Return 7
        Catch ex As Exception
            Console.Error.WriteLine("ERROR: " & ex.Message)
            Return 2
        End Try
    End Function

    ''' <summary>Adds files and whole folders (paths relative to the working folder) to the zip, replacing entries of the same name.</summary>
    Private Function Add(ByVal archive As String, ByVal names As IEnumerable(Of String)) As Integer
        Dim entries As New List(Of KeyValuePair(Of String, String)) ' entry name, file on disk
        For Each name As String In names
            Dim entry As String = name.Replace("\", "/").TrimEnd("/"c)
            If File.Exists(name) Then
                entries.Add(New KeyValuePair(Of String, String)(entry, name))
            ElseIf Directory.Exists(name) Then
                Dim root As String = Path.GetFullPath(name)
                For Each f As String In Directory.GetFiles(root, "*", SearchOption.AllDirectories)
                    entries.Add(New KeyValuePair(Of String, String)(entry & "/" & f.Substring(root.Length).TrimStart(Path.DirectorySeparatorChar).Replace(Path.DirectorySeparatorChar, "/"c), f))
                Next
            Else
                ' Any missing name aborts before the archive is opened. The real 7za adds the
                ' names it does find and warns, and it likewise exits with 1.
                Console.Error.WriteLine("WARNING: cannot find " & name)
                Return 1
            End If
        Next
        Using zip As ZipArchive = ZipFile.Open(archive, ZipArchiveMode.Update)
            For Each e As KeyValuePair(Of String, String) In entries
                Dim old As ZipArchiveEntry = zip.GetEntry(e.Key)
                If old IsNot Nothing Then old.Delete()
                zip.CreateEntryFromFile(e.Value, e.Key)
            Next
        End Using
        Return 0
    End Function

    ''' <summary>Extracts every entry with its path into outDir, overwriting existing files.</summary>
    Private Function Extract(ByVal archive As String, ByVal outDir As String) As Integer
        Using zip As ZipArchive = ZipFile.OpenRead(archive)
            For Each e As ZipArchiveEntry In zip.Entries
                Dim target As String = Path.Combine(outDir, e.FullName.Replace("/"c, Path.DirectorySeparatorChar))
                If e.FullName.EndsWith("/") Then
                    Directory.CreateDirectory(target)
                Else
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    e.ExtractToFile(target, True)
                End If
            Next
        End Using
        Return 0
    End Function

End Module
