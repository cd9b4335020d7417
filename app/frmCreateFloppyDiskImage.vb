''' <summary>
''' A four-page wizard that creates a floppy disk image file. intCurIdx holds the current page, and
''' every handler that changes it keeps it within 0 to intMaxIdx and then calls ViewPanel. ViewPanel
''' enables and selects only that tab, copies the chosen format, file name and folder into summary
''' labels, and sets which buttons show and what they say. Page 0 picks 2HD or 2DD, page 1 takes the
''' file name and folder, page 2 creates the image through clsWVPC, and page 3 finishes.
''' </summary>
Public Class frmCreateFloppyDiskImage
    ''' <summary>
    ''' Used both as the tab index and as the page number in each Select Case, so it must stay a
    ''' valid index into tabWiz.TabPages.
    ''' </summary>
    Dim intCurIdx As Integer = 0 '現在表示しているタブコントロールのインデックス
    ''' <summary>
    ''' Assumes tabWiz has exactly four pages; ViewPanel fails if this exceeds the real page count.
    ''' </summary>
    Dim intMaxIdx As Integer = 3 '最後のタブコントロールのインデックス

#Region "All"

    ''' <summary>
    ''' [フォームのロード] 
    ''' </summary>
    Private Sub frmCreateFloppyDiskImage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '画面制御
        ViewPanel()
    End Sub

    ''' <summary>
    ''' ディスク形式、処理の選択
    ''' </summary>
    Private Sub optFormat_Click(sender As Object, e As EventArgs) Handles optFormat_2DD.Click, optFormat_2HD.Click
        ' The page only advances when the clicked option has focus; otherwise ViewPanel just
        ' refreshes the summary label. From page 0 this moves to page 1, since Next is hidden on
        ' page 0.
        If sender.Focused = True Then
            intCurIdx = intCurIdx + 1
            If intCurIdx < 0 Then intCurIdx = 0
            If intCurIdx > intMaxIdx Then intCurIdx = intMaxIdx
        End If

        '画面制御
        ViewPanel()
    End Sub

    ''' <summary>
    ''' [参照] 
    ''' </summary>
    Private Sub btnPath_Click(sender As Object, e As EventArgs) Handles btnPath.Click
        Dim dlgResult As DialogResult

        dlgResult = dlgFolder.ShowDialog()
        If dlgResult = System.Windows.Forms.DialogResult.OK Then
            Dim strPath As String = dlgFolder.SelectedPath()
            ' A backslash is added because the folder and file name are later joined by plain
            ' concatenation; "C:\Images" plus "a.vfd" would otherwise give "C:\Imagesa.vfd".
            If strPath.EndsWith("\") = False Then
                strPath = strPath & "\"
            End If
            txtPath.Text = strPath
        End If
    End Sub

    ''' <summary>
    ''' [<<戻る] 
    ''' </summary>
    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        ' Mirrors the Next step; the clamp keeps the index at 0 on page 0.
        If sender.Focused = True Then
            intCurIdx = intCurIdx - 1
            If intCurIdx < 0 Then intCurIdx = 0
            If intCurIdx > intMaxIdx Then intCurIdx = intMaxIdx
        End If

        '画面制御
        ViewPanel()
    End Sub

    ''' <summary>
    ''' [次へ>>] 
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        ' Each case validates its page, and Exit Sub keeps the wizard on that page; reaching the
        ' code after End Select advances it.
        Select Case intCurIdx
            Case 1 '入力
                ' Errors set here are cleared only by txtFile_Validated and txtPath_Validated,
                ' which reset them on success.
                If VisualBasicHelpers.ValueOrDefault(txtFile.Text, "") = "" Then
                    errFile.SetError(txtFile, "入力してください。")
                End If
                If VisualBasicHelpers.ValueOrDefault(txtPath.Text, "") = "" Then
                    errFile.SetError(txtPath, "入力してください。")
                End If
                ' SetError replaces any earlier message on the same control, so for an empty
                ' folder this message wins over the missing-input one.
                If My.Computer.FileSystem.DirectoryExists(txtPath.Text) = False Then
                    errFile.SetError(txtPath, "選択された場所は存在しません。")
                End If
                ' Same overwrite rule: an existing file replaces any earlier message on both
                ' boxes.
                If My.Computer.FileSystem.FileExists(txtPath.Text & txtFile.Text) = True Then
                    errFile.SetError(txtFile, "選択された場所に、同じ名前のファイルが存在します。")
                    errFile.SetError(txtPath, "選択された場所に、同じ名前のファイルが存在します。")
                End If
                ' The file box is checked first, so focus goes there when both boxes have errors.
                If errFile.GetError(txtFile) <> "" Then
                    txtFile.Focus()
                    Exit Sub
                End If
                If errFile.GetError(txtPath) <> "" Then
                    txtPath.Focus()
                    Exit Sub
                End If
            Case 2 '処理
                ' Checked again at creation time because the folder or file may have changed after
                ' the input page. Either failure keeps the wizard on this page.
                If My.Computer.FileSystem.DirectoryExists(txtPath.Text) = False Then
                    MsgBox("選択された場所は存在しません。")
                    Exit Sub
                ElseIf My.Computer.FileSystem.FileExists(txtPath.Text & txtFile.Text) = True Then
                    MsgBox("すでにファイルが存在します。")
                    Exit Sub
                Else
                    ' Receives the full path built from the folder, which ends in a backslash, and
                    ' the file name, which ends in .vfd.
                    Dim wvpc As New clsWVPC()

                    ' 2HD is a high density image and 2DD a low density one; if neither option is
                    ' checked, no image is created.
                    If optFormat_2HD.Checked = True Then
                        wvpc.CreateFloppyDiskImage(txtPath.Text & txtFile.Text, Microsoft.VirtualPC.Interop.VMFloppyDiskImageType.vmFloppyDiskImage_HighDensity)
                    ElseIf optFormat_2DD.Checked = True Then
                        wvpc.CreateFloppyDiskImage(txtPath.Text & txtFile.Text, Microsoft.VirtualPC.Interop.VMFloppyDiskImageType.vmFloppyDiskImage_LowDensity)
                    End If
                End If

            ' Resets to page 0 and refreshes before closing; Exit Sub skips the advance below.
            Case 3  '終了
                intCurIdx = 0
                ViewPanel()
                Me.Close()
                Exit Sub
        End Select

        ' Not reached when a case exits early. After a successful create on page 2, this moves to
        ' page 3.
        If sender.Focused = True Then
            intCurIdx = intCurIdx + 1
            If intCurIdx < 0 Then intCurIdx = 0
            If intCurIdx > intMaxIdx Then intCurIdx = intMaxIdx
        End If

        '画面制御
        ViewPanel()
    End Sub

    ''' <summary>
    ''' [キャンセル] 
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Only the finish page clears the inputs before closing; on other pages the form closes
        ' with the entered values kept.
        Select Case intCurIdx
            Case 3 '終了
                intCurIdx = 0
                optFormat_2HD.Checked = False
                optFormat_2DD.Checked = False
                txtFile.Text = ""
                txtPath.Text = ""

                ViewPanel()
        End Select

        Me.Close()
    End Sub

    ''' <summary>
    ''' パネルの見え方を制御する
    ''' </summary>
    Private Sub ViewPanel()
        ' The summary labels are rebuilt from the current inputs on every call, so the page 2
        ' summary reflects the latest edits.
        If optFormat_2HD.Checked = True Then
            lblFormat.Text = "2HDディスク (1.44Mバイト)"
        ElseIf optFormat_2DD.Checked = True Then
            lblFormat.Text = "2DDディスク (720Kバイト)"
        Else
            lblFormat.Text = ""
        End If
        lblFile.Text = txtFile.Text
        lblPath.Text = txtPath.Text

        'すべてのタブを選択不能にする
        For Each xTab As TabPage In tabWiz.TabPages
            ' With all other tabs disabled, the user cannot move by clicking tabs; only the
            ' buttons move the wizard.
            xTab.Enabled = False
        Next

        '指定されたインデックスのタブのみ選択可能にする
        tabWiz.TabPages(intCurIdx).Enabled = True

        'タブを移動する
        tabWiz.SelectedIndex = intCurIdx

        'ボタン制御
        Select Case intCurIdx
            ' Next is hidden because choosing a format option advances the page itself.
            Case 0 '初期
                btnPrev.Visible = False
                btnNext.Visible = False
                btnCancel.Visible = True

                btnPrev.Text = "戻る(&P)"
                btnNext.Text = "次へ(&N)"
                btnCancel.Text = "キャンセル"

            Case 1 '入力
                btnPrev.Visible = True
                btnNext.Visible = True
                btnCancel.Visible = True

                btnPrev.Text = "戻る(&P)"
                btnNext.Text = "次へ(&N)"
                btnCancel.Text = "キャンセル"

            Case 2 '処理
                btnPrev.Visible = True
                btnNext.Visible = True
                btnCancel.Visible = True

                btnPrev.Text = "戻る(&P)"
                ' On page 2 the Next button runs the create step in btnNext_Click.
                btnNext.Text = "作成(&C)"
                btnCancel.Text = "キャンセル"

            Case 3 '終了
                btnPrev.Visible = False
                btnNext.Visible = False
                btnCancel.Visible = True

                btnPrev.Text = "戻る(&P)"
                btnNext.Text = "次へ(&N)"
                ' Cancel becomes the finish button; btnCancel_Click's page 3 case clears the
                ' inputs.
                btnCancel.Text = "完了(&X)"
        End Select
    End Sub

    ''' <summary>
    ''' ファイル名のチェック
    ''' </summary>
    Private Sub txtFile_Validated(sender As Object, e As EventArgs) Handles txtFile.Validated
        ' Empty text clears the error; the empty case is reported by btnNext_Click instead.
        If VisualBasicHelpers.ValueOrDefault(sender.Text, "") <> "" Then
            ' Checks run in order and stop at the first failure, which leaves that error set and
            ' the text unchanged.
            If VisualBasicHelpers.Valid.IsByteLength(sender.Text, 260) = False Then
                errFile.SetError(sender, "260文字以内にしてください")
                Exit Sub
            End If
            If VisualBasicHelpers.Valid.IsNotInvalidCharFile(sender.Text) = False Then
                errFile.SetError(sender, "不正な文字(\/:*?""<>|) が入力されています")
                Exit Sub
            End If
            Dim strText As String = sender.Text
            ' The extension test ignores case: "disk" becomes "disk.vfd", while "DISK.VFD" is kept
            ' as is.
            If strText.ToLower().EndsWith(".vfd") = False Then
                strText = strText & ".vfd"
            End If
            sender.Text = strText
            errFile.SetError(sender, "")
        Else
            errFile.SetError(sender, "")
        End If
    End Sub

    ''' <summary>
    ''' パスのチェック
    ''' </summary>
    Private Sub txtPath_Validated(sender As Object, e As EventArgs) Handles txtPath.Validated
        If VisualBasicHelpers.ValueOrDefault(sender.Text, "") <> "" Then
            If VisualBasicHelpers.Valid.IsByteLength(sender.Text, 260) = False Then
                errFile.SetError(sender, "260文字以内にしてください")
                Exit Sub
            End If
            If VisualBasicHelpers.Valid.IsNotInvalidCharPath(sender.Text) = False Then
                errFile.SetError(sender, "不正な文字(\/:*?""<>|) が入力されています")
                Exit Sub
            End If
            Dim strText As String = sender.Text
            ' Same trailing backslash rule as btnPath_Click, so the folder and file name can be
            ' concatenated.
            If strText.EndsWith("\") = False Then
                strText = strText & "\"
            End If
            sender.Text = strText

            ' Existence is checked after the backslash is added, so it is tested against the text
            ' the wizard will use.
            If My.Computer.FileSystem.DirectoryExists(sender.Text) = False Then
                errFile.SetError(sender, "パスが見つかりません")
                Exit Sub
            End If

            errFile.SetError(sender, "")
        Else
            errFile.SetError(sender, "")
        End If
    End Sub

    ''' <summary>
    ''' タブが変更された時にアイコンを変更する
    ''' </summary>
    Private Sub tabWiz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabWiz.SelectedIndexChanged
        '選択された以外すべてのタブの画像を変更する
        For Each t As TabPage In tabWiz.TabPages
            ' Every tab is first given image 1, then the selected tab is given image 0, so exactly
            ' one tab shows image 0.
            t.ImageIndex = 1
        Next

        '選択されたタブの画像を変更する
        tabWiz.TabPages(tabWiz.SelectedIndex).ImageIndex = 0
    End Sub

#End Region

End Class
