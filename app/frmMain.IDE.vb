' Applies the form's four IDE slot pages to a Virtual PC machine and fills those pages back from
' the machine. Each slot index is bus * 2 + device, and every control is found by name from a
' prefix such as "IDE2_HD_", so page, panel and control names must follow that pattern. IDE_Apply
' compares each slot's attached drive type with its device combo, removes the old device and adds
' a hard disk or DVD drive. HD_Valid and CD_Valid check the pages and select the first failing
' slot's tab, while HD_InitImg and CD_InitImg keep a lowercased, most-recent-first image list in
' My.Settings and reload the image combos of all four slots from it.
Imports Microsoft.VirtualPC.Interop

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes only the slots whose device, or whose disk file, differs from the machine; a Nothing
    ''' machine just shows a status message. Each slot is handled on its own: a removal phase keyed
    ''' on the attached type, then an add phase keyed on the selection, with blnChgd carrying the
    ''' result from the first phase to the second. Errors from the interop calls are logged and
    ''' shown per slot and do not stop the loop.
    ''' </summary>
    Private Sub IDE_Apply(ByVal vmVM As clsWVPC._VirtualMachineEx)
        If Not IsNothing(vmVM) Then
            Dim vType As Object
            Dim vDevc As Integer
            Dim cmbDevc As ComboBox

            Dim strPref As String
            Dim intSlot, intBusN, intDevN As Integer
            Dim blnChgd As Boolean


            'デバイスタイプ
            vType = vmVM.AttachedDriveTypes
            For i As Integer = 0 To 3
                cmbDevc = tabCat.TabPages("pgeIDE" & i).Controls("IDE" & i & "_cmbDevice")
                ' The combo index is compared directly with the attached drive type, so the list
                ' order (0 none, 1 hard disk, 2 DVD, per the Select below) must match the drive
                ' type values. blnChgd is reset for each slot.
                vDevc = vType(i) : intDevN = cmbDevc.SelectedIndex
                blnChgd = False

                ' The removal runs when the attached type differs from the selection, and for a
                ' slot that stays a hard disk when its chosen file differs (ignoring case) from the
                ' attached disk's. It removes the device of the old type at this slot.
                Dim strHDImg As String = tabCat.TabPages("pgeIDE" & i).Controls("IDE" & i & "_pnlHD").Controls("IDE" & i & "_HD_cmbImg").Text
                ' Example: slot 2 has C:\a.vhd attached and the combo text is c:\A.VHD; the types
                ' match and the lowercased files match, so nothing is removed and, with blnChgd
                ' still False, nothing is added below.
                If vDevc <> intDevN Or vDevc = VMDriveType.vmDriveType_HardDisk Then
                    Select Case vDevc
                        'HD削除
                        Case VMDriveType.vmDriveType_HardDisk
                            ' With no connection collection, nothing is removed and blnChgd stays
                            ' False for this slot.
                            If Not IsNothing(vmVM.HardDiskConnections) Then
                                For Each conHD As VMHardDiskConnection In vmVM.HardDiskConnections

                                    ' Slot index is bus * 2 + device; for example, bus 1 device 0
                                    ' is slot 2. The message shows the slot index.
                                    intSlot = conHD.BusNumber * 2 + conHD.DeviceNumber

                                    If i = intSlot AndAlso (vDevc <> intDevN OrElse conHD.HardDisk.File.ToLower <> strHDImg.ToLower) Then
                                        Try
                                            vmVM.RemoveHardDiskConnection(conHD)

                                        Catch err As Exception
                                            My.Application.Log.WriteException(err, TraceEventType.Error, Now)
                                            MsgBox("IDE " & intSlot & vbCrLf & err.Message, MsgBoxStyle.Critical, "警告")
                                        End Try

                                        ' Set even when the removal threw, so this slot's new
                                        ' device still goes through Add.
                                        blnChgd = True
                                        ' Only one device per slot is removed; the scan ends at
                                        ' the first match.
                                        Exit For
                                    End If
                                Next
                            End If

                        ' DVD removal does not depend on any file; it is reached only when the
                        ' type changed, because an attached DVD enters this Select only through
                        ' vDevc <> intDevN.
                        Case VMDriveType.vmDriveType_DVD
                            If Not IsNothing(vmVM.DVDROMDrives) Then
                                For Each vdDVD As VMDVDDrive In vmVM.DVDROMDrives

                                    intSlot = vdDVD.BusNumber * 2 + vdDVD.DeviceNumber

                                    If i = intSlot Then
                                        Try
                                            vmVM.RemoveDVDROMDrive(vdDVD)

                                        Catch err As Exception
                                            My.Application.Log.WriteException(err, TraceEventType.Error, Now)
                                            MsgBox("IDE " & intSlot & vbCrLf & err.Message, MsgBoxStyle.Critical, "警告")
                                        End Try

                                        blnChgd = True
                                        Exit For
                                    End If
                                Next
                            End If
                    End Select
                End If

                ' The add phase keys on the selected index: 0 empties the slot, 1 attaches a hard
                ' disk, 2 adds a DVD drive.
                Select Case intDevN
                    Case 0
                        ' For "none", any hard disk and any DVD drive at the slot are removed
                        ' regardless of the first phase, so a slot already emptied there simply
                        ' finds no match here.
                        If Not IsNothing(vmVM.HardDiskConnections) Then
                            For Each conHD As VMHardDiskConnection In vmVM.HardDiskConnections

                                intSlot = conHD.BusNumber * 2 + conHD.DeviceNumber

                                If i = intSlot Then
                                    Try
                                        vmVM.RemoveHardDiskConnection(conHD)
                                        ' Exit For sits inside the Try, so a failed removal keeps
                                        ' scanning the remaining connections for the same slot.
                                        Exit For

                                    Catch err As Exception
                                        My.Application.Log.WriteException(err, TraceEventType.Error, Now)
                                        MsgBox("IDE " & intSlot & vbCrLf & err.Message, MsgBoxStyle.Critical, "警告")
                                    End Try
                                End If
                            Next
                        End If

                        If Not IsNothing(vmVM.DVDROMDrives) Then
                            For Each vdDVD As VMDVDDrive In vmVM.DVDROMDrives

                                intSlot = vdDVD.BusNumber * 2 + vdDVD.DeviceNumber

                                If i = intSlot Then
                                    Try
                                        vmVM.RemoveDVDROMDrive(vdDVD)
                                        Exit For

                                    Catch err As Exception
                                        My.Application.Log.WriteException(err, TraceEventType.Error, Now)
                                        MsgBox("IDE " & intSlot & vbCrLf & err.Message, MsgBoxStyle.Critical, "警告")
                                    End Try
                                End If
                            Next
                        End If

                    Case 1
                        strPref = "IDE" & i & "_HD_"

                        ' For strPref "IDE2_HD_", the first four characters give page pgeIDE2 and
                        ' the first five give panel IDE2_pnlHD.
                        Dim pnlCtrl As Control = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "pnlHD")
                        Dim cmbImg As ComboBox = pnlCtrl.Controls(strPref & "cmbImg")

                        ' Bus and device come back out of the slot number: slot 3 gives bus 1
                        ' device 1, and slot 2 gives bus 1 device 0. Rebuilding intHDId from them
                        ' yields i again, so the test below depends only on the change condition.
                        intBusN = i \ 2
                        Dim intHDDev As Integer = i Mod 2
                        Dim intHDId As Integer = intBusN * 2 + intHDDev

                        ' The add runs when the type changed or the first phase removed a disk
                        ' with a different file. A failed add is logged and shown, and the path
                        ' still goes into the list.
                        If (i = intHDId) AndAlso (((vDevc <> intDevN) Or blnChgd)) Then
                            Try
                                vmVM.AddHardDiskConnection(cmbImg.Text, intBusN, intHDDev)

                            Catch err As Exception
                                My.Application.Log.WriteException(err, TraceEventType.Error, Now)
                                MsgBox("IDE " & intHDId & vbCrLf & err.Message, MsgBoxStyle.Critical, "警告")
                            End Try

                            ' Puts the chosen path at the front of the hard disk list and reloads
                            ' all four image combos.
                            HD_InitImg(cmbImg.Text.ToLower)
                        End If

                        pnlCtrl = Nothing

                    Case 2
                        strPref = "IDE" & i & "_CD_"

                        Dim pnlCtrl As Control = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "pnlCD")
                        Dim cmbImg As ComboBox = pnlCtrl.Controls(strPref & "cmbImg")

                        intBusN = i \ 2
                        Dim intCDDev As Integer = i Mod 2
                        Dim intCDId As Integer = intBusN * 2 + intCDDev

                        If (i = intCDId) AndAlso (((vDevc <> intDevN) Or blnChgd)) Then
                            Try
                                ' Only the drive is added, at this bus and device; the image
                                ' combo's text goes into the DVD list through CD_InitImg, not to
                                ' the drive.
                                vmVM.AddDVDROMDrive(intBusN, intCDDev)

                            Catch err As Exception
                                My.Application.Log.WriteException(err, TraceEventType.Error, Now)
                                MsgBox("IDE " & intCDId & vbCrLf & err.Message, MsgBoxStyle.Critical, "警告")
                            End Try

                            CD_InitImg(cmbImg.Text.ToLower)
                        End If

                        pnlCtrl = Nothing
                End Select
            Next
        Else
            ' Shown when no machine object was passed in.
            VM_lblStatus.Text = "仮想マシンを見失いました"
        End If
    End Sub

    Private Sub HD_btnImg_Click(sender As Object, e As System.EventArgs) Handles _
        IDE0_HD_btnImg.Click, IDE1_HD_btnImg.Click, IDE2_HD_btnImg.Click, IDE3_HD_btnImg.Click

        ' The first eight characters of the button name are the slot prefix: IDE2_HD_btnImg gives
        ' IDE2_HD_.
        Dim strPref As String = VisualBasicHelpers.Left(CType(sender, Button).Name, 8)
        Dim dlgResult As DialogResult = HD_dlgImage.ShowDialog

        If dlgResult = Windows.Forms.DialogResult.OK Then
            Dim pnlCtrl As Control = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "pnlHD")

            ' On OK the picked file becomes the slot's combo text and heads the list; on cancel
            ' nothing changes.
            pnlCtrl.Controls(strPref & "cmbImg").Text = HD_dlgImage.FileName
            pnlCtrl = Nothing

            HD_InitImg(HD_dlgImage.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Moves strFullPath to the front of the stored list, then reloads every slot's image combo.
    ''' Example: stored "a;b;" and path "B" give "b;a;"; "a" is kept, "b" is dropped as a
    ''' case-insensitive duplicate, and the empty piece after the last semicolon is skipped. The
    ''' list has no length limit. An empty or Nothing path leaves the list unchanged and only
    ''' reloads the combos.
    ''' </summary>
    Private Sub HD_InitImg(ByVal strFullPath As String)
        Dim strPref As String
        Dim strFiles, strFile, strList As String
        Dim cmbImg As ComboBox

        strList = ""

        If VisualBasicHelpers.ValueOrDefault(strFullPath, "") <> "" Then
            'MRU using HD_FileList
            strFiles = My.Settings.HD_FileList
            For Each strFile In Split(strFiles, ";")
                If VisualBasicHelpers.ValueOrDefault(strFile, "") <> "" Then
                    If strFile.ToLower <> strFullPath.ToLower Then
                        strList = strList & strFile.ToLower & ";"
                    End If
                End If
            Next
            My.Settings.HD_FileList = strFullPath.ToLower & ";" & strList
        End If

        For i As Integer = 0 To 3
            strPref = "IDE" & i & "_HD_"

            Dim pnlCtrl As Control = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "pnlHD")
            cmbImg = pnlCtrl.Controls(strPref & "cmbImg")

            ' When the stored list is empty, the combos are not cleared and keep their current
            ' items.
            If VisualBasicHelpers.ValueOrDefault(My.Settings.HD_FileList, "") <> "" Then
                cmbImg.Items.Clear()
                strFiles = My.Settings.HD_FileList
                For Each strFile In Split(strFiles, ";")
                    If VisualBasicHelpers.ValueOrDefault(strFile, "") <> "" Then
                        cmbImg.Items.Add(strFile.ToLower)
                    End If
                Next
            End If

            pnlCtrl = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Returns True when every slot set to hard disk (index 1) has the image option checked and an
    ''' existing file in its combo. blnValid is set anew for each such slot, but the loop stops at
    ''' the first False, so one failing slot fails the whole check. Slots set to another device are
    ''' skipped and keep the value left by the slot before them.
    ''' </summary>
    Private Function HD_Valid()
        Dim blnValid As Boolean = True
        Dim cmbDevice As ComboBox
        Dim radOpt As RadioButton
        Dim cmbImg As ComboBox
        Dim strPref As String
        Dim pnlCtrl As Control

        For intId As Integer = 0 To 3

            strPref = "IDE" & intId & "_HD_"
            cmbDevice = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "cmbDevice")

            If cmbDevice.SelectedIndex = 1 Then
                pnlCtrl = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "pnlHD")
                radOpt = pnlCtrl.Controls(strPref & "optImg")
                cmbImg = pnlCtrl.Controls(strPref & "cmbImg")

                If radOpt.Checked = True Then
                    If VisualBasicHelpers.ValueOrDefault(cmbImg.Text, "") <> "" Then
                        If My.Computer.FileSystem.FileExists(cmbImg.Text) = True Then
                            ' An empty message clears the mark left on the combo by an earlier
                            ' failed check.
                            err.SetError(cmbImg, "")
                            blnValid = True
                        Else
                            err.SetError(cmbImg, "ファイルが見つかりません" & vbCrLf & "ファイルの存在を確認してください")
                            blnValid = False
                        End If
                    Else
                        err.SetError(cmbImg, "ファイルを指定してください")
                        blnValid = False
                    End If
                Else
                    ' With the image option unchecked, the slot fails without setting any message.
                    blnValid = False
                End If

                pnlCtrl = Nothing
            End If

            If blnValid = False Then
                ' The slot tab pages follow cntIDE0 in slot order, so this shows the first failing
                ' slot's page.
                tabCat.SelectedIndex = cntIDE0 + intId
                Exit For
            End If
        Next

        Return blnValid
    End Function

    ''' <summary>
    ''' Fills each slot's hard disk panel and grid row from the machine. A slot with no connection
    ''' keeps its previous panel values and grid text, a Nothing connection collection marks every
    ''' row as lost, and a Nothing machine only sets the status label.
    ''' </summary>
    Private Sub HD_GetState(ByVal vmVM As clsWVPC._VirtualMachineEx)
        'IDE状態
        If Not IsNothing(vmVM) Then
            Dim strPref, strFile As String
            Dim intSlot As Integer
            Dim radOpt As RadioButton
            Dim btnImg As Button
            Dim cmbImg, cmbPrnt As ComboBox
            Dim lblOnSz, lblInSz, lblHDTy As Label


            For j As Integer = 0 To 3

                If Not IsNothing(vmVM.HardDiskConnections) Then
                    strPref = "IDE" & j & "_HD_"

                    Dim pnlCtrl As Control = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "pnlHD")

                    radOpt = pnlCtrl.Controls(strPref & "optImg")
                    btnImg = pnlCtrl.Controls(strPref & "btnImg")
                    cmbImg = pnlCtrl.Controls(strPref & "cmbImg")

                    lblOnSz = pnlCtrl.Controls(strPref & "lblOnSize")
                    lblInSz = pnlCtrl.Controls(strPref & "lblInSize")
                    lblHDTy = pnlCtrl.Controls(strPref & "lblType")
                    cmbPrnt = pnlCtrl.Controls(strPref & "cmbParent")

                    For Each conHD As VMHardDiskConnection In vmVM.HardDiskConnections

                        intSlot = conHD.BusNumber * 2 + conHD.DeviceNumber

                        If j = intSlot Then
                            Dim VHD As VMHardDisk = conHD.HardDisk
                            strFile = VHD.File

                            ' Grid row cntIDE0 + j holds the slot's summary, prefixed with "HD>".
                            dgv("colValue", cntIDE0 + j).Value = "HD>" & strFile

                            radOpt.Checked = True
                            cmbImg.Text = strFile
                            ' This also moves the attached file to the front of the stored list.
                            HD_InitImg(strFile)

                            ' Sizes are bytes shown as whole megabytes with thousands separators;
                            ' 2147483648 bytes shows as "2,048 MB".
                            lblOnSz.Text = Format(VHD.SizeOnHost / (1024 * 1024), "#,##0") & " MB"
                            lblInSz.Text = Format(VHD.SizeInGuest / (1024 * 1024), "#,##0") & " MB"

                            Select Case VHD.Type
                                Case VMHardDiskType.vmDiskType_Dynamic
                                    lblHDTy.Text = "可変サイズ"
                                    cmbPrnt.Text = ""

                                Case VMHardDiskType.vmDiskType_FixedSize
                                    lblHDTy.Text = "固定サイズ"
                                    cmbPrnt.Text = ""

                                Case VMHardDiskType.vmDiskType_Differencing
                                    lblHDTy.Text = "差分"
                                    ' Only a differencing disk has a parent, and its file path
                                    ' fills the parent combo; the other two types clear that
                                    ' combo.
                                    cmbPrnt.Text = CType(VHD.Parent, VMHardDisk).File

                            End Select

                            Exit For
                        End If
                    Next

                    ' Image controls are editable only while the machine is turned off, and the
                    ' combo also needs list entries.
                    radOpt.Enabled = (vmVM.State = VMVMState.vmVMState_TurnedOff)
                    cmbImg.Enabled = (vmVM.State = VMVMState.vmVMState_TurnedOff) And (cmbImg.Items.Count > 0)
                    btnImg.Enabled = (vmVM.State = VMVMState.vmVMState_TurnedOff)

                    pnlCtrl = Nothing
                Else
                    dgv("colValue", cntIDE0 + j).Value = "HD>仮想ドライブを見失いました"
                End If
            Next
        Else
            VM_lblStatus.Text = "仮想マシンを見失いました"
        End If

    End Sub

#Region "DVDイベント"
    ''' <summary>
    ''' Handles all twelve option buttons of the four slots and ignores which one was clicked. It
    ''' re-enables the whole panel, enabling the image combo only when the list is not empty, and
    ''' the drive option and combo only when the host drive list is filled.
    ''' </summary>
    Private Sub CD_opt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            IDE0_CD_optNon.Click, IDE1_CD_optNon.Click, IDE2_CD_optNon.Click, IDE3_CD_optNon.Click, _
            IDE0_CD_optImg.Click, IDE1_CD_optImg.Click, IDE2_CD_optImg.Click, IDE3_CD_optImg.Click, _
            IDE0_CD_optDrv.Click, IDE1_CD_optDrv.Click, IDE2_CD_optDrv.Click, IDE3_CD_optDrv.Click

        Dim strPref As String = VisualBasicHelpers.Left(CType(sender, RadioButton).Name, 8)

        Dim pnlCtrl As Control = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "pnlCD")

        Dim radNon As RadioButton = pnlCtrl.Controls(strPref & "optNon")
        Dim radImg As RadioButton = pnlCtrl.Controls(strPref & "optImg")
        Dim radDrv As RadioButton = pnlCtrl.Controls(strPref & "optDrv")
        Dim btnImg As Button = pnlCtrl.Controls(strPref & "btnImg")
        Dim cmbImg As ComboBox = pnlCtrl.Controls(strPref & "cmbImg")
        Dim cmbDrv As ComboBox = pnlCtrl.Controls(strPref & "cmbDrv")

        radNon.Enabled = True
        radImg.Enabled = True

        cmbImg.Enabled = (cmbImg.Items.Count > 0)
        btnImg.Enabled = True

        radDrv.Enabled = (cmbDrv.Items.Count > 0)
        cmbDrv.Enabled = (cmbDrv.Items.Count > 0)

        pnlCtrl = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same flow as the hard disk button, using the DVD dialog, panel and list.
    ''' </summary>
    Private Sub CD_btnImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        IDE0_CD_btnImg.Click, IDE1_CD_btnImg.Click, IDE2_CD_btnImg.Click, IDE3_CD_btnImg.Click

        Dim strPref As String = VisualBasicHelpers.Left(CType(sender, Button).Name, 8)
        Dim dlgResult As DialogResult = CD_dlgImage.ShowDialog

        If dlgResult = Windows.Forms.DialogResult.OK Then
            Dim pnlCtrl As Control = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "pnlCD")

            pnlCtrl.Controls(strPref & "cmbImg").Text = CD_dlgImage.FileName
            pnlCtrl = Nothing

            CD_InitImg(CD_dlgImage.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Handles the list the same way as HD_InitImg, but on CD_FileList and the DVD image combos;
    ''' the drive combos are left alone.
    ''' </summary>
    Private Sub CD_InitImg(ByVal strFullPath As String)
        Dim strPref As String
        Dim strFiles, strFile, strList As String
        Dim cmbImg, cmbDrv As ComboBox

        strList = ""

        If VisualBasicHelpers.ValueOrDefault(strFullPath, "") <> "" Then
            'MRU using CD_FileList
            strFiles = My.Settings.CD_FileList
            For Each strFile In Split(strFiles, ";")
                If VisualBasicHelpers.ValueOrDefault(strFile, "") <> "" Then
                    If strFile.ToLower <> strFullPath.ToLower Then
                        strList = strList & strFile.ToLower & ";"
                    End If
                End If
            Next
            My.Settings.CD_FileList = strFullPath.ToLower & ";" & strList
        End If

        For i As Integer = 0 To 3
            strPref = "IDE" & i & "_CD_"

            Dim pnlCtrl As Control = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "pnlCD")
            cmbImg = pnlCtrl.Controls(strPref & "cmbImg")
            cmbDrv = pnlCtrl.Controls(strPref & "cmbDrv")

            If VisualBasicHelpers.ValueOrDefault(My.Settings.CD_FileList, "") <> "" Then
                cmbImg.Items.Clear()
                strFiles = My.Settings.CD_FileList
                For Each strFile In Split(strFiles, ";")
                    If VisualBasicHelpers.ValueOrDefault(strFile, "") <> "" Then
                        cmbImg.Items.Add(strFile.ToLower)
                    End If
                Next
            End If

            pnlCtrl = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Refills every slot's drive combo from the host's DVD drives and selects the first one. An
    ''' exception while reading or adding is swallowed, leaving the combo with whatever was added
    ''' before it. A Nothing host info leaves the combos untouched.
    ''' </summary>
    Private Sub CD_InitDrv(ByVal vmInf As clsWVPC._HostInfoEx)
        If Not IsNothing(vmInf) Then
            Dim strPref As String
            Dim cmbDrv As ComboBox

            For i As Integer = 0 To 3
                strPref = "IDE" & i & "_CD_"

                Dim pnlCtrl As Control = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "pnlCD")
                cmbDrv = pnlCtrl.Controls(strPref & "cmbDrv")

                cmbDrv.Items.Clear()

                Dim strItem As String
                Try
                    For Each strItem In vmInf.DVDDrives
                        cmbDrv.Items.Add(strItem)
                    Next

                Catch err As Exception
                End Try

                If cmbDrv.Items.Count > 0 Then _
                    cmbDrv.SelectedIndex = 0

                pnlCtrl = Nothing
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checks slots set to DVD (index 2) the same way HD_Valid checks disks. "None" passes and
    ''' clears both marks, an image needs an existing file, a drive needs non-empty combo text, and
    ''' no checked option fails. The check stops at the first failing slot and shows it.
    ''' </summary>
    Private Function CD_Valid()
        Dim blnValid As Boolean = True
        Dim cmbDevice As ComboBox
        Dim cmbImg, cmbDrv As ComboBox
        Dim strPref As String

        For intId As Integer = 0 To 3

            strPref = "IDE" & intId & "_CD_"
            cmbDevice = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "cmbDevice")

            If cmbDevice.SelectedIndex = 2 Then
                Dim pnlCtrl As Control = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strPref, 4)).Controls(VisualBasicHelpers.Left(strPref, 5) & "pnlCD")

                Dim radNon As RadioButton = pnlCtrl.Controls(strPref & "optNon")
                Dim radImg As RadioButton = pnlCtrl.Controls(strPref & "optImg")
                Dim radDrv As RadioButton = pnlCtrl.Controls(strPref & "optDrv")
                cmbImg = pnlCtrl.Controls(strPref & "cmbImg")
                cmbDrv = pnlCtrl.Controls(strPref & "cmbDrv")

                If radNon.Checked = True Then
                    err.SetError(cmbImg, "")
                    err.SetError(cmbDrv, "")
                    blnValid = True

                ElseIf radImg.Checked = True Then
                    If VisualBasicHelpers.ValueOrDefault(cmbImg.Text, "") <> "" Then
                        If My.Computer.FileSystem.FileExists(cmbImg.Text) = True Then
                            err.SetError(cmbImg, "")
                            blnValid = True
                        Else
                            err.SetError(cmbImg, "ファイルが見つかりません" & vbCrLf & "ファイルの存在を確認してください")
                            blnValid = False
                        End If
                    Else
                        err.SetError(cmbImg, "ファイルを指定してください")
                        blnValid = False
                    End If

                ElseIf radDrv.Checked = True Then
                    ' Only non-empty text is checked; it is not matched against the host drive
                    ' list.
                    If VisualBasicHelpers.ValueOrDefault(cmbDrv.Text, "") <> "" Then
                        err.SetError(cmbDrv, "")
                        blnValid = True
                    Else
                        err.SetError(cmbDrv, "選択してください")
                        blnValid = False
                    End If

                Else
                    blnValid = False
                End If

                pnlCtrl = Nothing
            End If

            If blnValid = False Then
                tabCat.SelectedIndex = cntIDE0 + intId
                Exit For
            End If
        Next

        Return blnValid
    End Function
#End Region

End Class
