Imports D = app.VisualBasicHelpers.DialogEz

''' <summary>
''' Job 14: DialogEz. Under Mono each dialog is a modal form; a timer started before the call finds
''' it among Application.OpenForms, notes what it shows and presses one of its buttons.
''' </summary>
Public Class DialogTests

    ''' <summary>What the dialog showed: its title, every control's text, and "file:" and each listed file.</summary>
    Private Shared seen As List(Of String)

    Private Shared Function Answer(button As String, showDialog As Func(Of String)) As String
        seen = Nothing
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick,
                Sub()
                    Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal)
                    If f Is Nothing Then
                    ElseIf seen Is Nothing Then
                        seen = Texts(f)
                        Dim b As Button = f.Controls.OfType(Of Button)().First(Function(x) x.Text = button)
                        f.BeginInvoke(New Action(AddressOf b.PerformClick)) ' after this tick, so a warning it raises meets the next
                    Else
                        f.Close() ' a warning, or a dialog still open: the test fails instead of hanging
                    End If
                End Sub
            t.Start()
            Return showDialog()
        End Using
    End Function

    Private Shared Function Texts(c As Control) As List(Of String)
        Dim l As New List(Of String) From {c.Text}
        If TypeOf c Is ListView Then l.AddRange(DirectCast(c, ListView).Items.Cast(Of ListViewItem)().Select(Function(i) "file:" & i.Text))
        For Each k As Control In c.Controls
            l.AddRange(Texts(k))
        Next
        Return l
    End Function

    ''' <summary>The title, the file name and filter boxes, and the files listed from the folder through the filter.</summary>
    Private Shared Sub CheckShown(title As String, fileName As String, filter As String, files As String)
        Check.Equal(title, seen(0), "title")
        Check.IsTrue(seen.Contains(fileName) AndAlso seen.Contains(filter), "file name and filter in " & String.Join("|", seen))
        Check.Equal(files, String.Join("|", seen.Where(Function(s) s.StartsWith("file:"))), "listed")
    End Sub

    ''' <summary>
    ''' A new folder holding a.txt and b.log. It is kept: Mono's file dialog opens next in the last
    ''' folder it showed, and hangs when that folder is gone.
    ''' </summary>
    Private Shared Sub InFolder(test As Action(Of String))
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "a.txt"), "")
        File.WriteAllText(Path.Combine(dir, "b.log"), "")
        test(dir)
    End Sub

    Public Shared Sub OpenFileReturnsTheChosenFile()
        InFolder(Sub(dir)
                     Dim chosen As String = Answer("Open", Function() D.OpenFile("a.txt", dir, "Text files|*.txt|All files|*.*"))
                     Check.Equal(Path.Combine(dir, "a.txt"), chosen, "chosen")
                     CheckShown("ファイルを開く", "a.txt", "Text files", "file:a.txt")
                 End Sub)
    End Sub

    Public Shared Sub SaveFileShowsNameFolderAndFilterAndReturnsThePath()
        InFolder(Sub(dir)
                     Dim chosen As String = Answer("Save", Function() D.SaveFile("new.log", dir, "Logs|*.log"))
                     Check.Equal(Path.Combine(dir, "new.log"), chosen, "chosen")
                     CheckShown("名前を付けてファイルを保存", "new.log", "Logs", "file:b.log")
                 End Sub)
    End Sub

    Public Shared Sub FolderBrowserShowsItsTextAndReturnsTheFolder()
        InFolder(Sub(dir)
                     Check.Equal(dir, Answer("OK", Function() D.FolderBrowser(dir)), "chosen")
                     Check.IsTrue(seen.Contains("フォルダを選択"), "description in " & String.Join("|", seen))
                 End Sub)
    End Sub

    Public Shared Sub EveryDialogReturnsEmptyOnCancel()
        InFolder(Sub(dir)
                     Check.Equal("", Answer("Cancel", Function() D.OpenFile("a.txt", dir, "Text files|*.txt")), "OpenFile")
                     Check.Equal("", Answer("Cancel", Function() D.SaveFile("new.log", dir, "Logs|*.log")), "SaveFile")
                     Check.Equal("", Answer("Cancel", Function() D.FolderBrowser(dir)), "FolderBrowser")
                 End Sub)
    End Sub

End Class
