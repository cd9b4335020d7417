' Drives the form's virtual machine settings page. Load or Refresh rebuilds the category grid,
' lists the machines from clsWVPC in cmbVM, prepares the image and drive lists, then restores a
' selection. Choosing a machine reads its state into every section through the *_GetState
' routines. Apply writes changes only after all four validators pass, then reads the state back.
' The grid dgv and the tab control tabCat are kept in step by index, and each IDE device combo
' decides which panel its tab shows.
Imports Microsoft.VirtualPC.Interop

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' This handler serves both the form's Load and the Refresh button, so everything below runs
	''' again on every refresh and must tolerate repeat calls. The settings of an earlier version
	''' are taken over once, the first time a new version starts.
	''' </summary>
	Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load, VM_btnRefresh.Click
		If My.Settings.UpgradeRequired Then
			My.Settings.Upgrade() 'アップグレード
			My.Settings.UpgradeRequired = False
		End If
		Dim strVM As String = ""
		' The selected name is saved here because clearing cmbVM below discards the selection, and
		' the name is needed at the end to reselect the same machine.
		If cmbVM.Items.Count > 0 And cmbVM.SelectedIndex > -1 Then		'仮想マシンを選択済みの場合は退避
			strVM = cmbVM.SelectedItem
		End If
		Dim wvpc As New clsWVPC
		Dim infWVPC As clsWVPC._HostInfoEx = wvpc.HostInfo
		' Rows are rebuilt in a fixed order: IDE 0 to 3, then floppy, then parallel port.
		' IDE_GetState relies on this order when it addresses a row as cntIDE0 + intIDE.
		dgv.Rows.Clear()
		dgv.Rows.Add(New Object() {"IDE 0", ""})
		dgv.Rows.Add(New Object() {"IDE 1", ""})
		dgv.Rows.Add(New Object() {"IDE 2", ""})
		dgv.Rows.Add(New Object() {"IDE 3", ""})
		dgv.Rows.Add(New Object() {"フロッピー", ""})
		dgv.Rows.Add(New Object() {"パラレルポート", ""})
		VM_lblStatus.Text = ""
		cmbVM.Items.Clear()
		Dim vmItem As VMVirtualMachine
		For Each vmItem In wvpc.VM					'仮想マシンをコンボボックスに登録
			cmbVM.Items.Add(vmItem.Name)			'仮想マシン名
		Next vmItem
		Call HD_InitImg("")							'ハードディスク (VHDイメージファイル) フォルダー初期化
		Call CD_InitImg("")							'仮想DVD (ISOイメージファイル) フォルダー初期化
		Call CD_InitDrv(infWVPC)					'DVDドライブ、パススルーオプションを初期化
		Call FD_InitImg("")							'フロッピーイメージファイルを初期化
		Call FD_InitDrv(infWVPC)					'フロッピードライブを初期化
		Call LPT_InitDrv(infWVPC)					'パラレルポートを初期化
		' After the Clear above, SelectedIndex is -1, so a single machine is always chosen.
		' Otherwise the saved name is restored; with no saved name, "Windows XP Mode" is picked if
		' present. If the saved machine has disappeared, nothing is selected.
		If cmbVM.Items.Count = 1 And cmbVM.SelectedIndex = -1 Then	'仮想マシンが1つの場合はその仮想マシンを選択
			' Setting SelectedItem changes SelectedIndex and raises cmbVM_SelectedIndexChanged,
			' which loads that machine's state into the page.
			cmbVM.SelectedItem = cmbVM.Items(0).ToString()
		Else										'仮想マシンが複数の場合は、退避していた仮想マシン名を復元
			Dim item As Object
			For Each item In cmbVM.Items
				If VisualBasicHelpers.ValueOrDefault(strVM, "") <> "" Then
					If item.ToString = strVM Then
						cmbVM.SelectedItem = item.ToString
						Exit For
					End If
				Else							        	'初期選択 (「Windows XP Mode」) 処理
					If item.ToString = "Windows XP Mode" Then
						cmbVM.SelectedItem = item.ToString
						Exit For
					End If
				End If
			Next item
		End If
	End Sub

	''' <summary>
	''' The machine is looked up by the combo text, and the result is passed on even when the lookup
	''' finds nothing. VM_GetState and IDE_GetState then show the lost-machine message instead of
	''' reading state.
	''' </summary>
	Private Sub cmbVM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVM.SelectedIndexChanged
		Dim wvpc As New clsWVPC
		Dim strVM As String = VisualBasicHelpers.ValueOrDefault(cmbVM.Text, "")
		Dim vmVM As clsWVPC._VirtualMachineEx = wvpc.VM(strVM)
		Call VM_GetState(vmVM)					'仮想マシンの状態を取得
		Call IDE_GetState(vmVM)					'IDE接続先設定 (何も接続されてない、ハードディスク、DVD) を取得
		Call HD_GetState(vmVM)					'ハードディスクイメージ一覧作成、選択されたイメージを選択
		Call CD_GetState(vmVM)					'仮想DVDイメージー覧作成、選択されたイメージを選択
		Call FD_GetState(vmVM)					'フロッピードライブ、イメージファイルを選択
		Call LPT_GetState(vmVM)					'パラレルポートを選択
	End Sub

	Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
		' All four validators are called before any result is tested, so each one runs even when
		' an earlier one fails. Nothing is applied unless all four return True.
		Dim boolLptValid As Boolean, boolFdValid As Boolean, boolCdValid As Boolean, boolHdValid As Boolean
		boolLptValid = LPT_Valid()
		boolFdValid = FD_Valid()
		boolCdValid = CD_Valid()
		boolHdValid = HD_Valid()
		If boolLptValid = False Or boolFdValid = False Or boolCdValid = False Or boolHdValid = False Then
			Exit Sub
		End If
		Dim wvpc As New clsWVPC
		Dim strVM As String = VisualBasicHelpers.ValueOrDefault(cmbVM.Text, "")
		Dim vmVM As clsWVPC._VirtualMachineEx = wvpc.VM(strVM)
		Call IDE_Apply(vmVM)					'IDE接続変更適用
		Call CD_Apply(vmVM)						'DVD接続変更適用
		Call FD_Apply(wvpc, vmVM)				'フロッピー変更適用
		Call LPT_Apply(wvpc, vmVM)				'パラレルポート変更適用
		' After applying, state is read back from the machine so the controls show what it now
		' reports rather than what was entered.
		Call VM_GetState(vmVM)					'仮想マシンの状態を取得
		Call IDE_GetState(vmVM)					'IDE接続先設定を取得
		Call HD_GetState(vmVM)					'ハードディスク一覧更新
		Call CD_GetState(vmVM)					'DVDイメージリストを更新
		Call FD_GetState(vmVM)					'フロッピー状態を更新
		Call LPT_GetState(vmVM)					'パラレルポートの状態を更新
	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		' 閉じる
		Close()
	End Sub

	''' <summary>
	''' When the dialog closes, FD_cmbImg is rebuilt from My.Settings.FD_FileList, a
	''' semicolon-separated list. Empty entries are skipped and paths are lowercased, e.g.
	''' "A.vfd;;b.vfd" gives "a.vfd" and "b.vfd". An empty setting leaves the combo unchanged, and a
	''' single entry is selected automatically.
	''' </summary>
	Private Sub btnCreateImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FD_btnCreateImage.Click
		Dim strFDFile() As String
		frmCreateFloppyDiskImage.ShowDialog()	'フロッピーイメージ作成フォームを開く
		'フロッピーイメージファイル一覧が登録されているか？
		If VisualBasicHelpers.ValueOrDefault(My.Settings.FD_FileList, "") <> "" Then
			FD_cmbImg.Items.Clear()
			strFDFile = Split(My.Settings.FD_FileList, ";")
			Dim i As Integer
			For i = LBound(strFDFile) To UBound(strFDFile)
				If VisualBasicHelpers.ValueOrDefault(strFDFile(i), "") <> "" Then
					FD_cmbImg.Items.Add(strFDFile(i).ToLower)
				End If
			Next
			If FD_cmbImg.Items.Count = 1 Then
				FD_cmbImg.SelectedIndex = 0
			End If
		End If
	End Sub

	Private Sub VM_GetState(ByVal vmVM As clsWVPC._VirtualMachineEx)
		If Not IsNothing(vmVM) Then
			' With no machine found, the status label shows the lost-machine message rather than a
			' state.
			VM_lblStatus.Text = VM_StateString(vmVM.State)
		Else
			VM_lblStatus.Text = "仮想マシンを見失いました"
		End If
	End Sub

	''' <summary>
	''' 仮想マシンの状態
	''' </summary>
	''' <param name="intState">状態</param>
	''' <returns>状態 (日本語)</returns>
	''' <remarks>状態</remarks>
	Private Function VM_StateString(ByVal intState As VMVMState) As String
		' Any state not listed below yields an empty string, which leaves the status label blank.
		Dim strResult As String = ""
		Select Case intState
			Case VMVMState.vmVMState_TurnedOff
				strResult = "電源切断"
			Case VMVMState.vmVMState_TurningOn
				strResult = "起動中"
			Case VMVMState.vmVMState_TurningOff
				strResult = "電源切断中"
			Case VMVMState.vmVMState_Saved
				strResult = "休止状態"
			Case VMVMState.vmVMState_Restoring
				strResult = "状態復帰中"
			Case VMVMState.vmVMState_Saving
				strResult = "状態保存中"
			Case VMVMState.vmVMState_Running
				strResult = "実行中"
			Case VMVMState.vmVMState_Paused
				strResult = "ポーズ"
			Case VMVMState.vmVMState_MergingDrives
				strResult = "復元ディスクを適用中"
			Case VMVMState.vmVMState_DeleteMachine
				strResult = "仮想マシンを削除中"
			Case VMVMState.vmVMState_Invalid
				strResult = "無効な状態"
		End Select
		Return strResult
	End Function

	Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellClick
		' Grid rows and tabs share indexes, so clicking a row opens the tab at the same position.
		tabCat.SelectedIndex = dgv.CurrentRow.Index
	End Sub

	Private Sub tabCat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tabCat.Click
		' Mirrors the tab choice back onto the grid row, then sets the help text for that
		' category.
		dgv.Rows(tabCat.SelectedIndex).Selected = True
		Select Case tabCat.SelectedIndex
			Case cntIDE0 To cntIDE3
				Dim cmbDevice As ComboBox
				' Control names are built from the index. For index 2, strList is "IDE2_", the
				' page is "pgeIDE2" and the combo is "IDE2_cmbDevice". The message then depends on
				' the device kind: 0 none, 1 hard disk, 2 DVD.
				Dim strList As String = "IDE" & tabCat.SelectedIndex & "_"
				cmbDevice = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strList, 4)).Controls(strList & "cmbDevice")
				Select Case cmbDevice.SelectedIndex
					Case 0
						lblMessage.Text = "仮想マシンに、仮想ハードディスクや仮想 DVD ドライブを接続することができます。" & vbCrLf &
										"接続するデバイスを変更するには、仮想マシンの状態をシャットダウンにしてください。"
					Case 1
						lblMessage.Text = "仮想マシンに、イメージファイル (.vhd) を接続することができます。" & vbCrLf &
										"接続するデバイスを変更するには、仮想マシンの状態をシャットダウンにし、差分やディスクの復元を使用している場合は必ず適用してからにしてください。"
					Case 2
						lblMessage.Text = "仮想マシンに、イメージファイル (.iso) や、お使いのコンピューターの DVD ドライブを接続することができます。" & vbCrLf &
										"接続するデバイスを変更するには、仮想マシンの状態をシャットダウンにしてください。"
				End Select
			Case cntFD
				lblMessage.Text = "仮想マシンに、イメージファイル (.vfd) や、お使いのコンピューターのフロッピードライブを接続することができます。[作成(C)...] を使用して、未フォーマットのイメージファイルを作成することもできます。"
			Case cntLPT
				lblMessage.Text = "仮想マシンに、お使いのコンピューターのパラレルポートを接続することができます。"
			Case cntCRT
				lblMessage.Text = "仮想マシンの画面の解像度を変更することができます。" & vbCrLf &
								"変更するには、仮想マシンの状態をシャットダウンにしてください。"
		End Select
	End Sub

	Private Sub cmbDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
		IDE0_cmbDevice.SelectedIndexChanged, _
		IDE1_cmbDevice.SelectedIndexChanged, _
		IDE2_cmbDevice.SelectedIndexChanged, _
		IDE3_cmbDevice.SelectedIndexChanged
		' The first five characters of the sender's name give the prefix. "IDE1_cmbDevice" yields
		' "IDE1_", which locates page pgeIDE1 and panels IDE1_pnlHD and IDE1_pnlCD.
		Dim strName As String = VisualBasicHelpers.Left(CType(sender, ComboBox).Name, 5)
		Dim tp As TabPage = tabCat.TabPages("pge" & VisualBasicHelpers.Left(strName, 4))
		Dim pnlHD As Panel = tp.Controls(strName & "pnlHD"), pnlCD As Panel = tp.Controls(strName & "pnlCD")
		Dim cmbDevice As ComboBox = tp.Controls(strName & "cmbDevice")
		' Both panels are placed at the same spot, so whichever one is made visible fills the same
		' area below the combo.
		pnlHD.Location = New Point(6, 44)					'必要なパネルだけ領域を表示する
		pnlCD.Location = New Point(6, 44)
		Select Case cmbDevice.SelectedIndex
			Case 0												'接続先に「なし」が選択された場合、何も表示しない
				pnlHD.Visible = False
				pnlCD.Visible = False
				lblMessage.Text = "仮想マシンに、仮想ハードディスクや仮想 DVD ドライブを接続することができます。"
			Case 1												'接続先に「ハードディスク」が選択された場合、ハードディスクのパネルを表示
				pnlHD.Visible = True
				pnlCD.Visible = False
				lblMessage.Text = "仮想マシンに、イメージファイル (.vhd) を接続することができます。"
			Case 2												'接続先に「DVD」が選択された場合、DVDドライブのパネルを表示
				pnlHD.Visible = False
				pnlCD.Visible = True
				lblMessage.Text = "仮想マシンに、イメージファイル (.iso) や、お使いのコンピューターに接続されている DVD ドライブを接続することができます。"
		End Select
		tp = Nothing
	End Sub

	Private Sub IDE_GetState(ByVal vmVM As clsWVPC._VirtualMachineEx)
		If Not IsNothing(vmVM) Then
			' AttachedDriveTypes is read by slot 0 to 3, and each value is used directly as the
			' combo index: 0 none, 1 hard disk, 2 DVD.
			Dim vType As Object = vmVM.AttachedDriveTypes
			For intIDE As Integer = 0 To 3
				Dim cmbDevice As ComboBox = tabCat.TabPages("pgeIDE" & intIDE).Controls("IDE" & intIDE & "_cmbDevice")
				cmbDevice.SelectedIndex = vType(intIDE)
				' The device can be changed only while the machine is turned off; in any other
				' state the combo is disabled.
				cmbDevice.Enabled = (vmVM.State = VMVMState.vmVMState_TurnedOff)
				Select Case cmbDevice.SelectedIndex
					Case 0
						' Each slot's grid cell text and tab icon follow the device kind, e.g. a
						' DVD in slot 1 sets row cntIDE0 + 1 to "DVD" and gives its tab the "DVD"
						' image.
						dgv("colValue", cntIDE0 + intIDE).Value = "なし"
						tabCat.TabPages("pgeIDE" & intIDE).ImageKey = "HD2"
					Case 1
						dgv("colValue", cntIDE0 + intIDE).Value = "HD"
						tabCat.TabPages("pgeIDE" & intIDE).ImageKey = "HD1"
					Case 2
						dgv("colValue", cntIDE0 + intIDE).Value = "DVD"
						tabCat.TabPages("pgeIDE" & intIDE).ImageKey = "DVD"
				End Select
			Next
		Else
			VM_lblStatus.Text = "仮想マシンを見失いました"
		End If
	End Sub

End Class
