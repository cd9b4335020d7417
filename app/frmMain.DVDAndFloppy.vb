' Moves drive settings between a virtual machine and this form's tab pages: four DVD slots on the
' IDE pages, one floppy slot on the FD page, and the LPT page's enabled states. Each GetState
' routine reads a drive's attachment (none, image file or host drive) into radio buttons, combos
' and a row of the summary grid. Each Apply routine compares the form's choice with the drive's
' current attachment, releases a changed one and then attaches the new one. Controls are found by
' building their names from a prefix such as "IDE2_CD_" or "FD_". FD_InitImg keeps a recent-image
' list in My.Settings that refills the floppy image combo.
Option Explicit On

Imports Microsoft.VirtualPC.Interop
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'CD----------------------------------------
    Private Sub CD_GetState(ByVal vmVM As clsWVPC._VirtualMachineEx)

        ' When the machine is Nothing, no control changes; only the status label is set.
        If IsNothing(vmVM) = False Then

            Dim i As Integer

            ' Loops over slots rather than drives, so each of the four slots has its controls
            ' refreshed even when no drive sits in it.
            For i = 0 To 3
                ' The collection is checked inside the loop, so when it is Nothing all four grid
                ' rows, cntIDE0 to cntIDE0 + 3, get the lost-drive message.
                If IsNothing(vmVM.DVDROMDrives) = False Then

                    ' For i = 2 the names are "pgeIDE2" for the page, "IDE2_pnlCD" for the panel
                    ' and "IDE2_CD_optNon" and so on for the controls. Each must match a designer
                    ' control exactly, since a lookup by a missing name yields Nothing and the
                    ' next member access throws.
                    Dim strName As String = "IDE" & i & "_CD_"

                    Dim tabPage As TabPage
                    tabPage = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strName, 4))

                    Dim con As Control
                    con = tabPage.Controls(VisualBasicHelpers.Left(strName, 5) & "pnlCD")

                    Dim optNon As RadioButton
                    optNon = CType(con.Controls(strName & "optNon"), RadioButton)
                    Dim optImg As RadioButton
                    optImg = CType(con.Controls(strName & "optImg"), RadioButton)
                    Dim optDrv As RadioButton
                    optDrv = CType(con.Controls(strName & "optDrv"), RadioButton)

                    Dim btnImg As Button
                    btnImg = CType(con.Controls(strName & "btnImg"), Button)

                    Dim cmbImg As ComboBox
                    cmbImg = CType(con.Controls(strName & "cmbImg"), ComboBox)
                    Dim cmbDrv As ComboBox
                    cmbDrv = CType(con.Controls(strName & "cmbDrv"), ComboBox)

                    Dim CD_Drive As VMDVDDrive
                    Dim CD_Number As Integer

                    For Each CD_Drive In vmVM.DVDROMDrives
                        ' The slot number packs two devices per bus: bus 1, device 0 gives 2, and
                        ' bus 1, device 1 gives 3, matching the loop's 0 to 3.
                        CD_Number = CD_Drive.BusNumber * 2 + CD_Drive.DeviceNumber

                        ' Only the drive in slot i is shown. If no drive matches, the radios and
                        ' combos keep whatever they held before, and only their enabled states are
                        ' refreshed below.
                        If i = CD_Number Then
                            Select Case CD_Drive.Attachment
                                Case VMDVDDriveAttachmentType.vmDVDDrive_None
                                    dgv("colValue", cntIDE0 + i).Value = "DVD>ディスクなし"
                                    optNon.Checked = True
                                    ' Clearing the selection stops a path from an earlier read
                                    ' from showing beside the "none" choice.
                                    cmbImg.SelectedIndex = -1
                                    ' Exit For leaves the For Each over drives, not the slot loop,
                                    ' so the next slot is still processed.
                                    Exit For
                                Case VMDVDDriveAttachmentType.vmDVDDrive_Image
                                    Dim strFil As String = CD_Drive.ImageFile
                                    dgv("colValue", cntIDE0 + i).Value = "DVD>" & strFil
                                    optImg.Checked = True
                                    cmbImg.Text = strFil
                                    ' The attached path is passed to CD_InitImg, so the image
                                    ' combo's list also holds the image now in use.
                                    CD_InitImg(strFil)
                                    Exit For
                                Case VMDVDDriveAttachmentType.vmDVDDrive_HostDrive
                                    Dim strDrv As String = CD_Drive.HostDriveLetter
                                    ' The host letter comes without a colon: "D" shows as
                                    ' "DVD>D:".
                                    dgv("colValue", cntIDE0 + i).Value = "DVD>" & strDrv & ":"
                                    optDrv.Checked = True
                                    ' The drive combo gets the letter with its colon, as its
                                    ' items and the grid show it.
                                    cmbDrv.Text = strDrv & ":"
                                    Exit For
                                Case Else
                                    Exit For
                            End Select
                        End If
                    Next

                    ' None, Image and the browse button are always usable. The image combo is
                    ' usable only when it has entries, and the host-drive radio and combo only
                    ' when the host list is not empty.
                    optNon.Enabled = True
                    optImg.Enabled = True
                    cmbImg.Enabled = (cmbImg.Items.Count > 0)
                    btnImg.Enabled = True
                    optDrv.Enabled = (cmbDrv.Items.Count > 0)
                    cmbDrv.Enabled = (cmbDrv.Items.Count > 0)

                    con = Nothing
                    tabPage = Nothing
                Else
                    dgv("colValue", cntIDE0 + i).Value = "DVD>仮想ドライブを見失いました"
                End If
            Next

        Else
            VM_lblStatus.Text = "仮想マシンを見失いました"
        End If

    End Sub

    ''' <summary>
    ''' Applies the four DVD slots in two steps for each matching drive: first it releases an
    ''' attachment that no longer matches the form, then it attaches the chosen one if the kind
    ''' changed or a release happened.
    ''' </summary>
    Private Sub CD_Apply(ByVal vmVM As clsWVPC._VirtualMachineEx)

        If IsNothing(vmVM) = False Then

            Dim i As Integer
            Dim Released As Boolean

            For i = 0 To 3

                If IsNothing(vmVM.DVDROMDrives) = False Then

                    Dim strName As String = "IDE" & i & "_CD_"

                    Dim con As Control
                    con = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strName, 4)).Controls(VisualBasicHelpers.Left(strName, 5) & "pnlCD")

                    Dim optNon As RadioButton
                    optNon = CType(con.Controls(strName & "optNon"), RadioButton)
                    Dim optImg As RadioButton
                    optImg = CType(con.Controls(strName & "optImg"), RadioButton)
                    Dim optDrv As RadioButton
                    optDrv = CType(con.Controls(strName & "optDrv"), RadioButton)

                    Dim btnImg As Button
                    btnImg = CType(con.Controls(strName & "btnImg"), Button)

                    Dim cmbImg As ComboBox
                    cmbImg = CType(con.Controls(strName & "cmbImg"), ComboBox)
                    Dim cmbDrv As ComboBox
                    cmbDrv = CType(con.Controls(strName & "cmbDrv"), ComboBox)

                    Dim CD_Drive As VMDVDDrive
                    Dim CD_Number As Integer
                    Dim CD_state As Integer
                    Dim Choice As Integer

                    For Each CD_Drive In vmVM.DVDROMDrives
                        ' Same slot formula as CD_GetState, so slot i here drives the same
                        ' controls that CD_GetState filled.
                        CD_Number = CD_Drive.BusNumber * 2 + CD_Drive.DeviceNumber

                        If i = CD_Number Then
                            ' The attachment is read once before any release. Both the change test
                            ' and the attach decision compare against this snapshot, not the live
                            ' value.
                            CD_state = CD_Drive.Attachment
                            ' Released records that the old attachment differed and was released,
                            ' so the chosen one must be attached again.
                            Released = False

                            ' Exactly one radio is expected to be checked; Choice is assigned only
                            ' from a checked radio.
                            If optNon.Checked = True Then
                                Choice = VMDVDDriveAttachmentType.vmDVDDrive_None
                            ElseIf optImg.Checked = True Then
                                Choice = VMDVDDriveAttachmentType.vmDVDDrive_Image
                            ElseIf optDrv.Checked = True Then
                                Choice = VMDVDDriveAttachmentType.vmDVDDrive_HostDrive
                            End If

                            'ディスク接続の変更チェック------------------------
                            Select Case CD_state
                                Case VMDVDDriveAttachmentType.vmDVDDrive_Image '変更ありの時は、一旦解除する
                                    ' Paths are compared ignoring case. The same image typed in
                                    ' other letter case is not released and attached again. A
                                    ' change to another kind of attachment releases it too.
                                    If CD_Drive.ImageFile.ToLower <> cmbImg.Text.ToLower Or Choice <> CD_state Then
                                        ' Released is set after the Try, so it becomes True even
                                        ' when the release throws, and the attach below is still
                                        ' attempted.
                                        Try
                                            CD_Drive.ReleaseImage()
                                        Catch ex As Exception
                                            My.Application.Log.WriteException(ex, TraceEventType.Error, Now)
                                            MsgBox("DVD " & CD_Number & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "警告")
                                        End Try
                                        Released = True
                                    End If
                                Case VMDVDDriveAttachmentType.vmDVDDrive_HostDrive '変更ありの時は、一旦解除する
                                    ' The combo's colon is stripped before comparing: letter "D"
                                    ' against combo text "d:" becomes "d" = "d", so with the same
                                    ' choice nothing is released.
                                    If CD_Drive.HostDriveLetter.ToLower <> Replace(cmbDrv.Text, ":", "").ToLower Or Choice <> CD_state Then
                                        Try
                                            CD_Drive.ReleaseHostDrive()
                                        Catch ex As Exception
                                            My.Application.Log.WriteException(ex, TraceEventType.Error, Now)
                                            MsgBox("DVD " & CD_Number & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "警告")
                                        End Try
                                        Released = True
                                    End If
                            End Select

                            Select Case Choice
                                ' The live Attachment is read again here, not CD_state, because
                                ' the first step may already have released the drive. These calls
                                ' are not wrapped in Try, so an exception here leaves CD_Apply.
                                Case VMDVDDriveAttachmentType.vmDVDDrive_None '選択＝なし 
                                    Select Case CD_Drive.Attachment
                                        Case VMDVDDriveAttachmentType.vmDVDDrive_Image '接続あり
                                            Call CD_Drive.ReleaseImage()
                                        Case VMDVDDriveAttachmentType.vmDVDDrive_HostDrive
                                            Call CD_Drive.ReleaseHostDrive()
                                        Case Else
                                            'なにもしない
                                    End Select
                                Case VMDVDDriveAttachmentType.vmDVDDrive_Image '選択＝ イメージ 
                                    ' Attaches only when the kind changed or the old attachment
                                    ' was released. An image kept at the same path, ignoring case,
                                    ' gives CD_state = Choice and Released = False, so nothing is
                                    ' done.
                                    If (CD_state <> Choice) Or Released = True Then
                                        Try
                                            ' The image path is lowercased before it is attached,
                                            ' matching the lowercase entries of the recent list.
                                            CD_Drive.AttachImage(cmbImg.Text.ToLower)
                                        Catch ex As Exception
                                            My.Application.Log.WriteException(ex, TraceEventType.Error, Now)
                                            MsgBox("DVD " & CD_Number & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "警告")
                                        End Try
                                        ' Called after the Try, so the path enters the list even
                                        ' when the attach threw.
                                        CD_InitImg(cmbImg.Text.ToLower)
                                    End If
                                Case VMDVDDriveAttachmentType.vmDVDDrive_HostDrive  '選択＝ドライブ
                                    If (CD_state <> Choice) Or Released = True Then
                                        Try
                                            ' The host drive is attached by its bare letter: combo
                                            ' text "E:" becomes "E".
                                            CD_Drive.AttachHostDrive(Replace(cmbDrv.Text, ":", ""))
                                        Catch ex As Exception
                                            My.Application.Log.WriteException(ex, TraceEventType.Error, Now)
                                            MsgBox("DVD " & CD_Number & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "警告")
                                        End Try
                                    End If
                                Case Else
                            End Select
                        End If
                    Next
                    con = Nothing
                Else
                    ' Same lost-drive message as CD_GetState, written to this slot's grid row.
                    dgv("colValue", cntIDE0 + i).Value = "DVD>仮想ドライブを見失いました"
                End If
            Next
        Else
            VM_lblStatus.Text = "仮想マシンを見失いました"
        End If
    End Sub

    '------FD-------------------------------------
    Private Sub FD_opt_Click(sender As Object, e As EventArgs) Handles FD_optNon.Click, FD_optImg.Click, FD_optDrv.Click
        ' Handles clicks on all three floppy radios and only refreshes enabled states, using the
        ' same rules as FD_GetState; it changes no choice.
        Dim strName As String = "FD_"

        Dim tabPage As TabPage
        ' Left("FD_", 2) gives "pgeFD". The floppy controls sit directly on the tab page, with no
        ' panel as the DVD slots have.
        tabPage = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strName, 2))

        Dim optNon As RadioButton
        optNon = CType(tabPage.Controls(strName & "optNon"), RadioButton)
        Dim optImg As RadioButton
        optImg = CType(tabPage.Controls(strName & "optImg"), RadioButton)
        Dim optDrv As RadioButton
        optDrv = CType(tabPage.Controls(strName & "optDrv"), RadioButton)

        Dim btnImg As Button
        btnImg = CType(tabPage.Controls(strName & "btnImg"), Button)

        Dim cmbImg As ComboBox
        cmbImg = CType(tabPage.Controls(strName & "cmbImg"), ComboBox)
        Dim cmbDrv As ComboBox
        cmbDrv = CType(tabPage.Controls(strName & "cmbDrv"), ComboBox)

        optNon.Enabled = True
        optImg.Enabled = True
        cmbImg.Enabled = (cmbImg.Items.Count > 0)
        btnImg.Enabled = True
        optDrv.Enabled = (cmbDrv.Items.Count > 0)
        cmbDrv.Enabled = (cmbDrv.Items.Count > 0)

        tabPage = Nothing
    End Sub

    ''' <summary>
    ''' Lets the user pick a floppy image file; a chosen file becomes the combo text, joins the
    ''' recent list and selects the image choice.
    ''' </summary>
    Private Sub FD_btnImg_Click(sender As Object, e As EventArgs) Handles FD_btnImg.Click
        Dim strName As String = "FD_"

        Dim dlg As DialogResult
        dlg = FD_dlgImage.ShowDialog

        ' Cancel leaves the combo, the list and the radios untouched.
        If dlg = Windows.Forms.DialogResult.OK Then
            Dim tabPage As TabPage
            tabPage = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strName, 2))
            ' The text is set before FD_InitImg runs; that call then clears and refills the
            ' combo's items from the saved list.
            tabPage.Controls(strName & "cmbImg").Text = FD_dlgImage.FileName

            tabPage = Nothing

            Call FD_InitImg(FD_dlgImage.FileName)

            FD_cmbImg.Enabled = True
            ' Checking the image radio here means FD_Apply will attach this file without the user
            ' clicking the radio.
            FD_optImg.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps My.Settings.FD_FileList as a semicolon list of lowercase paths, most recent first,
    ''' then rebuilds the image combo's items from it.
    ''' </summary>
    Private Sub FD_InitImg(ByVal strFullPath As String)
        Dim strBefore As String = ""

        ' An empty or Nothing path leaves the saved list as it is, but the combo is still rebuilt
        ' from it below.
        If VisualBasicHelpers.ValueOrDefault(strFullPath, "") <> "" Then
            ' Drops empty pieces and any entry equal to the new path ignoring case. For the list
            ' "a.img;b.img;" and path "B.IMG", the pieces are "a.img", "b.img" and "", so
            ' strBefore becomes "a.img;".
            For Each Str As String In Split(My.Settings.FD_FileList, ";")
                If VisualBasicHelpers.ValueOrDefault(Str, "") <> "" Then
                    If Str.ToLower <> strFullPath.ToLower Then
                        strBefore = strBefore & Str.ToLower & ";"
                    End If
                End If
            Next

            ' The new path goes first, giving "b.img;a.img;" in that example. Each path appears at
            ' most once, and nothing here trims the list's length.
            My.Settings.FD_FileList = strFullPath.ToLower & ";" & strBefore
        End If

        Dim strName As String = "FD_"

        Dim cmb As ComboBox
        Dim tabPage As TabPage
        tabPage = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strName, 2))
        cmb = CType(tabPage.Controls(strName & "cmbImg"), ComboBox)

        ' When the saved list is empty, the combo's existing items are kept rather than cleared.
        If VisualBasicHelpers.ValueOrDefault(My.Settings.FD_FileList, "") <> "" Then
            cmb.Items.Clear()

            For Each Str As String In Split(My.Settings.FD_FileList, ";")
                If VisualBasicHelpers.ValueOrDefault(Str, "") <> "" Then
                    cmb.Items.Add(Str.ToLower)
                End If
            Next
        End If

        tabPage = Nothing
    End Sub

    ''' <summary>
    ''' Fills the floppy host-drive combo from the host's drive list; a Nothing host info leaves the
    ''' combo untouched.
    ''' </summary>
    Private Sub FD_InitDrv(ByVal vmInf As clsWVPC._HostInfoEx)
        If IsNothing(vmInf) = False Then
            Dim Item As String

            Dim strName As String = "FD_"

            Dim cmb As ComboBox
            Dim tabPage As TabPage
            tabPage = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strName, 2))
            cmb = CType(tabPage.Controls(strName & "cmbDrv"), ComboBox)
            cmb.Items.Clear()

            ' An exception while listing is swallowed, leaving the drives added before it in the
            ' combo.
            Try
                For Each Item In vmInf.FloppyDrives
                    cmb.Items.Add(Item)
                Next
            Catch ex As Exception
            End Try

            ' Preselects the first host drive, so a later switch to the drive choice has a value
            ' even before FD_GetState sets the text.
            If cmb.Items.Count > 0 Then
                cmb.SelectedIndex = 0
            End If

            tabPage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Has no As clause, so it returns the Boolean typed as Object. It marks the failing combo with
    ''' an error text and reports whether the floppy choice can be applied.
    ''' </summary>
    Private Function FD_Valid()
        Dim valid As Boolean = True

        ' The loop runs once. It gives Exit For a place to stop after the tab switch, the same way
        ' as the multi-slot routines.
        For i As Integer = 0 To 0
            Dim strName As String = "FD_"

            Dim tabPage As TabPage
            tabPage = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strName, 2))

            Dim optNon As RadioButton
            optNon = CType(tabPage.Controls(strName & "optNon"), RadioButton)
            Dim optImg As RadioButton
            optImg = CType(tabPage.Controls(strName & "optImg"), RadioButton)
            Dim optDrv As RadioButton
            optDrv = CType(tabPage.Controls(strName & "optDrv"), RadioButton)

            Dim cmbImg As ComboBox
            cmbImg = CType(tabPage.Controls(strName & "cmbImg"), ComboBox)
            Dim cmbDrv As ComboBox
            cmbDrv = CType(tabPage.Controls(strName & "cmbDrv"), ComboBox)

            If optNon.Checked = True Then
                Call err.SetError(cmbImg, "")
                Call err.SetError(cmbDrv, "")
                valid = True
            ElseIf optImg.Checked = True Then
                If VisualBasicHelpers.ValueOrDefault(cmbImg.Text, "") <> "" Then
                    ' The file is checked for existence only at validation; FD_Apply itself does
                    ' not check it again.
                    If My.Computer.FileSystem.FileExists(cmbImg.Text) = True Then
                        Call err.SetError(cmbImg, "")
                        valid = True
                    Else
                        Call err.SetError(cmbImg, "ファイルが見つかりません" & vbCrLf &
                                "ファイルの存在を確認してください")
                        valid = False
                    End If
                Else
                    Call err.SetError(cmbImg, "ファイルを指定してください")
                    valid = False
                End If
            ElseIf optDrv.Checked = True Then
                If VisualBasicHelpers.ValueOrDefault(cmbDrv.Text, "") <> "" Then
                    Call err.SetError(cmbDrv, "")
                    valid = True
                Else
                    Call err.SetError(cmbDrv, "選択してください")
                    valid = False
                End If
            Else
                ' With no radio checked, the result is invalid but no error text is set on either
                ' combo.
                valid = False
            End If
            tabPage = Nothing

            If valid = False Then
                ' Switches to the floppy tab so the user sees the marked combo.
                tabCat.SelectedIndex = cntFD
                Exit For
            End If
        Next

        Return (valid)
    End Function

    ''' <summary>
    ''' Shows the single floppy drive's attachment on the FD page and in grid row cntFD, following
    ''' the same pattern as CD_GetState.
    ''' </summary>
    Private Sub FD_GetState(ByVal vmVM As clsWVPC._VirtualMachineEx)

        If IsNothing(vmVM) = False Then
            Dim i As Integer

            ' Only drive number 0 is shown; any other floppy drives in the collection are skipped.
            For i = 0 To 0
                If IsNothing(vmVM.FloppyDrives) = False Then
                    Dim Fdd_Drive As VMFloppyDrive
                    Dim Fdd_Number As Integer

                    Dim strName As String = "FD_"

                    Dim tabPage As TabPage
                    tabPage = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strName, 2))

                    Dim optNon As RadioButton
                    optNon = CType(tabPage.Controls(strName & "optNon"), RadioButton)
                    Dim optImg As RadioButton
                    optImg = CType(tabPage.Controls(strName & "optImg"), RadioButton)
                    Dim optDrv As RadioButton
                    optDrv = CType(tabPage.Controls(strName & "optDrv"), RadioButton)

                    Dim btnImg As Button
                    btnImg = CType(tabPage.Controls(strName & "btnImg"), Button)

                    Dim cmbImg As ComboBox
                    cmbImg = CType(tabPage.Controls(strName & "cmbImg"), ComboBox)
                    Dim cmbDrv As ComboBox
                    cmbDrv = CType(tabPage.Controls(strName & "cmbDrv"), ComboBox)

                    For Each Fdd_Drive In vmVM.FloppyDrives
                        Fdd_Number = Fdd_Drive.DriveNumber

                        If i = Fdd_Number Then
                            Select Case Fdd_Drive.Attachment
                                Case VMFloppyDriveAttachmentType.vmFloppyDrive_None
                                    ' Unlike the DVD rows, the floppy row has no prefix: it holds
                                    ' a fixed text, the bare image path, or the letter with a
                                    ' colon.
                                    dgv("colValue", cntFD).Value = "接続なし"
                                    optNon.Checked = True
                                    cmbImg.SelectedIndex = -1
                                    Exit For
                                Case VMFloppyDriveAttachmentType.vmFloppyDrive_Image
                                    Dim strFil As String = Fdd_Drive.ImageFile
                                    dgv("colValue", cntFD).Value = strFil
                                    optImg.Checked = True
                                    cmbImg.Text = strFil
                                    ' Adds the attached image to the recent list, so the combo's
                                    ' items hold it too.
                                    FD_InitImg(strFil)
                                    Exit For
                                Case VMFloppyDriveAttachmentType.vmFloppyDrive_HostDrive
                                    Dim strDrv As String = Fdd_Drive.HostDriveLetter
                                    dgv("colValue", cntFD).Value = strDrv & ":"
                                    optDrv.Checked = True
                                    ' The colon is added to match the grid and the items listed by
                                    ' FD_InitDrv.
                                    cmbDrv.Text = strDrv & ":"
                                    Exit For
                                Case Else
                                    Exit For
                            End Select
                        End If
                    Next

                    ' Same enabled rules as FD_opt_Click, so a refresh and a click leave the page
                    ' in the same state.
                    optNon.Enabled = True
                    optImg.Enabled = True
                    cmbImg.Enabled = (cmbImg.Items.Count > 0)
                    btnImg.Enabled = True
                    optDrv.Enabled = (cmbDrv.Items.Count > 0)
                    cmbDrv.Enabled = (cmbDrv.Items.Count > 0)

                    tabPage = Nothing
                Else
                    dgv("colValue", cntFD).Value = "仮想ドライブを見失いました"
                End If
            Next
        Else
            VM_lblStatus.Text = "仮想マシンを見失いました"
        End If
    End Sub

    ''' <summary>
    ''' Applies the floppy choice to drive 0 with the same release-then-attach steps as CD_Apply.
    ''' </summary>
    Private Sub FD_Apply(ByVal vmApp As clsWVPC, ByVal vmVM As clsWVPC._VirtualMachineEx)
        If IsNothing(vmVM) = False Then
            Dim i As Integer
            ' Released starts False, and the loop runs once, so no earlier value carries over.
            Dim Released As Boolean

            For i = 0 To 0
                If IsNothing(vmVM.FloppyDrives) = False Then
                    Dim Fdd_Drive As VMFloppyDrive
                    Dim Fdd_Number As Integer
                    Dim Fdd_state As Integer
                    Dim Choice As Integer

                    Dim strName As String = "FD_"

                    Dim tabPage As TabPage
                    tabPage = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strName, 2))

                    Dim optNon As RadioButton
                    optNon = CType(tabPage.Controls(strName & "optNon"), RadioButton)
                    Dim optImg As RadioButton
                    optImg = CType(tabPage.Controls(strName & "optImg"), RadioButton)
                    Dim optDrv As RadioButton
                    optDrv = CType(tabPage.Controls(strName & "optDrv"), RadioButton)

                    Dim btnImg As Button
                    btnImg = CType(tabPage.Controls(strName & "btnImg"), Button)

                    Dim cmbImg As ComboBox
                    cmbImg = CType(tabPage.Controls(strName & "cmbImg"), ComboBox)
                    Dim cmbDrv As ComboBox
                    cmbDrv = CType(tabPage.Controls(strName & "cmbDrv"), ComboBox)

                    For Each Fdd_Drive In vmVM.FloppyDrives
                        Fdd_Number = Fdd_Drive.DriveNumber

                        If i = Fdd_Number Then
                            ' A snapshot taken before any release, as in CD_Apply.
                            Fdd_state = Fdd_Drive.Attachment

                            ' The choice is read from the designer fields FD_optNon, FD_optImg and
                            ' FD_optDrv, not from the radios looked up by name above.
                            If FD_optNon.Checked = True Then
                                Choice = VMFloppyDriveAttachmentType.vmFloppyDrive_None
                            ElseIf FD_optImg.Checked = True Then
                                Choice = VMFloppyDriveAttachmentType.vmFloppyDrive_Image
                            ElseIf FD_optDrv.Checked = True Then
                                Choice = VMFloppyDriveAttachmentType.vmFloppyDrive_HostDrive
                            End If

                            'ディスク接続の変更チェック------------------------
                            Select Case Fdd_state
                                Case VMFloppyDriveAttachmentType.vmFloppyDrive_Image '変更ありの時は、一旦解除する
                                    ' Image paths are compared ignoring case, as with the DVD
                                    ' slots, and another kind of attachment releases it too.
                                    If Fdd_Drive.ImageFile.ToLower <> cmbImg.Text.ToLower Or Choice <> Fdd_state Then
                                        Try
                                            Fdd_Drive.ReleaseImage()
                                        Catch ex As Exception
                                            My.Application.Log.WriteException(ex, TraceEventType.Error, Now)
                                            MsgBox("FD " & Fdd_Number & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "警告")
                                        End Try
                                        Released = True
                                    End If
                                Case VMFloppyDriveAttachmentType.vmFloppyDrive_HostDrive '変更ありの時は、一旦解除する
                                    ' Letter comparison with the colon stripped: letter "A"
                                    ' against combo text "a:" counts as unchanged.
                                    If Fdd_Drive.HostDriveLetter.ToLower <> Replace(cmbDrv.Text, ":", "").ToLower Or Choice <> Fdd_state Then
                                        Try
                                            Fdd_Drive.ReleaseHostDrive()
                                        Catch ex As Exception
                                            My.Application.Log.WriteException(ex, TraceEventType.Error, Now)
                                            MsgBox("FD " & Fdd_Number & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "警告")
                                        End Try
                                        Released = True
                                    End If
                            End Select

                            Select Case Choice
                                Case VMFloppyDriveAttachmentType.vmFloppyDrive_None '選択＝なし 
                                    ' The live attachment is read again because the step above may
                                    ' have released it. These release calls have no Try, so an
                                    ' exception leaves FD_Apply.
                                    Select Case Fdd_Drive.Attachment
                                        Case VMFloppyDriveAttachmentType.vmFloppyDrive_Image '接続あり
                                            Call Fdd_Drive.ReleaseImage()
                                        Case VMFloppyDriveAttachmentType.vmFloppyDrive_HostDrive
                                            Call Fdd_Drive.ReleaseHostDrive()
                                        Case Else
                                            'なにもしない
                                    End Select
                                Case VMFloppyDriveAttachmentType.vmFloppyDrive_Image '選択＝ イメージ 
                                    ' With the same image, ignoring case, the same kind and no
                                    ' release, the drive is left as it is.
                                    If (Fdd_state <> Choice) Or Released = True Then
                                        Try
                                            ' A lowercased path is attached, the same form
                                            ' FD_InitImg stores.
                                            Fdd_Drive.AttachImage(cmbImg.Text.ToLower)
                                        Catch ex As Exception
                                            My.Application.Log.WriteException(ex, TraceEventType.Error, Now)
                                            MsgBox("FD " & Fdd_Number & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "警告")
                                        End Try
                                        ' Runs after the Try, so the path is recorded even when
                                        ' the attach threw.
                                        FD_InitImg(cmbImg.Text.ToLower)
                                    End If
                                Case VMFloppyDriveAttachmentType.vmFloppyDrive_HostDrive  '選択＝ドライブ
                                    If (Fdd_state <> Choice) Or Released = True Then
                                        Try
                                            ' The bare letter is passed: combo text "A:" becomes
                                            ' "A".
                                            Fdd_Drive.AttachHostDrive(Replace(cmbDrv.Text, ":", ""))
                                        Catch ex As Exception
                                            My.Application.Log.WriteException(ex, TraceEventType.Error, Now)
                                            MsgBox("FD " & Fdd_Number & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "警告")
                                        End Try
                                    End If
                                Case Else
                            End Select
                        End If
                    Next

                    tabPage = Nothing
                Else
                    ' The grid row shows the lost-drive message when the machine has no floppy
                    ' collection.
                    dgv("colValue", cntFD).Value = "仮想ドライブを見失いました"
                End If
            Next
        Else
            VM_lblStatus.Text = "仮想マシンを見失いました"
        End If
    End Sub

    '--LPT----------------------------------------
    Private Sub LPT_optDrv_Click(sender As Object, e As EventArgs) Handles LPT_optDrv.Click
        ' Left("LPT_", 3) gives "pgeLPT"; like the floppy page, its controls sit directly on the
        ' tab page.
        Dim strName As String = "LPT_"

        Dim tabPage As TabPage
        tabPage = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strName, 3))

        Dim optNon As RadioButton
        optNon = CType(tabPage.Controls(strName & "optNon"), RadioButton)
        Dim optDrv As RadioButton
        optDrv = CType(tabPage.Controls(strName & "optDrv"), RadioButton)

        Dim cmbDrv As ComboBox
        cmbDrv = CType(tabPage.Controls(strName & "cmbDrv"), ComboBox)

        ' The "none" radio stays usable, while the drive radio and combo need at least one listed
        ' port, as with the floppy host drives.
        optNon.Enabled = True
        optDrv.Enabled = (cmbDrv.Items.Count > 0)
        cmbDrv.Enabled = (cmbDrv.Items.Count > 0)

        tabPage = Nothing
    End Sub


End Class
