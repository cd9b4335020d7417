' Drives the parallel-port page of a virtual machine settings form. LPT_InitDrv fills the drive
' list from host information, LPT_GetState loads each virtual port's current connection into the
' radio buttons, the combo box and the summary grid, LPT_Valid checks the user's choice, and
' LPT_Apply writes it back to every virtual port. All four find their controls by the "LPT_"
' prefix on one tab page and share the grid row cntLPT. LPT_InitDrv has to run before
' LPT_GetState, because LPT_GetState enables the drive option only when the combo box already
' holds an item.
Option Explicit On

Imports Microsoft.VirtualPC.Interop

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "パラレルポート"

    ''' <summary>
    ''' Clears the combo box and adds the host's single ParallelPort value as its only item, then
    ''' selects it. If reading that value throws, the combo box is left empty. When vmInf is
    ''' Nothing, the combo box is not touched at all.
    ''' </summary>
    Private Sub LPT_InitDrv(vmInf As clsWVPC._HostInfoEx)

        If IsNothing(vmInf) = False Then
            Dim pfx As String = "LPT_"        '接頭語

            ' Left(pfx, 3) turns "LPT_" into "LPT", so the page key is "pgeLPT", while the
            ' controls use the full prefix, for example "LPT_cmbDrv".
            With tabCat.TabPages.Item("pge" & VisualBasicHelpers.Left(pfx, 3))
                Dim cmbDrv As ComboBox = CType(.Controls.Item(pfx & "cmbDrv"), ComboBox)
                cmbDrv.Items.Clear()
                Try
                    cmbDrv.Items.Add(vmInf.ParallelPort)
                Catch ex As Exception
                    '落とす
                End Try
                If cmbDrv.Items.Count > 0 Then cmbDrv.SelectedIndex = 0
            End With

        End If

    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns an Object that holds the Boolean.
    ''' </summary>
    Private Function LPT_Valid()
        Dim valid As Boolean = True
        Dim pfx As String

        ' The loop body runs once, and Exit For serves as an early leave after a failure.
        For i As Integer = 0 To 0

            pfx = "LPT_"        '接頭語

            With tabCat.TabPages.Item("pge" & VisualBasicHelpers.Left(pfx, 3))
                Dim optNon As RadioButton = CType(.Controls.Item(pfx & "optNon"), RadioButton)
                Dim optDrv As RadioButton = CType(.Controls.Item(pfx & "optDrv"), RadioButton)
                Dim cmbDrv As ComboBox = CType(.Controls.Item(pfx & "cmbDrv"), ComboBox)

                If optNon.Checked Then
                    valid = True
                ElseIf optDrv.Checked Then
                    ' "Drive" passes only when the combo box text is not empty, and the error
                    ' marker on the combo box is cleared or set to match.
                    If VisualBasicHelpers.ValueOrDefault(cmbDrv.Text, "") <> "" Then
                        Call err.SetError(cmbDrv, "")
                        valid = True
                    Else
                        Call err.SetError(cmbDrv, "選択してください")
                        valid = False
                    End If
                Else
                    ' When neither option is checked, the result is invalid but no error text is
                    ' shown.
                    valid = False
                End If

            End With

            If valid = False Then
                ' Switches to the parallel-port tab so the user can see the failing control.
                tabCat.SelectedIndex = cntLPT
                Exit For
            End If

        Next

        Return valid

    End Function

    Private Sub LPT_GetState(vmVM As clsWVPC._VirtualMachineEx)

        If IsNothing(vmVM) = False Then

            For i As Integer = 0 To 0

                If IsNothing(vmVM.ParallelPorts) = False Then
                    Dim pfx As String = "LPT_"        '接頭語

                    With tabCat.TabPages.Item("pge" & VisualBasicHelpers.Left(pfx, 3))
                        Dim optNon As RadioButton = CType(.Controls.Item(pfx & "optNon"), RadioButton)
                        Dim optDrv As RadioButton = CType(.Controls.Item(pfx & "optDrv"), RadioButton)
                        Dim cmbDrv As ComboBox = CType(.Controls.Item(pfx & "cmbDrv"), ComboBox)

                        ' Each port overwrites the same controls and grid cell, so with several
                        ' ports the last one decides what is shown. An empty name means "not
                        ' connected".
                        For Each vPX As vmParallelPort In vmVM.ParallelPorts
                            With vPX
                                If VisualBasicHelpers.ValueOrDefault(.Name, "") = "" Then
                                    dgv.Item("colValue", cntLPT).Value = "接続なし"
                                    optNon.Checked = True
                                Else
                                    Dim val As String = CStr(VisualBasicHelpers.ValueOrDefault(.Name, ""))
                                    dgv.Item("colValue", cntLPT).Value = val
                                    optDrv.Checked = True
                                    cmbDrv.Text = val
                                End If
                            End With

                        Next

                        optNon.Enabled = True
                        ' The drive option and the combo box stay disabled unless LPT_InitDrv
                        ' added a host port.
                        optDrv.Enabled = cmbDrv.Items.Count > 0
                        cmbDrv.Enabled = cmbDrv.Items.Count > 0

                    End With

                Else
                    ' Written when the port collection is Nothing, while a missing machine is
                    ' reported on the status label instead.
                    dgv.Item("colValue", cntLPT).Value = "仮想パラレルポートを見失いました"
                End If

            Next

        Else
            VM_lblStatus.Text = "仮想マシンを見失いました"
        End If

    End Sub

    Private Sub LPT_Apply(vmApp As clsWVPC, vmVM As clsWVPC._VirtualMachineEx)

        If IsNothing(vmVM) = False Then

            For i As Integer = 0 To 0

                If IsNothing(vmVM.ParallelPorts) = False Then
                    Dim pfx As String = "LPT_"        '接頭語

                    With tabCat.TabPages.Item("pge" & VisualBasicHelpers.Left(pfx, 3))
                        Dim optNon As RadioButton = CType(.Controls.Item(pfx & "optNon"), RadioButton)
                        Dim optDrv As RadioButton = CType(.Controls.Item(pfx & "optDrv"), RadioButton)
                        Dim cmbDrv As ComboBox = CType(.Controls.Item(pfx & "cmbDrv"), ComboBox)

                        For Each vPX As vmParallelPort In vmVM.ParallelPorts
                            Dim pName As String             '名前
                            Dim vName As String
                            Dim cName As String             'コンボボックス
                            Dim bChg As Boolean             '変更あり

                            ' Taken before any change, so error messages name the port as it was.
                            pName = vPX.Name

                            With vPX
                                vName = CStr(VisualBasicHelpers.ValueOrDefault(.Name, ""))
                                cName = cmbDrv.Text

                                If optDrv.Checked = True Then
                                    ' A case-insensitive change of drive first detaches the port
                                    ' and sets bChg so that the new name is assigned below. For
                                    ' example, "LPT1" to "LPT2" detaches the port and then assigns
                                    ' "LPT2". bChg is set even if the detach failed.
                                    If vName.ToLower <> cName.ToLower Then
                                        Try
                                            vPX.Name = ""
                                        Catch ex As Exception
                                            My.Application.Log.WriteException(ex, TraceEventType.Error, CStr(Now))
                                            MsgBox("LPT " & pName & vbCrLf & ex.Message, MsgBoxStyle.Critical, "警告")
                                        End Try
                                        bChg = True
                                    End If
                                End If
                                ' "None" clears the name, and Continue For skips the assignment
                                ' step whether or not the clear succeeded. Any failure is logged
                                ' and shown to the user.
                                If optNon.Checked = True Then
                                    Try
                                        vPX.Name = ""
                                        Continue For
                                    Catch ex As Exception
                                        My.Application.Log.WriteException(ex, TraceEventType.Error, CStr(Now))
                                        MsgBox("LPT " & pName & vbCrLf & ex.Message, MsgBoxStyle.Critical, "警告")
                                        Continue For
                                    End Try
                                End If
                                If (optDrv.Checked = True) Then
                                    ' This comparison is case-sensitive. Going from "lpt1" to
                                    ' "LPT1" skips the detach above but still reassigns the name
                                    ' here.
                                    If (vName = cName) = False Or (bChg = True) Then
                                        Try
                                            vPX.Name = cmbDrv.Text
                                        Catch ex As Exception
                                            My.Application.Log.WriteException(ex, TraceEventType.Error, CStr(Now))
                                            MsgBox("LPT " & pName & vbCrLf & ex.Message, MsgBoxStyle.Critical, "警告")
                                        End Try
                                    End If
                                End If
                            End With

                        Next

                    End With

                Else
                    dgv.Item("colValue", cntLPT).Value = "仮想パラレルポートを見失いました"
                End If

            Next

        Else
            VM_lblStatus.Text = "仮想マシンを見失いました"
        End If

    End Sub

#End Region

End Class
