Imports System.Reflection
Imports Microsoft.VirtualPC.Interop

''' <summary>The main window's jobs, on machines that each test writes for the stand-in.</summary>
Public Class MainFormTests

    ''' <summary>
    ''' Two machines as bracketed sections of "key = value" lines: Windows 98 is saved with a disk
    ''' on IDE 0, host DVD D on IDE 2, host floppy A and LPT1; Windows XP Mode is turned off with a
    ''' disk on IDE 0, a DVD image on IDE 1 and no floppy.
    ''' </summary>
    Private Const TwoMachines As String =
        "[Windows 98]" & vbLf & "state = Saved" & vbLf & "ide0 = hd data.vhd" & vbLf & "ide2 = dvd host D" & vbLf & "floppy = host A" & vbLf & "parallel = LPT1" & vbLf &
        "[Windows XP Mode]" & vbLf & "state = TurnedOff" & vbLf & "ide0 = hd xp.vhd" & vbLf & "ide1 = dvd image a.iso" & vbLf & "floppy = none" & vbLf

    ''' <summary>
    ''' The grid has one row per device: rows 0 to 3 are IDE slots 0 to 3, row 4 the floppy and row
    ''' 5 the parallel port, as the expected grid texts below show.
    ''' </summary>
    Private Shared Function Cell(form As frmMain, row As Integer) As String
        Return CStr(form.dgv("colValue", row).Value)
    End Function

    ''' <summary>
    ''' The tests read the returned list as the message boxes raised during the click, so an empty
    ''' list means Apply finished without asking or complaining.
    ''' </summary>
    Private Shared Function Apply(form As frmMain) As List(Of String)
        Return Answered(Sub() form.btnApply.PerformClick())
    End Function

    Public Shared Sub StartListsMachinesAndHostDrivesAndSelectsXPMode()
        NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            ' Machines appear in the order written, and Windows XP Mode is chosen over the first
            ' one.
            Check.Equal("Windows 98|Windows XP Mode", String.Join("|", form.cmbVM.Items.Cast(Of String)()), "machines")
            Check.Equal("Windows XP Mode", form.cmbVM.SelectedItem, "selected")
            ' The host DVD combo lists D: and E:, and the floppy and port combos start on A: and
            ' LPT1.
            Check.Equal("D:|E:", String.Join("|", form.IDE3_CD_cmbDrv.Items.Cast(Of String)()), "DVD drives")
            Check.Equal("A:", form.FD_cmbDrv.Text, "floppy drive")
            Check.Equal("LPT1", form.LPT_cmbDrv.Text, "parallel port")
        Finally
            Close(form)
        End Try
    End Sub

    Public Shared Sub StartSelectsTheOnlyMachineWhateverItsName()
        ' The single machine is selected though it is not named Windows XP Mode, and the running
        ' state gets its own label.
        NewHost("[Other]" & vbLf & "state = Running" & vbLf)
        Dim form As frmMain = OpenMain()
        Try
            Check.Equal("Other", form.cmbVM.SelectedItem, "selected")
            Check.Equal("実行中", form.VM_lblStatus.Text, "state")
        Finally
            Close(form)
        End Try
    End Sub

    Public Shared Sub ChoosingAMachineShowsItsDevices()
        Dim folder As String = NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            form.cmbVM.SelectedItem = "Windows 98"
            ' Windows 98 is saved, so its slots are locked; only a turned-off machine lets its
            ' devices change.
            Check.Equal("休止状態", form.VM_lblStatus.Text, "state")
            ' Row by row: IDE 0 disk, IDE 1 none, IDE 2 host DVD D, IDE 3 none, floppy A, port
            ' LPT1, with image paths under the host's folder.
            Check.Equal("HD>" & folder & "/data.vhd|なし|DVD>D:|なし|A:|LPT1", String.Join("|", Enumerable.Range(0, 6).Select(Function(r) Cell(form, r))), "grid")
            ' The Windows 98 disk is fixed-size, so both size labels show the same 1 MB.
            Check.Equal("1 MB|1 MB|固定サイズ", form.IDE0_HD_lblOnSize.Text & "|" & form.IDE0_HD_lblInSize.Text & "|" & form.IDE0_HD_lblType.Text, "fixed disk")
            Check.IsTrue(Not form.IDE0_cmbDevice.Enabled AndAlso Not form.IDE0_HD_btnImg.Enabled, "slots are locked unless turned off")
            Check.IsTrue(form.FD_optDrv.Checked AndAlso form.LPT_optDrv.Checked, "floppy and port options")

            form.cmbVM.SelectedItem = "Windows XP Mode"
            Check.Equal("DVD>" & folder & "/a.iso", Cell(form, 1), "DVD image")
            ' The XP Mode disk is differencing, so its parent path is filled in along with its
            ' size.
            Check.Equal("1,024 MB|差分|" & folder & "/Windows XP Mode base.vhd", form.IDE0_HD_lblInSize.Text & "|" & form.IDE0_HD_lblType.Text & "|" & form.IDE0_HD_cmbParent.Text, "differencing disk")
            Check.Equal(folder & "/a.iso", form.IDE1_CD_cmbImg.Text, "DVD image field")
            Check.IsTrue(form.IDE0_cmbDevice.Enabled AndAlso form.IDE0_HD_btnImg.Enabled, "slots open when turned off")
            ' XP Mode has neither floppy nor port, so both rows read as not connected.
            Check.Equal("接続なし|接続なし", Cell(form, 4) & "|" & Cell(form, 5), "floppy and port")
        Finally
            Close(form)
        End Try
    End Sub

    Public Shared Sub StateLabels()
        Dim states() As String = {"TurnedOff", "TurningOn", "TurningOff", "Saved", "Restoring", "Saving", "Running", "Paused", "MergingDrives", "DeleteMachine", "Invalid"}
        ' Each machine is named after its state, so selecting a state's name selects the machine
        ' in that state.
        NewHost(String.Concat(states.Select(Function(s) "[" & s & "]" & vbLf & "state = " & s & vbLf)))
        Dim form As frmMain = OpenMain()
        Try
            Dim labels As New List(Of String)
            For Each state As String In states
                form.cmbVM.SelectedItem = state
                labels.Add(form.VM_lblStatus.Text)
            Next
            ' Eleven states give eleven labels in the same order, ending with the one for Invalid.
            Check.Equal("電源切断|起動中|電源切断中|休止状態|状態復帰中|状態保存中|実行中|ポーズ|復元ディスクを適用中|仮想マシンを削除中|無効な状態", String.Join("|", labels), "labels")
        Finally
            Close(form)
        End Try
    End Sub

    Public Shared Sub RefreshReadsAgainAndKeepsTheChosenMachine()
        NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            form.cmbVM.SelectedItem = "Windows 98"
            ' The floppy is released directly on the machine, not through the form, so only a
            ' re-read can show it.
            Machine("Windows 98").FloppyDrives(1).ReleaseHostDrive()
            form.VM_btnRefresh.PerformClick()
            Check.Equal("Windows 98", form.cmbVM.SelectedItem, "selected")
            ' Refresh keeps the selected machine by name and shows its floppy as not connected.
            Check.Equal("接続なし", Cell(form, 4), "floppy")

            ' The host is replaced by one where Windows 98 holds floppy B, so the same name now
            ' reaches a different machine object.
            NewHost(TwoMachines.Replace("floppy = host A", "floppy = host B"))
            form.VM_btnRefresh.PerformClick()
            Check.Equal("B:", Cell(form, 4), "floppy of the machine now of that name")
        Finally
            Close(form)
        End Try
    End Sub

    ''' <summary>
    ''' A slot's bus and device come from its number (IDE 3 is bus 1, device 1), and a new DVD
    ''' drive gets its image in the same Apply.
    ''' </summary>
    Public Shared Sub ApplyChangesTheIDESlots()
        Dim folder As String = NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            ' Device index 0 is none, 1 a hard disk and 2 a DVD drive, as the grid text after
            ' Apply shows.
            form.IDE1_cmbDevice.SelectedIndex = 0
            form.IDE2_cmbDevice.SelectedIndex = 1
            form.IDE2_HD_optImg.Checked = True
            form.IDE2_HD_cmbImg.Text = folder & "/data.vhd"
            form.IDE3_cmbDevice.SelectedIndex = 2
            form.IDE3_CD_optImg.Checked = True
            form.IDE3_CD_cmbImg.Text = folder & "/b.iso"
            ' Two slots change type and a third gains a drive in one Apply, with no message box.
            Check.Equal(0, Apply(form).Count, "message boxes")

            Dim vm As IVMVirtualMachine = Machine("Windows XP Mode")
            ' One entry per slot, 0 none, 1 hard disk, 2 DVD, judging by the expected values:
            ' before Apply XP Mode reads 1,2,0,0.
            Check.Equal("1,0,1,2", String.Join(",", CType(vm.AttachedDriveTypes, Integer())), "drive types")
            ' DVD drive 1 is now the new one on IDE 3, since the one on IDE 1 was removed.
            Dim dvd As IVMDVDDrive = vm.DVDROMDrives(1)
            Check.Equal("1,1," & folder & "/b.iso", dvd.BusNumber & "," & dvd.DeviceNumber & "," & dvd.ImageFile, "new DVD drive")
            Check.Equal("なし|HD>" & folder & "/data.vhd|DVD>" & folder & "/b.iso", Cell(form, 1) & "|" & Cell(form, 2) & "|" & Cell(form, 3), "grid")
        Finally
            Close(form)
        End Try
    End Sub

    Public Shared Sub ChangingOneSlotLeavesTheUnchangedOnesAlone()
        Dim folder As String = NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            ' Only IDE 0 is set to none, so the DVD on IDE 1 must keep both its type and its
            ' image.
            form.IDE0_cmbDevice.SelectedIndex = 0
            Check.Equal("", String.Join("|", Apply(form)), "message boxes")
            Dim vm As IVMVirtualMachine = Machine("Windows XP Mode")
            Check.Equal("0,2,0,0", String.Join(",", CType(vm.AttachedDriveTypes, Integer())), "drive types")
            Check.Equal(folder & "/a.iso", vm.DVDROMDrives(1).ImageFile, "DVD image")
        Finally
            Close(form)
        End Try
    End Sub

    ''' <summary>A slot that stays a hard disk takes the chosen .vhd, and keeps it when nothing changed.</summary>
    Public Shared Sub ApplySwapsTheDiskOfASlotThatStaysAHardDisk()
        Dim folder As String = NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            ' Typing another path into a slot that stays a hard disk is enough for Apply to swap
            ' the disk.
            form.IDE0_HD_cmbImg.Text = folder & "/data.vhd"
            Check.Equal(0, Apply(form).Count, "message boxes")
            Check.Equal("HD>" & folder & "/data.vhd|1 MB|1 MB", Cell(form, 0) & "|" & form.IDE0_HD_lblOnSize.Text & "|" & form.IDE0_HD_lblInSize.Text, "new disk")
            Dim disk As IVMHardDiskConnection = Machine("Windows XP Mode").HardDiskConnections(1)
            ' A second Apply with nothing changed must leave the same connection object in place,
            ' checked by reference.
            Check.Equal(0, Apply(form).Count, "message boxes")
            Check.IsTrue(disk Is Machine("Windows XP Mode").HardDiskConnections(1), "unchanged slot left alone")
        Finally
            Close(form)
        End Try
    End Sub

    ''' <summary>The drive combos show the host drive held, not the first one, and Apply keeps it.</summary>
    Public Shared Sub DriveCombosShowTheHeldHostDriveAndApplyKeepsIt()
        NewHost("[Server 2008]" & vbLf & "state = TurnedOff" & vbLf & "ide2 = dvd host E" & vbLf & "floppy = host B" & vbLf)
        Dim form As frmMain = OpenMain()
        Try
            ' The combos select the held drives E: and B:, not the first host drive, so an Apply
            ' without changes leaves them attached as they were.
            Check.Equal("E:|B:", form.IDE2_CD_cmbDrv.Text & "|" & form.FD_cmbDrv.Text, "drive combos")
            Check.Equal(0, Apply(form).Count, "message boxes")
            Check.Equal("DVD>E:|B:", Cell(form, 2) & "|" & Cell(form, 4), "grid")
        Finally
            Close(form)
        End Try
    End Sub

    Public Shared Sub ApplyAttachesAndReleasesADVD()
        Dim folder As String = NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            ' The same drive object is checked through all three Applies, so each one changes this
            ' drive's attachment rather than replacing the drive.
            Dim dvd As IVMDVDDrive = Machine("Windows XP Mode").DVDROMDrives(1)
            form.IDE1_CD_optDrv.Checked = True
            form.IDE1_CD_cmbDrv.Text = "E:"
            Check.Equal(0, Apply(form).Count, "message boxes")
            Check.Equal(VMDVDDriveAttachmentType.vmDVDDrive_HostDrive, dvd.Attachment, "attached")
            ' HostDriveLetter holds the bare letter while the grid adds the colon.
            Check.Equal("E|DVD>E:", dvd.HostDriveLetter & "|" & Cell(form, 1), "host drive")

            form.IDE1_CD_optImg.Checked = True
            form.IDE1_CD_cmbImg.Text = folder & "/b.iso"
            Check.Equal(0, Apply(form).Count, "message boxes")
            Check.Equal(folder & "/b.iso", dvd.ImageFile, "image in place of the host drive")

            form.IDE1_CD_optNon.Checked = True
            Check.Equal(0, Apply(form).Count, "message boxes")
            Check.Equal(VMDVDDriveAttachmentType.vmDVDDrive_None, dvd.Attachment, "released")
            ' A DVD drive with nothing attached still shows as a DVD, followed by the no-disc
            ' text.
            Check.Equal("DVD>ディスクなし", Cell(form, 1), "grid")
        Finally
            Close(form)
        End Try
    End Sub

    Public Shared Sub ApplyAttachesAndReleasesAFloppy()
        Dim folder As String = NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            Dim floppy As IVMFloppyDrive = Machine("Windows XP Mode").FloppyDrives(1)
            form.FD_optImg.Checked = True
            form.FD_cmbImg.Text = folder & "/a.vfd"
            Check.Equal(0, Apply(form).Count, "message boxes")
            Check.Equal(folder & "/a.vfd|" & folder & "/a.vfd", floppy.ImageFile & "|" & Cell(form, 4), "image")
            ' An applied floppy image is stored in the recent list lower-cased and ended by a
            ' semicolon.
            Check.Equal(folder.ToLower() & "/a.vfd;", app.My.MySettings.Default.FD_FileList, "recent floppy images")

            ' The host option uses the combo's current drive, A: from start-up, so no drive text
            ' is set.
            form.FD_optDrv.Checked = True
            Check.Equal(0, Apply(form).Count, "message boxes")
            Check.Equal("A|A:", floppy.HostDriveLetter & "|" & Cell(form, 4), "host drive")

            form.FD_optNon.Checked = True
            Check.Equal(0, Apply(form).Count, "message boxes")
            Check.Equal(VMFloppyDriveAttachmentType.vmFloppyDrive_None, floppy.Attachment, "released")
        Finally
            Close(form)
        End Try
    End Sub

    Public Shared Sub ApplyConnectsAndDisconnectsTheParallelPort()
        NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            Dim port As IVMParallelPort = Machine("Windows XP Mode").ParallelPorts(1)
            form.LPT_optDrv.Checked = True
            Check.Equal(0, Apply(form).Count, "message boxes")
            Check.Equal("LPT1|LPT1", port.Name & "|" & Cell(form, 5), "connected")

            form.LPT_optNon.Checked = True
            Check.Equal(0, Apply(form).Count, "message boxes")
            ' After disconnecting the port name is empty, leaving only the grid text after the
            ' bar.
            Check.Equal("|接続なし", port.Name & "|" & Cell(form, 5), "disconnected")
        Finally
            Close(form)
        End Try
    End Sub

    ''' <summary>What is not filled in or does not exist is marked, its tab shown, and nothing changes.</summary>
    Public Shared Sub ApplyRefusesWhatIsMissingAndShowsItsTab()
        Dim folder As String = NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            form.IDE2_cmbDevice.SelectedIndex = 1
            form.IDE2_HD_optImg.Checked = True
            form.IDE2_HD_cmbImg.Text = folder & "/missing.vhd"
            Apply(form)
            ' The error is set on the image field and tab 2, the IDE 2 tab, is brought forward.
            Check.Equal("ファイルが見つかりません" & vbCrLf & "ファイルの存在を確認してください|2", form.err.GetError(form.IDE2_HD_cmbImg) & "|" & form.tabCat.SelectedIndex, "missing disk")
            form.IDE2_HD_cmbImg.Text = ""
            Apply(form)
            ' An empty path gives a different message from a missing file.
            Check.Equal("ファイルを指定してください", form.err.GetError(form.IDE2_HD_cmbImg), "no disk")
            ' XP Mode still reads 1,2,0,0, so a refused Apply changes no slot.
            Check.Equal("1,2,0,0", String.Join(",", CType(Machine("Windows XP Mode").AttachedDriveTypes, Integer())), "slots unchanged")
            ' Each case is undone before the next, so later Applies fail only on the field under
            ' test.
            form.IDE2_cmbDevice.SelectedIndex = 0

            form.IDE1_CD_optImg.Checked = True
            form.IDE1_CD_cmbImg.Text = folder & "/missing.iso"
            Apply(form)
            Check.Equal("ファイルが見つかりません" & vbCrLf & "ファイルの存在を確認してください|1", form.err.GetError(form.IDE1_CD_cmbImg) & "|" & form.tabCat.SelectedIndex, "missing image")
            form.IDE1_CD_optNon.Checked = True

            form.FD_optImg.Checked = True
            form.FD_cmbImg.Text = ""
            Apply(form)
            Check.Equal("ファイルを指定してください|4", form.err.GetError(form.FD_cmbImg) & "|" & form.tabCat.SelectedIndex, "no floppy image")
            form.FD_optNon.Checked = True

            form.LPT_optDrv.Checked = True
            ' Clearing the port combo leaves nothing to select, which is the case refused here.
            form.LPT_cmbDrv.Items.Clear()
            Apply(form)
            ' The port tab is 5, as the floppy tab is 4, matching their grid rows.
            Check.Equal("選択してください|5", form.err.GetError(form.LPT_cmbDrv) & "|" & form.tabCat.SelectedIndex, "no port")
            Check.Equal(Nothing, Machine("Windows XP Mode").ParallelPorts(1).Name, "port unchanged")
        Finally
            Close(form)
        End Try
    End Sub

    ''' <summary>The recent lists put the newest first, once whatever its case, and survive a restart.</summary>
    Public Shared Sub RecentImagesComeNewestFirstAndAreKept()
        Dim folder As String = NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            ' Newest first: after b.iso the list holds b; after a.iso, a then b; B.ISO matches
            ' b.iso whatever its case, so b moves back to the front and appears once.
            For Each image As String In {"b.iso", "a.iso", "B.ISO"}
                form.IDE1_CD_optImg.Checked = True
                form.IDE1_CD_cmbImg.Text = folder & "/" & image
                Apply(form)
            Next
            Dim expected As String = folder.ToLower() & "/b.iso;" & folder.ToLower() & "/a.iso;"
            Check.Equal(expected, app.My.MySettings.Default.CD_FileList, "recent DVD images")
        Finally
            Close(form)
        End Try
        ' Save writes the settings, clearing the value in memory and calling Reload brings the
        ' saved list back, so the next window reads it from storage as after a restart.
        app.My.MySettings.Default.Save()
        app.My.MySettings.Default.CD_FileList = ""
        app.My.MySettings.Default.Reload()
        form = OpenMain()
        Try
            ' The list fills IDE 2's image combo too, not only the IDE 1 one it was applied
            ' through.
            Check.Equal(folder.ToLower() & "/b.iso|" & folder.ToLower() & "/a.iso", String.Join("|", form.IDE2_CD_cmbImg.Items.Cast(Of String)()), "after a restart")
        Finally
            Close(form)
        End Try
    End Sub

    Public Shared Sub BrowsePutsTheChosenDiskIntoTheSlotAndTheRecentList()
        Dim folder As String = NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            ' The IDE 2 tab is shown and its slot made a hard disk so the browse button belongs to
            ' the visible hard-disk panel.
            form.tabCat.SelectedIndex = 2
            form.IDE2_cmbDevice.SelectedIndex = 1
            ' The image dialog is answered with data.vhd while the browse button is clicked.
            Choosing(form.HD_dlgImage, folder & "/data.vhd", Sub() form.IDE2_HD_btnImg.PerformClick())
            Check.Equal(folder & "/data.vhd", form.IDE2_HD_cmbImg.Text, "slot")
            Check.IsTrue(app.My.MySettings.Default.HD_FileList.StartsWith(folder.ToLower() & "/data.vhd;"), "recent disks")
            ' A disk chosen for one slot is listed in every slot's combo.
            Check.IsTrue(form.IDE3_HD_cmbImg.Items.Contains(folder.ToLower() & "/data.vhd"), "every slot lists it")
        Finally
            Close(form)
        End Try
    End Sub

    ''' <summary>A grid row shows its tab, a tab writes its help, and a slot's device shows its panel.</summary>
    Public Shared Sub RowsTabsAndDevicesSwitchWhatIsShown()
        NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        Try
            form.dgv.CurrentCell = form.dgv(0, 4)
            ' OnCellClick is protected, so it is called through reflection to raise the cell click
            ' that setting CurrentCell alone does not raise.
            GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.dgv, {New DataGridViewCellEventArgs(0, 4)})
            Check.Equal(4, form.tabCat.SelectedIndex, "tab of row 4")

            form.tabCat.SelectedIndex = 5
            ' The tab control's click is raised the same way; it writes the tab's help text and
            ' selects the matching grid row.
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.tabCat, {EventArgs.Empty})
            Check.Equal("仮想マシンに、お使いのコンピューターのパラレルポートを接続することができます。", form.lblMessage.Text, "help of tab 5")
            Check.IsTrue(form.dgv.Rows(5).Selected, "row of tab 5")

            form.tabCat.SelectedIndex = 2
            form.IDE2_cmbDevice.SelectedIndex = 2
            ' Only the panel for the chosen device is visible.
            Check.IsTrue(form.IDE2_pnlCD.Visible AndAlso Not form.IDE2_pnlHD.Visible, "DVD panel")
            form.IDE2_cmbDevice.SelectedIndex = 1
            Check.IsTrue(form.IDE2_pnlHD.Visible AndAlso Not form.IDE2_pnlCD.Visible, "hard disk panel")
            Check.Equal("仮想マシンに、イメージファイル (.vhd) を接続することができます。", form.lblMessage.Text, "help of the hard disk")
        Finally
            Close(form)
        End Try
    End Sub

    Public Shared Sub CancelClosesTheWindow()
        NewHost(TwoMachines)
        Dim form As frmMain = OpenMain()
        form.btnCancel.PerformClick()
        ' DoEvents runs the pending window messages before the form is checked as disposed.
        Application.DoEvents()
        Check.IsTrue(form.IsDisposed, "closed")
    End Sub

End Class
