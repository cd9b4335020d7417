''' <summary>
''' The helper library's calls into native libraries, made here through the stand-ins in stubs/
''' (LZH extraction by liblhasa, the system menu kept in memory).
''' </summary>
Public Class NativeTests

    Public Shared Sub LhaExtractArchiveExtractsEveryFile()
        Dim folder As String = NewFolder("all")
        Dim archive As String = WriteLzh(folder, "one.txt", "first", "two.txt", "second")
        ' With no member named, every file is extracted into the out folder.
        LhaExtractor.LhaExtractArchive(archive, Path.Combine(folder, "out"))
        Check.Equal("first", File.ReadAllText(Path.Combine(folder, "out", "one.txt")), "one.txt")
        Check.Equal("second", File.ReadAllText(Path.Combine(folder, "out", "two.txt")), "two.txt")
    End Sub

    Public Shared Sub LhaExtractArchiveExtractsOnlyTheNamedFile()
        Dim folder As String = NewFolder("named")
        Dim archive As String = WriteLzh(folder, "one.txt", "first", "two.txt", "second")
        ' Naming one member leaves the others in the archive.
        LhaExtractor.LhaExtractArchive(archive, Path.Combine(folder, "out"), "two.txt")
        Check.Equal("second", File.ReadAllText(Path.Combine(folder, "out", "two.txt")), "two.txt")
        Check.IsTrue(Not File.Exists(Path.Combine(folder, "out", "one.txt")), "one.txt left in the archive")
    End Sub

    Public Shared Sub LhaExtractArchiveQuotesPathsHoldingSpaces()
        ' Spaces in the source folder, the output folder and the member name must all survive the
        ' call.
        Dim folder As String = NewFolder("with space")
        Dim archive As String = WriteLzh(folder, "one.txt", "first", "my notes.txt", "second")
        LhaExtractor.LhaExtractArchive(archive, Path.Combine(folder, "out dir"), "my notes.txt")
        Check.Equal("second", File.ReadAllText(Path.Combine(folder, "out dir", "my notes.txt")), "my notes.txt")
        Check.IsTrue(Not File.Exists(Path.Combine(folder, "out dir", "one.txt")), "one.txt left in the archive")
    End Sub

    Public Shared Sub LhaExtractArchiveReportsEachFailureWithItsOwnMessage()
        Dim folder As String = NewFolder("fail")
        Dim archive As String = WriteLzh(folder, "one.txt", "first")
        Dim text As String = Path.Combine(folder, "text.lzh")
        ' A plain-text file with the .lzh extension exists but is no archive.
        File.WriteAllText(text, "not an archive")
        ' Each failure is an ApplicationException with its own message: a missing archive, a file
        ' that is not an archive, and a member the archive lacks.
        Check.Equal("アーカイブファイルが見つかりません。", Check.Throws(Of ApplicationException)(Sub() LhaExtractor.LhaExtractArchive(Path.Combine(folder, "none.lzh"), folder)).Message, "missing")
        Check.Equal("対応アーカイブではありません。", Check.Throws(Of ApplicationException)(Sub() LhaExtractor.LhaExtractArchive(text, folder)).Message, "not an archive")
        Check.Equal("アーカイブの展開に失敗しました。", Check.Throws(Of ApplicationException)(Sub() LhaExtractor.LhaExtractArchive(archive, folder, "two.txt")).Message, "file not in the archive")
    End Sub

    Public Shared Sub RemoveMenuRemovesCloseFromTheSystemMenuOnce()
        Using form As New Form()
            ' GetSystemMenu with 0 returns the window's menu for changing; reading form.Handle
            ' creates the window first.
            Dim menu As IntPtr = clsWin32API.GetSystemMenu(form.Handle, 0)
            Check.IsTrue(clsWin32API.RemoveMenu(menu, CInt(clsWin32API.SC_CLOSE), CInt(clsWin32API.MF_BYCOMMAND)) <> 0, "first removal")
            ' The Close item is already gone, so the second removal finds nothing and returns 0.
            Check.Equal(0, clsWin32API.RemoveMenu(menu, CInt(clsWin32API.SC_CLOSE), CInt(clsWin32API.MF_BYCOMMAND)), "second removal")
        End Using
    End Sub

    ''' <summary>An empty folder of that name beside the tests (bin/ is not committed).</summary>
    Private Shared Function NewFolder(name As String) As String
        Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "native-work", name)
        ' Removing the folder first keeps files from an earlier run, such as an extracted one.txt,
        ' from deciding the checks.
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Writes folder/a.lzh holding the given name/text pairs as stored (-lh0-) files, each under a
    ''' level-0 header (size, header checksum, CRC-16 of the data), ended by a zero byte.
    ''' </summary>
    Private Shared Function WriteLzh(folder As String, ParamArray nameAndText As String()) As String
        Dim archive As New List(Of Byte)
        ' Arguments come in pairs, i the name and i + 1 its text.
        For i As Integer = 0 To nameAndText.Length - 1 Step 2
            Dim name As Byte() = Text.Encoding.ASCII.GetBytes(nameAndText(i))
            Dim data As Byte() = Text.Encoding.ASCII.GetBytes(nameAndText(i + 1))
            ' Bitwise CRC-16 starting at 0 with the reflected polynomial &HA001; empty data leaves
            ' 0, and the value never exceeds 16 bits, so CUShort below always fits.
            Dim crc As Integer = 0
            For Each b As Byte In data
                crc = crc Xor b
                For bit As Integer = 1 To 8
                    crc = If((crc And 1) = 1, (crc >> 1) Xor &HA001, crc >> 1)
                Next
            Next
            Dim header As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("-lh0-"))
            ' BitConverter gives four bytes in the machine's order, little-endian on Windows, as
            ' the header's size fields are stored.
            header.AddRange(BitConverter.GetBytes(data.Length)) ' packed size
            header.AddRange(BitConverter.GetBytes(data.Length)) ' original size
            header.AddRange(New Byte() {0, 0, &H21, 0, &H20, 0, CByte(name.Length)}) ' 1980-01-01, attribute, level 0
            header.AddRange(name)
            header.AddRange(BitConverter.GetBytes(CUShort(crc)))
            ' The length byte counts the header after these two bytes: 22 fixed bytes plus the
            ' name, so CByte overflows for names longer than 233 bytes.
            archive.Add(CByte(header.Count))
            ' The checksum is the sum of those header bytes modulo 256.
            archive.Add(CByte(header.Sum(Function(b) CInt(b)) Mod 256))
            archive.AddRange(header)
            archive.AddRange(data)
        Next
        archive.Add(0)
        Dim file As String = Path.Combine(folder, "a.lzh")
        IO.File.WriteAllBytes(file, archive.ToArray())
        Return file
    End Function

End Class
