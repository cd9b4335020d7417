''' <summary>
''' The floppy wizard. Its Next, Prev and format options move a page only when they hold the
''' focus, as they do when a person clicks them.
''' </summary>
Public Class FloppyWizardTests

    ''' <summary>
    ''' Focus first, because the wizard's buttons act only when they hold it; the second DoEvents
    ''' lets the click's handlers finish before the test reads any state.
    ''' </summary>
    Private Shared Sub Click(button As Object)
        button.Focus()
        Application.DoEvents()
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Types into a field and leaves it, as a person does.</summary>
    Private Shared Sub Type(field As TextBox, text As String, nextField As Control)
        field.Focus()
        field.Text = text
        ' Moving the focus away is what runs the field's leave checks, and DoEvents lets them
        ' finish before the caller reads the error text.
        nextField.Focus()
        Application.DoEvents()
    End Sub

    Public Shared Sub CreatesABlank2HDImageFromTheMainWindow()
        Dim folder As String = NewHost("[Windows XP Mode]" & vbLf & "state = TurnedOff" & vbLf)
        Dim form As frmMain = OpenMain()
        Dim started As Boolean = False
        Try
            ' Index 4 is cntFD in frmMain, the floppy page that holds FD_btnCreateImage.
            form.tabCat.SelectedIndex = 4
            WhileAPersonAnswers(
                Sub()
                    Dim wizard As frmCreateFloppyDiskImage = app.My.MyProject.Forms.frmCreateFloppyDiskImage
                    ' The started flag lets the steps run at most once, and not before the wizard
                    ' is visible.
                    If started OrElse Not wizard.Visible Then Return
                    started = True
                    Click(wizard.optFormat_2HD)
                    Type(wizard.txtFile, "blank", wizard.txtPath)
                    Type(wizard.txtPath, folder.Replace("/", "\"), wizard.txtFile)
                    Click(wizard.btnNext)
                    Click(wizard.btnNext)
                    Click(wizard.btnCancel)
                End Sub, Sub() form.FD_btnCreateImage.PerformClick())
            ' 1474560 is 80 tracks × 2 sides × 18 sectors × 512 bytes; the 2DD check below uses 9
            ' sectors, giving 737280.
            Check.Equal(1474560L, New FileInfo(Path.Combine(folder, "blank.vfd")).Length, "2HD image")
        Finally
            Close(form)
        End Try
    End Sub

    Public Shared Sub RefusesAnEmptyNameABadCharacterAMissingFolderAndAnExistingFile()
        Dim folder As String = NewHost("")
        ' Setting the My.Forms instance to Nothing makes the next read build a fresh wizard, so no
        ' state carries over from an earlier test.
        app.My.MyProject.Forms.frmCreateFloppyDiskImage = Nothing
        Dim wizard As frmCreateFloppyDiskImage = app.My.MyProject.Forms.frmCreateFloppyDiskImage
        wizard.Show()
        Try
            Click(wizard.optFormat_2DD)
            Click(wizard.btnNext)
            ' The trailing 1 is tabWiz.SelectedIndex, so the wizard stays on its page when both
            ' fields fail.
            Check.Equal("入力してください。|選択された場所は存在しません。|1", wizard.errFile.GetError(wizard.txtFile) & "|" & wizard.errFile.GetError(wizard.txtPath) & "|" & wizard.tabWiz.SelectedIndex, "empty name and folder")

            Type(wizard.txtFile, "a*b", wizard.txtPath)
            Check.Equal("不正な文字(\/:*?""<>|) が入力されています", wizard.errFile.GetError(wizard.txtFile), "bad character")
            Type(wizard.txtPath, folder.Replace("/", "\") & "\missing", wizard.txtFile)
            Check.Equal("パスが見つかりません", wizard.errFile.GetError(wizard.txtPath), "missing folder")

            Type(wizard.txtFile, "A.VFD", wizard.txtPath)
            Type(wizard.txtPath, folder.Replace("/", "\"), wizard.txtFile)
            ' The file appears only after the name is typed, so the existing-file error can come
            ' only from the Next press.
            File.WriteAllText(Path.Combine(folder, "A.VFD"), "")
            Click(wizard.btnNext)
            Check.Equal("選択された場所に、同じ名前のファイルが存在します。|1", wizard.errFile.GetError(wizard.txtFile) & "|" & wizard.tabWiz.SelectedIndex, "existing file")

            Type(wizard.txtFile, "disk", wizard.txtPath)
            ' Leaving the field added ".vfd" to a name typed without it.
            Check.Equal("disk.vfd", wizard.txtFile.Text, "extension added")
            Click(wizard.btnNext)
            Click(wizard.btnNext)
            Check.Equal(737280L, New FileInfo(Path.Combine(folder, "disk.vfd")).Length, "2DD image")
        Finally
            wizard.Close()
            Application.DoEvents()
        End Try
    End Sub

End Class
