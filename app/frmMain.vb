' Defines the main window's controls and their cleanup: WithEvents fields for the IDE0 through
' IDE3 panels, labels, combo boxes, a file dialog, an error provider and grid columns, plus
' integer constants that number the slots 0 to 6. The constructor builds the controls, and Dispose
' releases the components container before handing off to the base Form.
Imports System.Windows.Forms
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Requerido por el diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this partial class attach to these controls' events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents IDE3_pnlHD As System.Windows.Forms.Panel
    Friend WithEvents IDE3_HD_cmbImg As System.Windows.Forms.ComboBox
    Friend WithEvents IDE3_HD_btnImg As System.Windows.Forms.Button
    Friend WithEvents IDE3_HD_optImg As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The IDE3 CD panel offers three choices (optNon, optImg, optDrv), where the image and drive
    ''' options each have their own combo box.
    ''' </summary>
    Friend WithEvents IDE3_pnlCD As System.Windows.Forms.Panel
    Friend WithEvents IDE3_CD_optNon As System.Windows.Forms.RadioButton
    Friend WithEvents IDE3_CD_cmbImg As System.Windows.Forms.ComboBox
    Friend WithEvents IDE3_CD_btnImg As System.Windows.Forms.Button
    Friend WithEvents IDE3_CD_optImg As System.Windows.Forms.RadioButton
    Friend WithEvents IDE3_CD_cmbDrv As System.Windows.Forms.ComboBox
    Friend WithEvents IDE3_CD_optDrv As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each of IDE0 through IDE3 has the same three labels (Type, InSize, OnSize) next to numbered
    ''' caption labels.
    ''' </summary>
    Friend WithEvents IDE0_HD_lblType As System.Windows.Forms.Label
    Friend WithEvents IDE0_HD_lblInSize As System.Windows.Forms.Label
    Friend WithEvents IDE0_HD_lblOnSize As System.Windows.Forms.Label
    Friend WithEvents HD_dlgImage As System.Windows.Forms.OpenFileDialog
    Friend WithEvents IDE1_HD_lblType As System.Windows.Forms.Label
    Friend WithEvents IDE1_HD_lblInSize As System.Windows.Forms.Label
    Friend WithEvents IDE1_HD_lblOnSize As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents IDE2_HD_lblType As System.Windows.Forms.Label
    Friend WithEvents IDE2_HD_lblInSize As System.Windows.Forms.Label
    Friend WithEvents IDE2_HD_lblOnSize As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents IDE3_HD_lblType As System.Windows.Forms.Label
    Friend WithEvents IDE3_HD_lblInSize As System.Windows.Forms.Label
    Friend WithEvents IDE3_HD_lblOnSize As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' There is one cmbParent combo box for each IDE channel, IDE0 through IDE3.
    ''' </summary>
    Friend WithEvents IDE0_HD_cmbParent As System.Windows.Forms.ComboBox
    Friend WithEvents IDE1_HD_cmbParent As System.Windows.Forms.ComboBox
    Friend WithEvents IDE2_HD_cmbParent As System.Windows.Forms.ComboBox
    Friend WithEvents IDE3_HD_cmbParent As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' An ErrorProvider can show an icon and a message beside a specific control.
    ''' </summary>
    Friend WithEvents err As System.Windows.Forms.ErrorProvider
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Constantes"

#Region "IDEs"
    ''' <summary>
    ''' Values 0 to 3 match the IDE0 to IDE3 prefixes used in the control names.
    ''' </summary>
    Private Const cntIDE0 As Integer = 0
    Private Const cntIDE1 As Integer = 1
    Private Const cntIDE2 As Integer = 2
    Private Const cntIDE3 As Integer = 3
#End Region

#Region "Controladoras"
    ''' <summary>
    ''' The controller numbers continue from 4, so they never collide with the IDE values 0 to 3.
    ''' </summary>
    Private Const cntFD As Integer = 4
    Private Const cntLPT As Integer = 5
    Private Const cntCRT As Integer = 6
#End Region

#End Region

    ''' <summary>
    ''' The control fields stay Nothing until InitializeComponent runs, so it is called first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees that the base Form is disposed even if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True) and only if the
            ' container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
