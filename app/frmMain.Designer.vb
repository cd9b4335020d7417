Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.imgOption = New System.Windows.Forms.ImageList(Me.components)
        Me.FD_cmbImg = New System.Windows.Forms.ComboBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.FD_dlgImage = New System.Windows.Forms.OpenFileDialog()
        Me.cmbVM = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.VM_lblStatus = New System.Windows.Forms.Label()
        Me.tabCat = New System.Windows.Forms.TabControl()
        Me.pgeIDE0 = New System.Windows.Forms.TabPage()
        Me.IDE0_lblDevice = New System.Windows.Forms.Label()
        Me.IDE0_cmbDevice = New System.Windows.Forms.ComboBox()
        Me.IDE0_pnlHD = New System.Windows.Forms.Panel()
        Me.IDE0_HD_cmbParent = New System.Windows.Forms.ComboBox()
        Me.IDE0_HD_cmbImg = New System.Windows.Forms.ComboBox()
        Me.IDE0_HD_btnImg = New System.Windows.Forms.Button()
        Me.IDE0_HD_optImg = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.IDE0_HD_lblOnSize = New System.Windows.Forms.Label()
        Me.IDE0_HD_lblInSize = New System.Windows.Forms.Label()
        Me.IDE0_HD_lblType = New System.Windows.Forms.Label()
        Me.IDE0_pnlCD = New System.Windows.Forms.Panel()
        Me.IDE0_CD_optNon = New System.Windows.Forms.RadioButton()
        Me.IDE0_CD_cmbImg = New System.Windows.Forms.ComboBox()
        Me.IDE0_CD_btnImg = New System.Windows.Forms.Button()
        Me.IDE0_CD_optImg = New System.Windows.Forms.RadioButton()
        Me.IDE0_CD_cmbDrv = New System.Windows.Forms.ComboBox()
        Me.IDE0_CD_optDrv = New System.Windows.Forms.RadioButton()
        Me.pgeIDE1 = New System.Windows.Forms.TabPage()
        Me.IDE1_lblDevice = New System.Windows.Forms.Label()
        Me.IDE1_cmbDevice = New System.Windows.Forms.ComboBox()
        Me.IDE1_pnlHD = New System.Windows.Forms.Panel()
        Me.IDE1_HD_cmbParent = New System.Windows.Forms.ComboBox()
        Me.IDE1_HD_cmbImg = New System.Windows.Forms.ComboBox()
        Me.IDE1_HD_btnImg = New System.Windows.Forms.Button()
        Me.IDE1_HD_optImg = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.IDE1_HD_lblOnSize = New System.Windows.Forms.Label()
        Me.IDE1_HD_lblInSize = New System.Windows.Forms.Label()
        Me.IDE1_HD_lblType = New System.Windows.Forms.Label()
        Me.IDE1_pnlCD = New System.Windows.Forms.Panel()
        Me.IDE1_CD_optNon = New System.Windows.Forms.RadioButton()
        Me.IDE1_CD_cmbImg = New System.Windows.Forms.ComboBox()
        Me.IDE1_CD_btnImg = New System.Windows.Forms.Button()
        Me.IDE1_CD_optImg = New System.Windows.Forms.RadioButton()
        Me.IDE1_CD_cmbDrv = New System.Windows.Forms.ComboBox()
        Me.IDE1_CD_optDrv = New System.Windows.Forms.RadioButton()
        Me.pgeIDE2 = New System.Windows.Forms.TabPage()
        Me.IDE2_lblDevice = New System.Windows.Forms.Label()
        Me.IDE2_cmbDevice = New System.Windows.Forms.ComboBox()
        Me.IDE2_pnlHD = New System.Windows.Forms.Panel()
        Me.IDE2_HD_cmbParent = New System.Windows.Forms.ComboBox()
        Me.IDE2_HD_cmbImg = New System.Windows.Forms.ComboBox()
        Me.IDE2_HD_btnImg = New System.Windows.Forms.Button()
        Me.IDE2_HD_optImg = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.IDE2_HD_lblOnSize = New System.Windows.Forms.Label()
        Me.IDE2_HD_lblInSize = New System.Windows.Forms.Label()
        Me.IDE2_HD_lblType = New System.Windows.Forms.Label()
        Me.IDE2_pnlCD = New System.Windows.Forms.Panel()
        Me.IDE2_CD_optNon = New System.Windows.Forms.RadioButton()
        Me.IDE2_CD_cmbImg = New System.Windows.Forms.ComboBox()
        Me.IDE2_CD_btnImg = New System.Windows.Forms.Button()
        Me.IDE2_CD_optImg = New System.Windows.Forms.RadioButton()
        Me.IDE2_CD_cmbDrv = New System.Windows.Forms.ComboBox()
        Me.IDE2_CD_optDrv = New System.Windows.Forms.RadioButton()
        Me.pgeIDE3 = New System.Windows.Forms.TabPage()
        Me.IDE3_lblDevice = New System.Windows.Forms.Label()
        Me.IDE3_cmbDevice = New System.Windows.Forms.ComboBox()
        Me.IDE3_pnlHD = New System.Windows.Forms.Panel()
        Me.IDE3_HD_cmbParent = New System.Windows.Forms.ComboBox()
        Me.IDE3_HD_cmbImg = New System.Windows.Forms.ComboBox()
        Me.IDE3_HD_btnImg = New System.Windows.Forms.Button()
        Me.IDE3_HD_optImg = New System.Windows.Forms.RadioButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.IDE3_HD_lblOnSize = New System.Windows.Forms.Label()
        Me.IDE3_HD_lblInSize = New System.Windows.Forms.Label()
        Me.IDE3_HD_lblType = New System.Windows.Forms.Label()
        Me.IDE3_pnlCD = New System.Windows.Forms.Panel()
        Me.IDE3_CD_optNon = New System.Windows.Forms.RadioButton()
        Me.IDE3_CD_cmbImg = New System.Windows.Forms.ComboBox()
        Me.IDE3_CD_btnImg = New System.Windows.Forms.Button()
        Me.IDE3_CD_optImg = New System.Windows.Forms.RadioButton()
        Me.IDE3_CD_cmbDrv = New System.Windows.Forms.ComboBox()
        Me.IDE3_CD_optDrv = New System.Windows.Forms.RadioButton()
        Me.pgeFD = New System.Windows.Forms.TabPage()
        Me.FD_btnCreateImage = New System.Windows.Forms.Button()
        Me.FD_optNon = New System.Windows.Forms.RadioButton()
        Me.FD_btnImg = New System.Windows.Forms.Button()
        Me.FD_optImg = New System.Windows.Forms.RadioButton()
        Me.FD_cmbDrv = New System.Windows.Forms.ComboBox()
        Me.FD_optDrv = New System.Windows.Forms.RadioButton()
        Me.pgeLPT = New System.Windows.Forms.TabPage()
        Me.LPT_optNon = New System.Windows.Forms.RadioButton()
        Me.LPT_cmbDrv = New System.Windows.Forms.ComboBox()
        Me.LPT_optDrv = New System.Windows.Forms.RadioButton()
        Me.imgObject = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.VM_btnRefresh = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.CD_dlgImage = New System.Windows.Forms.OpenFileDialog()
        Me.HD_dlgImage = New System.Windows.Forms.OpenFileDialog()
        Me.err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tabCat.SuspendLayout()
        Me.pgeIDE0.SuspendLayout()
        Me.IDE0_pnlHD.SuspendLayout()
        Me.IDE0_pnlCD.SuspendLayout()
        Me.pgeIDE1.SuspendLayout()
        Me.IDE1_pnlHD.SuspendLayout()
        Me.IDE1_pnlCD.SuspendLayout()
        Me.pgeIDE2.SuspendLayout()
        Me.IDE2_pnlHD.SuspendLayout()
        Me.IDE2_pnlCD.SuspendLayout()
        Me.pgeIDE3.SuspendLayout()
        Me.IDE3_pnlHD.SuspendLayout()
        Me.IDE3_pnlCD.SuspendLayout()
        Me.pgeFD.SuspendLayout()
        Me.pgeLPT.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgOption
        '
        Me.imgOption.ImageStream = CType(resources.GetObject("imgOption.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgOption.TransparentColor = System.Drawing.Color.Transparent
        Me.imgOption.Images.SetKeyName(0, "112_RightArrowShort_Green_24x24_72.png")
        Me.imgOption.Images.SetKeyName(1, "112_RightArrowShort_Grey_24x24_72.png")
        '
        'FD_cmbImg
        '
        Me.FD_cmbImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FD_cmbImg.Enabled = False
        Me.FD_cmbImg.FormattingEnabled = True
        Me.err.SetIconPadding(Me.FD_cmbImg, 4)
        Me.FD_cmbImg.Location = New System.Drawing.Point(53, 100)
        Me.FD_cmbImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FD_cmbImg.Name = "FD_cmbImg"
        Me.FD_cmbImg.Size = New System.Drawing.Size(280, 26)
        Me.FD_cmbImg.TabIndex = 3
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(11, 349)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(448, 41)
        Me.lblMessage.TabIndex = 7
        Me.lblMessage.Text = "lblMessage"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(372, 397)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 32)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FD_dlgImage
        '
        Me.FD_dlgImage.DefaultExt = "vfd"
        Me.FD_dlgImage.Filter = "イメージファイル (*.vfd)|*.vfd"
        Me.FD_dlgImage.Title = "仮想フロッピーディスク ファイル を開く"
        '
        'cmbVM
        '
        Me.cmbVM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbVM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVM.FormattingEnabled = True
        Me.cmbVM.Location = New System.Drawing.Point(66, 24)
        Me.cmbVM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbVM.Name = "cmbVM"
        Me.cmbVM.Size = New System.Drawing.Size(231, 26)
        Me.cmbVM.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "仮想マシンの状態:"
        '
        'VM_lblStatus
        '
        Me.VM_lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VM_lblStatus.AutoSize = True
        Me.VM_lblStatus.Location = New System.Drawing.Point(23, 83)
        Me.VM_lblStatus.Name = "VM_lblStatus"
        Me.VM_lblStatus.Size = New System.Drawing.Size(84, 18)
        Me.VM_lblStatus.TabIndex = 3
        Me.VM_lblStatus.Text = "VM_lblStatus"
        '
        'tabCat
        '
        Me.tabCat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabCat.Controls.Add(Me.pgeIDE0)
        Me.tabCat.Controls.Add(Me.pgeIDE1)
        Me.tabCat.Controls.Add(Me.pgeIDE2)
        Me.tabCat.Controls.Add(Me.pgeIDE3)
        Me.tabCat.Controls.Add(Me.pgeFD)
        Me.tabCat.Controls.Add(Me.pgeLPT)
        Me.err.SetIconPadding(Me.tabCat, 4)
        Me.tabCat.ImageList = Me.imgObject
        Me.tabCat.ItemSize = New System.Drawing.Size(70, 50)
        Me.tabCat.Location = New System.Drawing.Point(4, 12)
        Me.tabCat.Name = "tabCat"
        Me.tabCat.Padding = New System.Drawing.Point(3, 3)
        Me.tabCat.SelectedIndex = 0
        Me.tabCat.Size = New System.Drawing.Size(465, 320)
        Me.tabCat.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabCat.TabIndex = 0
        '
        'pgeIDE0
        '
        Me.pgeIDE0.Controls.Add(Me.IDE0_lblDevice)
        Me.pgeIDE0.Controls.Add(Me.IDE0_cmbDevice)
        Me.pgeIDE0.Controls.Add(Me.IDE0_pnlHD)
        Me.pgeIDE0.Controls.Add(Me.IDE0_pnlCD)
        Me.pgeIDE0.ImageKey = "HD2"
        Me.pgeIDE0.Location = New System.Drawing.Point(4, 54)
        Me.pgeIDE0.Name = "pgeIDE0"
        Me.pgeIDE0.Padding = New System.Windows.Forms.Padding(3)
        Me.pgeIDE0.Size = New System.Drawing.Size(457, 262)
        Me.pgeIDE0.TabIndex = 4
        Me.pgeIDE0.Text = "0"
        Me.pgeIDE0.UseVisualStyleBackColor = True
        '
        'IDE0_lblDevice
        '
        Me.IDE0_lblDevice.AutoSize = True
        Me.IDE0_lblDevice.Location = New System.Drawing.Point(6, 14)
        Me.IDE0_lblDevice.Name = "IDE0_lblDevice"
        Me.IDE0_lblDevice.Size = New System.Drawing.Size(104, 18)
        Me.IDE0_lblDevice.TabIndex = 0
        Me.IDE0_lblDevice.Text = "接続するデバイス"
        '
        'IDE0_cmbDevice
        '
        Me.IDE0_cmbDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDE0_cmbDevice.Enabled = False
        Me.IDE0_cmbDevice.FormattingEnabled = True
        Me.IDE0_cmbDevice.Items.AddRange(New Object() {"なし", "ハードディスク", "DVD"})
        Me.IDE0_cmbDevice.Location = New System.Drawing.Point(140, 11)
        Me.IDE0_cmbDevice.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE0_cmbDevice.Name = "IDE0_cmbDevice"
        Me.IDE0_cmbDevice.Size = New System.Drawing.Size(160, 26)
        Me.IDE0_cmbDevice.TabIndex = 10
        '
        'IDE0_pnlHD
        '
        Me.IDE0_pnlHD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE0_pnlHD.Controls.Add(Me.IDE0_HD_cmbParent)
        Me.IDE0_pnlHD.Controls.Add(Me.IDE0_HD_cmbImg)
        Me.IDE0_pnlHD.Controls.Add(Me.IDE0_HD_btnImg)
        Me.IDE0_pnlHD.Controls.Add(Me.IDE0_HD_optImg)
        Me.IDE0_pnlHD.Controls.Add(Me.Label2)
        Me.IDE0_pnlHD.Controls.Add(Me.Label4)
        Me.IDE0_pnlHD.Controls.Add(Me.Label5)
        Me.IDE0_pnlHD.Controls.Add(Me.Label6)
        Me.IDE0_pnlHD.Controls.Add(Me.IDE0_HD_lblOnSize)
        Me.IDE0_pnlHD.Controls.Add(Me.IDE0_HD_lblInSize)
        Me.IDE0_pnlHD.Controls.Add(Me.IDE0_HD_lblType)
        Me.IDE0_pnlHD.Location = New System.Drawing.Point(6, 35)
        Me.IDE0_pnlHD.Name = "IDE0_pnlHD"
        Me.IDE0_pnlHD.Size = New System.Drawing.Size(445, 212)
        Me.IDE0_pnlHD.TabIndex = 12
        Me.IDE0_pnlHD.Visible = False
        '
        'IDE0_HD_cmbParent
        '
        Me.IDE0_HD_cmbParent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE0_HD_cmbParent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.IDE0_HD_cmbParent.Enabled = False
        Me.IDE0_HD_cmbParent.FormattingEnabled = True
        Me.IDE0_HD_cmbParent.Location = New System.Drawing.Point(136, 122)
        Me.IDE0_HD_cmbParent.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE0_HD_cmbParent.Name = "IDE0_HD_cmbParent"
        Me.IDE0_HD_cmbParent.Size = New System.Drawing.Size(279, 26)
        Me.IDE0_HD_cmbParent.TabIndex = 21
        '
        'IDE0_HD_cmbImg
        '
        Me.IDE0_HD_cmbImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE0_HD_cmbImg.Enabled = False
        Me.IDE0_HD_cmbImg.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE0_HD_cmbImg, 4)
        Me.IDE0_HD_cmbImg.Location = New System.Drawing.Point(47, 28)
        Me.IDE0_HD_cmbImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE0_HD_cmbImg.Name = "IDE0_HD_cmbImg"
        Me.IDE0_HD_cmbImg.Size = New System.Drawing.Size(280, 26)
        Me.IDE0_HD_cmbImg.TabIndex = 10
        '
        'IDE0_HD_btnImg
        '
        Me.IDE0_HD_btnImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE0_HD_btnImg.Enabled = False
        Me.IDE0_HD_btnImg.Location = New System.Drawing.Point(352, 28)
        Me.IDE0_HD_btnImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE0_HD_btnImg.Name = "IDE0_HD_btnImg"
        Me.IDE0_HD_btnImg.Size = New System.Drawing.Size(84, 26)
        Me.IDE0_HD_btnImg.TabIndex = 11
        Me.IDE0_HD_btnImg.Text = "参照(&R)..."
        Me.IDE0_HD_btnImg.UseVisualStyleBackColor = True
        '
        'IDE0_HD_optImg
        '
        Me.IDE0_HD_optImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE0_HD_optImg.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE0_HD_optImg.Checked = True
        Me.IDE0_HD_optImg.Enabled = False
        Me.IDE0_HD_optImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE0_HD_optImg.ImageIndex = 0
        Me.IDE0_HD_optImg.ImageList = Me.imgOption
        Me.IDE0_HD_optImg.Location = New System.Drawing.Point(0, 4)
        Me.IDE0_HD_optImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE0_HD_optImg.Name = "IDE0_HD_optImg"
        Me.IDE0_HD_optImg.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE0_HD_optImg.Size = New System.Drawing.Size(445, 56)
        Me.IDE0_HD_optImg.TabIndex = 9
        Me.IDE0_HD_optImg.TabStop = True
        Me.IDE0_HD_optImg.Text = "仮想ハードディスク ファイル (*.vhd) を使用する(&V)"
        Me.IDE0_HD_optImg.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.IDE0_HD_optImg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE0_HD_optImg.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 18)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "ファイルサイズ:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 18)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "ディスクサイズ:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 18)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "種類:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 18)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "親ディスク:"
        '
        'IDE0_HD_lblOnSize
        '
        Me.IDE0_HD_lblOnSize.Location = New System.Drawing.Point(133, 64)
        Me.IDE0_HD_lblOnSize.Name = "IDE0_HD_lblOnSize"
        Me.IDE0_HD_lblOnSize.Size = New System.Drawing.Size(90, 18)
        Me.IDE0_HD_lblOnSize.TabIndex = 17
        Me.IDE0_HD_lblOnSize.Text = "IDE0_HD_lblOnSize"
        Me.IDE0_HD_lblOnSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IDE0_HD_lblInSize
        '
        Me.IDE0_HD_lblInSize.Location = New System.Drawing.Point(133, 82)
        Me.IDE0_HD_lblInSize.Name = "IDE0_HD_lblInSize"
        Me.IDE0_HD_lblInSize.Size = New System.Drawing.Size(90, 18)
        Me.IDE0_HD_lblInSize.TabIndex = 18
        Me.IDE0_HD_lblInSize.Text = "IDE0_HD_lblInSize"
        Me.IDE0_HD_lblInSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IDE0_HD_lblType
        '
        Me.IDE0_HD_lblType.AutoSize = True
        Me.IDE0_HD_lblType.Location = New System.Drawing.Point(133, 100)
        Me.IDE0_HD_lblType.Name = "IDE0_HD_lblType"
        Me.IDE0_HD_lblType.Size = New System.Drawing.Size(109, 18)
        Me.IDE0_HD_lblType.TabIndex = 19
        Me.IDE0_HD_lblType.Text = "IDE0_HD_lblType"
        '
        'IDE0_pnlCD
        '
        Me.IDE0_pnlCD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE0_pnlCD.Controls.Add(Me.IDE0_CD_optNon)
        Me.IDE0_pnlCD.Controls.Add(Me.IDE0_CD_cmbImg)
        Me.IDE0_pnlCD.Controls.Add(Me.IDE0_CD_btnImg)
        Me.IDE0_pnlCD.Controls.Add(Me.IDE0_CD_optImg)
        Me.IDE0_pnlCD.Controls.Add(Me.IDE0_CD_cmbDrv)
        Me.IDE0_pnlCD.Controls.Add(Me.IDE0_CD_optDrv)
        Me.IDE0_pnlCD.Location = New System.Drawing.Point(6, 44)
        Me.IDE0_pnlCD.Name = "IDE0_pnlCD"
        Me.IDE0_pnlCD.Size = New System.Drawing.Size(445, 212)
        Me.IDE0_pnlCD.TabIndex = 11
        Me.IDE0_pnlCD.Visible = False
        '
        'IDE0_CD_optNon
        '
        Me.IDE0_CD_optNon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE0_CD_optNon.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE0_CD_optNon.Checked = True
        Me.IDE0_CD_optNon.Enabled = False
        Me.IDE0_CD_optNon.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE0_CD_optNon.ImageIndex = 0
        Me.IDE0_CD_optNon.ImageList = Me.imgOption
        Me.IDE0_CD_optNon.Location = New System.Drawing.Point(0, 4)
        Me.IDE0_CD_optNon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE0_CD_optNon.Name = "IDE0_CD_optNon"
        Me.IDE0_CD_optNon.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE0_CD_optNon.Size = New System.Drawing.Size(445, 56)
        Me.IDE0_CD_optNon.TabIndex = 8
        Me.IDE0_CD_optNon.TabStop = True
        Me.IDE0_CD_optNon.Text = "ディスクなし(&N)"
        Me.IDE0_CD_optNon.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE0_CD_optNon.UseVisualStyleBackColor = True
        '
        'IDE0_CD_cmbImg
        '
        Me.IDE0_CD_cmbImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE0_CD_cmbImg.Enabled = False
        Me.IDE0_CD_cmbImg.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE0_CD_cmbImg, 4)
        Me.IDE0_CD_cmbImg.Location = New System.Drawing.Point(50, 92)
        Me.IDE0_CD_cmbImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE0_CD_cmbImg.Name = "IDE0_CD_cmbImg"
        Me.IDE0_CD_cmbImg.Size = New System.Drawing.Size(280, 26)
        Me.IDE0_CD_cmbImg.TabIndex = 10
        '
        'IDE0_CD_btnImg
        '
        Me.IDE0_CD_btnImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE0_CD_btnImg.Enabled = False
        Me.IDE0_CD_btnImg.Location = New System.Drawing.Point(352, 92)
        Me.IDE0_CD_btnImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE0_CD_btnImg.Name = "IDE0_CD_btnImg"
        Me.IDE0_CD_btnImg.Size = New System.Drawing.Size(84, 26)
        Me.IDE0_CD_btnImg.TabIndex = 11
        Me.IDE0_CD_btnImg.Text = "参照(&R)..."
        Me.IDE0_CD_btnImg.UseVisualStyleBackColor = True
        '
        'IDE0_CD_optImg
        '
        Me.IDE0_CD_optImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE0_CD_optImg.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE0_CD_optImg.Enabled = False
        Me.IDE0_CD_optImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE0_CD_optImg.ImageIndex = 0
        Me.IDE0_CD_optImg.ImageList = Me.imgOption
        Me.IDE0_CD_optImg.Location = New System.Drawing.Point(0, 68)
        Me.IDE0_CD_optImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE0_CD_optImg.Name = "IDE0_CD_optImg"
        Me.IDE0_CD_optImg.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE0_CD_optImg.Size = New System.Drawing.Size(445, 56)
        Me.IDE0_CD_optImg.TabIndex = 9
        Me.IDE0_CD_optImg.Text = "ISOディスク ファイル (*.iso) を使用する(&V)"
        Me.IDE0_CD_optImg.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.IDE0_CD_optImg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE0_CD_optImg.UseVisualStyleBackColor = True
        '
        'IDE0_CD_cmbDrv
        '
        Me.IDE0_CD_cmbDrv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDE0_CD_cmbDrv.Enabled = False
        Me.IDE0_CD_cmbDrv.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE0_CD_cmbDrv, 4)
        Me.IDE0_CD_cmbDrv.Location = New System.Drawing.Point(51, 156)
        Me.IDE0_CD_cmbDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE0_CD_cmbDrv.Name = "IDE0_CD_cmbDrv"
        Me.IDE0_CD_cmbDrv.Size = New System.Drawing.Size(80, 26)
        Me.IDE0_CD_cmbDrv.TabIndex = 13
        '
        'IDE0_CD_optDrv
        '
        Me.IDE0_CD_optDrv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE0_CD_optDrv.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE0_CD_optDrv.Enabled = False
        Me.IDE0_CD_optDrv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE0_CD_optDrv.ImageIndex = 0
        Me.IDE0_CD_optDrv.ImageList = Me.imgOption
        Me.IDE0_CD_optDrv.Location = New System.Drawing.Point(0, 132)
        Me.IDE0_CD_optDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE0_CD_optDrv.Name = "IDE0_CD_optDrv"
        Me.IDE0_CD_optDrv.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE0_CD_optDrv.Size = New System.Drawing.Size(445, 56)
        Me.IDE0_CD_optDrv.TabIndex = 12
        Me.IDE0_CD_optDrv.Text = "物理ドライブを使用する(&P)"
        Me.IDE0_CD_optDrv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.IDE0_CD_optDrv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE0_CD_optDrv.UseVisualStyleBackColor = True
        '
        'pgeIDE1
        '
        Me.pgeIDE1.Controls.Add(Me.IDE1_lblDevice)
        Me.pgeIDE1.Controls.Add(Me.IDE1_cmbDevice)
        Me.pgeIDE1.Controls.Add(Me.IDE1_pnlHD)
        Me.pgeIDE1.Controls.Add(Me.IDE1_pnlCD)
        Me.pgeIDE1.ImageKey = "HD2"
        Me.pgeIDE1.Location = New System.Drawing.Point(4, 54)
        Me.pgeIDE1.Name = "pgeIDE1"
        Me.pgeIDE1.Padding = New System.Windows.Forms.Padding(3)
        Me.pgeIDE1.Size = New System.Drawing.Size(457, 262)
        Me.pgeIDE1.TabIndex = 4
        Me.pgeIDE1.Text = "1"
        Me.pgeIDE1.UseVisualStyleBackColor = True
        '
        'IDE1_lblDevice
        '
        Me.IDE1_lblDevice.AutoSize = True
        Me.IDE1_lblDevice.Location = New System.Drawing.Point(6, 14)
        Me.IDE1_lblDevice.Name = "IDE1_lblDevice"
        Me.IDE1_lblDevice.Size = New System.Drawing.Size(104, 18)
        Me.IDE1_lblDevice.TabIndex = 0
        Me.IDE1_lblDevice.Text = "接続するデバイス"
        '
        'IDE1_cmbDevice
        '
        Me.IDE1_cmbDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDE1_cmbDevice.Enabled = False
        Me.IDE1_cmbDevice.FormattingEnabled = True
        Me.IDE1_cmbDevice.Items.AddRange(New Object() {"なし", "ハードディスク", "DVD"})
        Me.IDE1_cmbDevice.Location = New System.Drawing.Point(140, 11)
        Me.IDE1_cmbDevice.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE1_cmbDevice.Name = "IDE1_cmbDevice"
        Me.IDE1_cmbDevice.Size = New System.Drawing.Size(160, 26)
        Me.IDE1_cmbDevice.TabIndex = 10
        '
        'IDE1_pnlHD
        '
        Me.IDE1_pnlHD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE1_pnlHD.Controls.Add(Me.IDE1_HD_cmbParent)
        Me.IDE1_pnlHD.Controls.Add(Me.IDE1_HD_cmbImg)
        Me.IDE1_pnlHD.Controls.Add(Me.IDE1_HD_btnImg)
        Me.IDE1_pnlHD.Controls.Add(Me.IDE1_HD_optImg)
        Me.IDE1_pnlHD.Controls.Add(Me.Label11)
        Me.IDE1_pnlHD.Controls.Add(Me.Label12)
        Me.IDE1_pnlHD.Controls.Add(Me.Label13)
        Me.IDE1_pnlHD.Controls.Add(Me.Label14)
        Me.IDE1_pnlHD.Controls.Add(Me.IDE1_HD_lblOnSize)
        Me.IDE1_pnlHD.Controls.Add(Me.IDE1_HD_lblInSize)
        Me.IDE1_pnlHD.Controls.Add(Me.IDE1_HD_lblType)
        Me.IDE1_pnlHD.Location = New System.Drawing.Point(6, 35)
        Me.IDE1_pnlHD.Name = "IDE1_pnlHD"
        Me.IDE1_pnlHD.Size = New System.Drawing.Size(445, 212)
        Me.IDE1_pnlHD.TabIndex = 12
        Me.IDE1_pnlHD.Visible = False
        '
        'IDE1_HD_cmbParent
        '
        Me.IDE1_HD_cmbParent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE1_HD_cmbParent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.IDE1_HD_cmbParent.Enabled = False
        Me.IDE1_HD_cmbParent.FormattingEnabled = True
        Me.IDE1_HD_cmbParent.Location = New System.Drawing.Point(136, 122)
        Me.IDE1_HD_cmbParent.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE1_HD_cmbParent.Name = "IDE1_HD_cmbParent"
        Me.IDE1_HD_cmbParent.Size = New System.Drawing.Size(279, 26)
        Me.IDE1_HD_cmbParent.TabIndex = 29
        '
        'IDE1_HD_cmbImg
        '
        Me.IDE1_HD_cmbImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE1_HD_cmbImg.Enabled = False
        Me.IDE1_HD_cmbImg.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE1_HD_cmbImg, 4)
        Me.IDE1_HD_cmbImg.Location = New System.Drawing.Point(47, 28)
        Me.IDE1_HD_cmbImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE1_HD_cmbImg.Name = "IDE1_HD_cmbImg"
        Me.IDE1_HD_cmbImg.Size = New System.Drawing.Size(280, 26)
        Me.IDE1_HD_cmbImg.TabIndex = 10
        '
        'IDE1_HD_btnImg
        '
        Me.IDE1_HD_btnImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE1_HD_btnImg.Enabled = False
        Me.IDE1_HD_btnImg.Location = New System.Drawing.Point(352, 28)
        Me.IDE1_HD_btnImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE1_HD_btnImg.Name = "IDE1_HD_btnImg"
        Me.IDE1_HD_btnImg.Size = New System.Drawing.Size(84, 26)
        Me.IDE1_HD_btnImg.TabIndex = 11
        Me.IDE1_HD_btnImg.Text = "参照(&R)..."
        Me.IDE1_HD_btnImg.UseVisualStyleBackColor = True
        '
        'IDE1_HD_optImg
        '
        Me.IDE1_HD_optImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE1_HD_optImg.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE1_HD_optImg.Checked = True
        Me.IDE1_HD_optImg.Enabled = False
        Me.IDE1_HD_optImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE1_HD_optImg.ImageIndex = 0
        Me.IDE1_HD_optImg.ImageList = Me.imgOption
        Me.IDE1_HD_optImg.Location = New System.Drawing.Point(0, 4)
        Me.IDE1_HD_optImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE1_HD_optImg.Name = "IDE1_HD_optImg"
        Me.IDE1_HD_optImg.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE1_HD_optImg.Size = New System.Drawing.Size(445, 56)
        Me.IDE1_HD_optImg.TabIndex = 9
        Me.IDE1_HD_optImg.TabStop = True
        Me.IDE1_HD_optImg.Text = "仮想ハードディスク ファイル (*.vhd) を使用する(&V)"
        Me.IDE1_HD_optImg.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.IDE1_HD_optImg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE1_HD_optImg.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(30, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(97, 18)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "ファイルサイズ:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(30, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 18)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "ディスクサイズ:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(30, 100)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 18)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "種類:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(30, 125)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 18)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "親ディスク:"
        '
        'IDE1_HD_lblOnSize
        '
        Me.IDE1_HD_lblOnSize.Location = New System.Drawing.Point(133, 64)
        Me.IDE1_HD_lblOnSize.Name = "IDE1_HD_lblOnSize"
        Me.IDE1_HD_lblOnSize.Size = New System.Drawing.Size(90, 18)
        Me.IDE1_HD_lblOnSize.TabIndex = 25
        Me.IDE1_HD_lblOnSize.Text = "IDE1_HD_lblOnSize"
        Me.IDE1_HD_lblOnSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IDE1_HD_lblInSize
        '
        Me.IDE1_HD_lblInSize.Location = New System.Drawing.Point(133, 82)
        Me.IDE1_HD_lblInSize.Name = "IDE1_HD_lblInSize"
        Me.IDE1_HD_lblInSize.Size = New System.Drawing.Size(90, 18)
        Me.IDE1_HD_lblInSize.TabIndex = 26
        Me.IDE1_HD_lblInSize.Text = "IDE1_HD_lblInSize"
        Me.IDE1_HD_lblInSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IDE1_HD_lblType
        '
        Me.IDE1_HD_lblType.AutoSize = True
        Me.IDE1_HD_lblType.Location = New System.Drawing.Point(133, 100)
        Me.IDE1_HD_lblType.Name = "IDE1_HD_lblType"
        Me.IDE1_HD_lblType.Size = New System.Drawing.Size(109, 18)
        Me.IDE1_HD_lblType.TabIndex = 27
        Me.IDE1_HD_lblType.Text = "IDE1_HD_lblType"
        '
        'IDE1_pnlCD
        '
        Me.IDE1_pnlCD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE1_pnlCD.Controls.Add(Me.IDE1_CD_optNon)
        Me.IDE1_pnlCD.Controls.Add(Me.IDE1_CD_cmbImg)
        Me.IDE1_pnlCD.Controls.Add(Me.IDE1_CD_btnImg)
        Me.IDE1_pnlCD.Controls.Add(Me.IDE1_CD_optImg)
        Me.IDE1_pnlCD.Controls.Add(Me.IDE1_CD_cmbDrv)
        Me.IDE1_pnlCD.Controls.Add(Me.IDE1_CD_optDrv)
        Me.IDE1_pnlCD.Location = New System.Drawing.Point(6, 44)
        Me.IDE1_pnlCD.Name = "IDE1_pnlCD"
        Me.IDE1_pnlCD.Size = New System.Drawing.Size(445, 212)
        Me.IDE1_pnlCD.TabIndex = 11
        Me.IDE1_pnlCD.Visible = False
        '
        'IDE1_CD_optNon
        '
        Me.IDE1_CD_optNon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE1_CD_optNon.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE1_CD_optNon.Checked = True
        Me.IDE1_CD_optNon.Enabled = False
        Me.IDE1_CD_optNon.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE1_CD_optNon.ImageIndex = 0
        Me.IDE1_CD_optNon.ImageList = Me.imgOption
        Me.IDE1_CD_optNon.Location = New System.Drawing.Point(0, 4)
        Me.IDE1_CD_optNon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE1_CD_optNon.Name = "IDE1_CD_optNon"
        Me.IDE1_CD_optNon.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE1_CD_optNon.Size = New System.Drawing.Size(445, 56)
        Me.IDE1_CD_optNon.TabIndex = 8
        Me.IDE1_CD_optNon.TabStop = True
        Me.IDE1_CD_optNon.Text = "ディスクなし(&N)"
        Me.IDE1_CD_optNon.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE1_CD_optNon.UseVisualStyleBackColor = True
        '
        'IDE1_CD_cmbImg
        '
        Me.IDE1_CD_cmbImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE1_CD_cmbImg.Enabled = False
        Me.IDE1_CD_cmbImg.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE1_CD_cmbImg, 4)
        Me.IDE1_CD_cmbImg.Location = New System.Drawing.Point(50, 92)
        Me.IDE1_CD_cmbImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE1_CD_cmbImg.Name = "IDE1_CD_cmbImg"
        Me.IDE1_CD_cmbImg.Size = New System.Drawing.Size(280, 26)
        Me.IDE1_CD_cmbImg.TabIndex = 10
        '
        'IDE1_CD_btnImg
        '
        Me.IDE1_CD_btnImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE1_CD_btnImg.Enabled = False
        Me.IDE1_CD_btnImg.Location = New System.Drawing.Point(352, 92)
        Me.IDE1_CD_btnImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE1_CD_btnImg.Name = "IDE1_CD_btnImg"
        Me.IDE1_CD_btnImg.Size = New System.Drawing.Size(84, 26)
        Me.IDE1_CD_btnImg.TabIndex = 11
        Me.IDE1_CD_btnImg.Text = "参照(&R)..."
        Me.IDE1_CD_btnImg.UseVisualStyleBackColor = True
        '
        'IDE1_CD_optImg
        '
        Me.IDE1_CD_optImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE1_CD_optImg.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE1_CD_optImg.Enabled = False
        Me.IDE1_CD_optImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE1_CD_optImg.ImageIndex = 0
        Me.IDE1_CD_optImg.ImageList = Me.imgOption
        Me.IDE1_CD_optImg.Location = New System.Drawing.Point(0, 68)
        Me.IDE1_CD_optImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE1_CD_optImg.Name = "IDE1_CD_optImg"
        Me.IDE1_CD_optImg.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE1_CD_optImg.Size = New System.Drawing.Size(445, 56)
        Me.IDE1_CD_optImg.TabIndex = 9
        Me.IDE1_CD_optImg.Text = "ISOディスク ファイル (*.iso) を使用する(&V)"
        Me.IDE1_CD_optImg.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.IDE1_CD_optImg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE1_CD_optImg.UseVisualStyleBackColor = True
        '
        'IDE1_CD_cmbDrv
        '
        Me.IDE1_CD_cmbDrv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDE1_CD_cmbDrv.Enabled = False
        Me.IDE1_CD_cmbDrv.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE1_CD_cmbDrv, 4)
        Me.IDE1_CD_cmbDrv.Location = New System.Drawing.Point(51, 156)
        Me.IDE1_CD_cmbDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE1_CD_cmbDrv.Name = "IDE1_CD_cmbDrv"
        Me.IDE1_CD_cmbDrv.Size = New System.Drawing.Size(80, 26)
        Me.IDE1_CD_cmbDrv.TabIndex = 13
        '
        'IDE1_CD_optDrv
        '
        Me.IDE1_CD_optDrv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE1_CD_optDrv.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE1_CD_optDrv.Enabled = False
        Me.IDE1_CD_optDrv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE1_CD_optDrv.ImageIndex = 0
        Me.IDE1_CD_optDrv.ImageList = Me.imgOption
        Me.IDE1_CD_optDrv.Location = New System.Drawing.Point(0, 132)
        Me.IDE1_CD_optDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE1_CD_optDrv.Name = "IDE1_CD_optDrv"
        Me.IDE1_CD_optDrv.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE1_CD_optDrv.Size = New System.Drawing.Size(445, 56)
        Me.IDE1_CD_optDrv.TabIndex = 12
        Me.IDE1_CD_optDrv.Text = "物理ドライブを使用する(&P)"
        Me.IDE1_CD_optDrv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.IDE1_CD_optDrv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE1_CD_optDrv.UseVisualStyleBackColor = True
        '
        'pgeIDE2
        '
        Me.pgeIDE2.Controls.Add(Me.IDE2_lblDevice)
        Me.pgeIDE2.Controls.Add(Me.IDE2_cmbDevice)
        Me.pgeIDE2.Controls.Add(Me.IDE2_pnlHD)
        Me.pgeIDE2.Controls.Add(Me.IDE2_pnlCD)
        Me.pgeIDE2.ImageKey = "HD2"
        Me.pgeIDE2.Location = New System.Drawing.Point(4, 54)
        Me.pgeIDE2.Name = "pgeIDE2"
        Me.pgeIDE2.Padding = New System.Windows.Forms.Padding(3)
        Me.pgeIDE2.Size = New System.Drawing.Size(457, 262)
        Me.pgeIDE2.TabIndex = 4
        Me.pgeIDE2.Text = "2"
        Me.pgeIDE2.UseVisualStyleBackColor = True
        '
        'IDE2_lblDevice
        '
        Me.IDE2_lblDevice.AutoSize = True
        Me.IDE2_lblDevice.Location = New System.Drawing.Point(6, 14)
        Me.IDE2_lblDevice.Name = "IDE2_lblDevice"
        Me.IDE2_lblDevice.Size = New System.Drawing.Size(104, 18)
        Me.IDE2_lblDevice.TabIndex = 0
        Me.IDE2_lblDevice.Text = "接続するデバイス"
        '
        'IDE2_cmbDevice
        '
        Me.IDE2_cmbDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDE2_cmbDevice.Enabled = False
        Me.IDE2_cmbDevice.FormattingEnabled = True
        Me.IDE2_cmbDevice.Items.AddRange(New Object() {"なし", "ハードディスク", "DVD"})
        Me.IDE2_cmbDevice.Location = New System.Drawing.Point(140, 11)
        Me.IDE2_cmbDevice.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE2_cmbDevice.Name = "IDE2_cmbDevice"
        Me.IDE2_cmbDevice.Size = New System.Drawing.Size(160, 26)
        Me.IDE2_cmbDevice.TabIndex = 10
        '
        'IDE2_pnlHD
        '
        Me.IDE2_pnlHD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE2_pnlHD.Controls.Add(Me.IDE2_HD_cmbParent)
        Me.IDE2_pnlHD.Controls.Add(Me.IDE2_HD_cmbImg)
        Me.IDE2_pnlHD.Controls.Add(Me.IDE2_HD_btnImg)
        Me.IDE2_pnlHD.Controls.Add(Me.IDE2_HD_optImg)
        Me.IDE2_pnlHD.Controls.Add(Me.Label19)
        Me.IDE2_pnlHD.Controls.Add(Me.Label20)
        Me.IDE2_pnlHD.Controls.Add(Me.Label21)
        Me.IDE2_pnlHD.Controls.Add(Me.Label22)
        Me.IDE2_pnlHD.Controls.Add(Me.IDE2_HD_lblOnSize)
        Me.IDE2_pnlHD.Controls.Add(Me.IDE2_HD_lblInSize)
        Me.IDE2_pnlHD.Controls.Add(Me.IDE2_HD_lblType)
        Me.IDE2_pnlHD.Location = New System.Drawing.Point(6, 35)
        Me.IDE2_pnlHD.Name = "IDE2_pnlHD"
        Me.IDE2_pnlHD.Size = New System.Drawing.Size(445, 212)
        Me.IDE2_pnlHD.TabIndex = 12
        Me.IDE2_pnlHD.Visible = False
        '
        'IDE2_HD_cmbParent
        '
        Me.IDE2_HD_cmbParent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE2_HD_cmbParent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.IDE2_HD_cmbParent.Enabled = False
        Me.IDE2_HD_cmbParent.FormattingEnabled = True
        Me.IDE2_HD_cmbParent.Location = New System.Drawing.Point(136, 122)
        Me.IDE2_HD_cmbParent.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE2_HD_cmbParent.Name = "IDE2_HD_cmbParent"
        Me.IDE2_HD_cmbParent.Size = New System.Drawing.Size(279, 26)
        Me.IDE2_HD_cmbParent.TabIndex = 29
        '
        'IDE2_HD_cmbImg
        '
        Me.IDE2_HD_cmbImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE2_HD_cmbImg.Enabled = False
        Me.IDE2_HD_cmbImg.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE2_HD_cmbImg, 4)
        Me.IDE2_HD_cmbImg.Location = New System.Drawing.Point(47, 28)
        Me.IDE2_HD_cmbImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE2_HD_cmbImg.Name = "IDE2_HD_cmbImg"
        Me.IDE2_HD_cmbImg.Size = New System.Drawing.Size(280, 26)
        Me.IDE2_HD_cmbImg.TabIndex = 10
        '
        'IDE2_HD_btnImg
        '
        Me.IDE2_HD_btnImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE2_HD_btnImg.Enabled = False
        Me.IDE2_HD_btnImg.Location = New System.Drawing.Point(352, 28)
        Me.IDE2_HD_btnImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE2_HD_btnImg.Name = "IDE2_HD_btnImg"
        Me.IDE2_HD_btnImg.Size = New System.Drawing.Size(84, 26)
        Me.IDE2_HD_btnImg.TabIndex = 11
        Me.IDE2_HD_btnImg.Text = "参照(&R)..."
        Me.IDE2_HD_btnImg.UseVisualStyleBackColor = True
        '
        'IDE2_HD_optImg
        '
        Me.IDE2_HD_optImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE2_HD_optImg.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE2_HD_optImg.Checked = True
        Me.IDE2_HD_optImg.Enabled = False
        Me.IDE2_HD_optImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE2_HD_optImg.ImageIndex = 0
        Me.IDE2_HD_optImg.ImageList = Me.imgOption
        Me.IDE2_HD_optImg.Location = New System.Drawing.Point(0, 4)
        Me.IDE2_HD_optImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE2_HD_optImg.Name = "IDE2_HD_optImg"
        Me.IDE2_HD_optImg.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE2_HD_optImg.Size = New System.Drawing.Size(445, 56)
        Me.IDE2_HD_optImg.TabIndex = 9
        Me.IDE2_HD_optImg.TabStop = True
        Me.IDE2_HD_optImg.Text = "仮想ハードディスク ファイル (*.vhd) を使用する(&V)"
        Me.IDE2_HD_optImg.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.IDE2_HD_optImg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE2_HD_optImg.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(30, 64)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 18)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "ファイルサイズ:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(30, 82)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(97, 18)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "ディスクサイズ:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(30, 100)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 18)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "種類:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(30, 125)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 18)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "親ディスク:"
        '
        'IDE2_HD_lblOnSize
        '
        Me.IDE2_HD_lblOnSize.Location = New System.Drawing.Point(133, 64)
        Me.IDE2_HD_lblOnSize.Name = "IDE2_HD_lblOnSize"
        Me.IDE2_HD_lblOnSize.Size = New System.Drawing.Size(90, 18)
        Me.IDE2_HD_lblOnSize.TabIndex = 25
        Me.IDE2_HD_lblOnSize.Text = "IDE2_HD_lblOnSize"
        Me.IDE2_HD_lblOnSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IDE2_HD_lblInSize
        '
        Me.IDE2_HD_lblInSize.Location = New System.Drawing.Point(133, 82)
        Me.IDE2_HD_lblInSize.Name = "IDE2_HD_lblInSize"
        Me.IDE2_HD_lblInSize.Size = New System.Drawing.Size(90, 18)
        Me.IDE2_HD_lblInSize.TabIndex = 26
        Me.IDE2_HD_lblInSize.Text = "IDE2_HD_lblInSize"
        Me.IDE2_HD_lblInSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IDE2_HD_lblType
        '
        Me.IDE2_HD_lblType.AutoSize = True
        Me.IDE2_HD_lblType.Location = New System.Drawing.Point(133, 100)
        Me.IDE2_HD_lblType.Name = "IDE2_HD_lblType"
        Me.IDE2_HD_lblType.Size = New System.Drawing.Size(109, 18)
        Me.IDE2_HD_lblType.TabIndex = 27
        Me.IDE2_HD_lblType.Text = "IDE2_HD_lblType"
        '
        'IDE2_pnlCD
        '
        Me.IDE2_pnlCD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE2_pnlCD.Controls.Add(Me.IDE2_CD_optNon)
        Me.IDE2_pnlCD.Controls.Add(Me.IDE2_CD_cmbImg)
        Me.IDE2_pnlCD.Controls.Add(Me.IDE2_CD_btnImg)
        Me.IDE2_pnlCD.Controls.Add(Me.IDE2_CD_optImg)
        Me.IDE2_pnlCD.Controls.Add(Me.IDE2_CD_cmbDrv)
        Me.IDE2_pnlCD.Controls.Add(Me.IDE2_CD_optDrv)
        Me.IDE2_pnlCD.Location = New System.Drawing.Point(6, 44)
        Me.IDE2_pnlCD.Name = "IDE2_pnlCD"
        Me.IDE2_pnlCD.Size = New System.Drawing.Size(445, 212)
        Me.IDE2_pnlCD.TabIndex = 11
        Me.IDE2_pnlCD.Visible = False
        '
        'IDE2_CD_optNon
        '
        Me.IDE2_CD_optNon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE2_CD_optNon.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE2_CD_optNon.Checked = True
        Me.IDE2_CD_optNon.Enabled = False
        Me.IDE2_CD_optNon.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE2_CD_optNon.ImageIndex = 0
        Me.IDE2_CD_optNon.ImageList = Me.imgOption
        Me.IDE2_CD_optNon.Location = New System.Drawing.Point(0, 4)
        Me.IDE2_CD_optNon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE2_CD_optNon.Name = "IDE2_CD_optNon"
        Me.IDE2_CD_optNon.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE2_CD_optNon.Size = New System.Drawing.Size(445, 56)
        Me.IDE2_CD_optNon.TabIndex = 8
        Me.IDE2_CD_optNon.TabStop = True
        Me.IDE2_CD_optNon.Text = "ディスクなし(&N)"
        Me.IDE2_CD_optNon.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE2_CD_optNon.UseVisualStyleBackColor = True
        '
        'IDE2_CD_cmbImg
        '
        Me.IDE2_CD_cmbImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE2_CD_cmbImg.Enabled = False
        Me.IDE2_CD_cmbImg.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE2_CD_cmbImg, 4)
        Me.IDE2_CD_cmbImg.Location = New System.Drawing.Point(50, 92)
        Me.IDE2_CD_cmbImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE2_CD_cmbImg.Name = "IDE2_CD_cmbImg"
        Me.IDE2_CD_cmbImg.Size = New System.Drawing.Size(280, 26)
        Me.IDE2_CD_cmbImg.TabIndex = 10
        '
        'IDE2_CD_btnImg
        '
        Me.IDE2_CD_btnImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE2_CD_btnImg.Enabled = False
        Me.IDE2_CD_btnImg.Location = New System.Drawing.Point(352, 92)
        Me.IDE2_CD_btnImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE2_CD_btnImg.Name = "IDE2_CD_btnImg"
        Me.IDE2_CD_btnImg.Size = New System.Drawing.Size(84, 26)
        Me.IDE2_CD_btnImg.TabIndex = 11
        Me.IDE2_CD_btnImg.Text = "参照(&R)..."
        Me.IDE2_CD_btnImg.UseVisualStyleBackColor = True
        '
        'IDE2_CD_optImg
        '
        Me.IDE2_CD_optImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE2_CD_optImg.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE2_CD_optImg.Enabled = False
        Me.IDE2_CD_optImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE2_CD_optImg.ImageIndex = 0
        Me.IDE2_CD_optImg.ImageList = Me.imgOption
        Me.IDE2_CD_optImg.Location = New System.Drawing.Point(0, 68)
        Me.IDE2_CD_optImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE2_CD_optImg.Name = "IDE2_CD_optImg"
        Me.IDE2_CD_optImg.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE2_CD_optImg.Size = New System.Drawing.Size(445, 56)
        Me.IDE2_CD_optImg.TabIndex = 9
        Me.IDE2_CD_optImg.Text = "ISOディスク ファイル (*.iso) を使用する(&V)"
        Me.IDE2_CD_optImg.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.IDE2_CD_optImg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE2_CD_optImg.UseVisualStyleBackColor = True
        '
        'IDE2_CD_cmbDrv
        '
        Me.IDE2_CD_cmbDrv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDE2_CD_cmbDrv.Enabled = False
        Me.IDE2_CD_cmbDrv.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE2_CD_cmbDrv, 4)
        Me.IDE2_CD_cmbDrv.Location = New System.Drawing.Point(51, 156)
        Me.IDE2_CD_cmbDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE2_CD_cmbDrv.Name = "IDE2_CD_cmbDrv"
        Me.IDE2_CD_cmbDrv.Size = New System.Drawing.Size(80, 26)
        Me.IDE2_CD_cmbDrv.TabIndex = 13
        '
        'IDE2_CD_optDrv
        '
        Me.IDE2_CD_optDrv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE2_CD_optDrv.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE2_CD_optDrv.Enabled = False
        Me.IDE2_CD_optDrv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE2_CD_optDrv.ImageIndex = 0
        Me.IDE2_CD_optDrv.ImageList = Me.imgOption
        Me.IDE2_CD_optDrv.Location = New System.Drawing.Point(0, 132)
        Me.IDE2_CD_optDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE2_CD_optDrv.Name = "IDE2_CD_optDrv"
        Me.IDE2_CD_optDrv.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE2_CD_optDrv.Size = New System.Drawing.Size(445, 56)
        Me.IDE2_CD_optDrv.TabIndex = 12
        Me.IDE2_CD_optDrv.Text = "物理ドライブを使用する(&P)"
        Me.IDE2_CD_optDrv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.IDE2_CD_optDrv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE2_CD_optDrv.UseVisualStyleBackColor = True
        '
        'pgeIDE3
        '
        Me.pgeIDE3.Controls.Add(Me.IDE3_lblDevice)
        Me.pgeIDE3.Controls.Add(Me.IDE3_cmbDevice)
        Me.pgeIDE3.Controls.Add(Me.IDE3_pnlHD)
        Me.pgeIDE3.Controls.Add(Me.IDE3_pnlCD)
        Me.pgeIDE3.ImageKey = "HD2"
        Me.pgeIDE3.Location = New System.Drawing.Point(4, 54)
        Me.pgeIDE3.Name = "pgeIDE3"
        Me.pgeIDE3.Padding = New System.Windows.Forms.Padding(3)
        Me.pgeIDE3.Size = New System.Drawing.Size(457, 262)
        Me.pgeIDE3.TabIndex = 4
        Me.pgeIDE3.Text = "3"
        Me.pgeIDE3.UseVisualStyleBackColor = True
        '
        'IDE3_lblDevice
        '
        Me.IDE3_lblDevice.AutoSize = True
        Me.IDE3_lblDevice.Location = New System.Drawing.Point(6, 14)
        Me.IDE3_lblDevice.Name = "IDE3_lblDevice"
        Me.IDE3_lblDevice.Size = New System.Drawing.Size(104, 18)
        Me.IDE3_lblDevice.TabIndex = 0
        Me.IDE3_lblDevice.Text = "接続するデバイス"
        '
        'IDE3_cmbDevice
        '
        Me.IDE3_cmbDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDE3_cmbDevice.Enabled = False
        Me.IDE3_cmbDevice.FormattingEnabled = True
        Me.IDE3_cmbDevice.Items.AddRange(New Object() {"なし", "ハードディスク", "DVD"})
        Me.IDE3_cmbDevice.Location = New System.Drawing.Point(140, 11)
        Me.IDE3_cmbDevice.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE3_cmbDevice.Name = "IDE3_cmbDevice"
        Me.IDE3_cmbDevice.Size = New System.Drawing.Size(160, 26)
        Me.IDE3_cmbDevice.TabIndex = 10
        '
        'IDE3_pnlHD
        '
        Me.IDE3_pnlHD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE3_pnlHD.Controls.Add(Me.IDE3_HD_cmbParent)
        Me.IDE3_pnlHD.Controls.Add(Me.IDE3_HD_cmbImg)
        Me.IDE3_pnlHD.Controls.Add(Me.IDE3_HD_btnImg)
        Me.IDE3_pnlHD.Controls.Add(Me.IDE3_HD_optImg)
        Me.IDE3_pnlHD.Controls.Add(Me.Label27)
        Me.IDE3_pnlHD.Controls.Add(Me.Label29)
        Me.IDE3_pnlHD.Controls.Add(Me.Label28)
        Me.IDE3_pnlHD.Controls.Add(Me.Label30)
        Me.IDE3_pnlHD.Controls.Add(Me.IDE3_HD_lblOnSize)
        Me.IDE3_pnlHD.Controls.Add(Me.IDE3_HD_lblInSize)
        Me.IDE3_pnlHD.Controls.Add(Me.IDE3_HD_lblType)
        Me.IDE3_pnlHD.Location = New System.Drawing.Point(6, 35)
        Me.IDE3_pnlHD.Name = "IDE3_pnlHD"
        Me.IDE3_pnlHD.Size = New System.Drawing.Size(445, 212)
        Me.IDE3_pnlHD.TabIndex = 12
        Me.IDE3_pnlHD.Visible = False
        '
        'IDE3_HD_cmbParent
        '
        Me.IDE3_HD_cmbParent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE3_HD_cmbParent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.IDE3_HD_cmbParent.Enabled = False
        Me.IDE3_HD_cmbParent.FormattingEnabled = True
        Me.IDE3_HD_cmbParent.Location = New System.Drawing.Point(136, 122)
        Me.IDE3_HD_cmbParent.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE3_HD_cmbParent.Name = "IDE3_HD_cmbParent"
        Me.IDE3_HD_cmbParent.Size = New System.Drawing.Size(279, 26)
        Me.IDE3_HD_cmbParent.TabIndex = 29
        '
        'IDE3_HD_cmbImg
        '
        Me.IDE3_HD_cmbImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE3_HD_cmbImg.Enabled = False
        Me.IDE3_HD_cmbImg.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE3_HD_cmbImg, 4)
        Me.IDE3_HD_cmbImg.Location = New System.Drawing.Point(47, 28)
        Me.IDE3_HD_cmbImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE3_HD_cmbImg.Name = "IDE3_HD_cmbImg"
        Me.IDE3_HD_cmbImg.Size = New System.Drawing.Size(280, 26)
        Me.IDE3_HD_cmbImg.TabIndex = 10
        '
        'IDE3_HD_btnImg
        '
        Me.IDE3_HD_btnImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE3_HD_btnImg.Enabled = False
        Me.IDE3_HD_btnImg.Location = New System.Drawing.Point(352, 28)
        Me.IDE3_HD_btnImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE3_HD_btnImg.Name = "IDE3_HD_btnImg"
        Me.IDE3_HD_btnImg.Size = New System.Drawing.Size(84, 26)
        Me.IDE3_HD_btnImg.TabIndex = 11
        Me.IDE3_HD_btnImg.Text = "参照(&R)..."
        Me.IDE3_HD_btnImg.UseVisualStyleBackColor = True
        '
        'IDE3_HD_optImg
        '
        Me.IDE3_HD_optImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE3_HD_optImg.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE3_HD_optImg.Checked = True
        Me.IDE3_HD_optImg.Enabled = False
        Me.IDE3_HD_optImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE3_HD_optImg.ImageIndex = 0
        Me.IDE3_HD_optImg.ImageList = Me.imgOption
        Me.IDE3_HD_optImg.Location = New System.Drawing.Point(0, 4)
        Me.IDE3_HD_optImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE3_HD_optImg.Name = "IDE3_HD_optImg"
        Me.IDE3_HD_optImg.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE3_HD_optImg.Size = New System.Drawing.Size(445, 56)
        Me.IDE3_HD_optImg.TabIndex = 9
        Me.IDE3_HD_optImg.TabStop = True
        Me.IDE3_HD_optImg.Text = "仮想ハードディスク ファイル (*.vhd) を使用する(&V)"
        Me.IDE3_HD_optImg.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.IDE3_HD_optImg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE3_HD_optImg.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(30, 64)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(97, 18)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "ファイルサイズ:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(30, 100)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(37, 18)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "種類:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(30, 82)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(97, 18)
        Me.Label28.TabIndex = 22
        Me.Label28.Text = "ディスクサイズ:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(30, 125)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 18)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "親ディスク:"
        '
        'IDE3_HD_lblOnSize
        '
        Me.IDE3_HD_lblOnSize.Location = New System.Drawing.Point(133, 64)
        Me.IDE3_HD_lblOnSize.Name = "IDE3_HD_lblOnSize"
        Me.IDE3_HD_lblOnSize.Size = New System.Drawing.Size(90, 18)
        Me.IDE3_HD_lblOnSize.TabIndex = 25
        Me.IDE3_HD_lblOnSize.Text = "IDE3_HD_lblOnSize"
        Me.IDE3_HD_lblOnSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IDE3_HD_lblInSize
        '
        Me.IDE3_HD_lblInSize.Location = New System.Drawing.Point(133, 82)
        Me.IDE3_HD_lblInSize.Name = "IDE3_HD_lblInSize"
        Me.IDE3_HD_lblInSize.Size = New System.Drawing.Size(90, 18)
        Me.IDE3_HD_lblInSize.TabIndex = 26
        Me.IDE3_HD_lblInSize.Text = "IDE3_HD_lblInSize"
        Me.IDE3_HD_lblInSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IDE3_HD_lblType
        '
        Me.IDE3_HD_lblType.AutoSize = True
        Me.IDE3_HD_lblType.Location = New System.Drawing.Point(133, 100)
        Me.IDE3_HD_lblType.Name = "IDE3_HD_lblType"
        Me.IDE3_HD_lblType.Size = New System.Drawing.Size(109, 18)
        Me.IDE3_HD_lblType.TabIndex = 27
        Me.IDE3_HD_lblType.Text = "IDE3_HD_lblType"
        '
        'IDE3_pnlCD
        '
        Me.IDE3_pnlCD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE3_pnlCD.Controls.Add(Me.IDE3_CD_optNon)
        Me.IDE3_pnlCD.Controls.Add(Me.IDE3_CD_cmbImg)
        Me.IDE3_pnlCD.Controls.Add(Me.IDE3_CD_btnImg)
        Me.IDE3_pnlCD.Controls.Add(Me.IDE3_CD_optImg)
        Me.IDE3_pnlCD.Controls.Add(Me.IDE3_CD_cmbDrv)
        Me.IDE3_pnlCD.Controls.Add(Me.IDE3_CD_optDrv)
        Me.IDE3_pnlCD.Location = New System.Drawing.Point(6, 44)
        Me.IDE3_pnlCD.Name = "IDE3_pnlCD"
        Me.IDE3_pnlCD.Size = New System.Drawing.Size(445, 212)
        Me.IDE3_pnlCD.TabIndex = 11
        Me.IDE3_pnlCD.Visible = False
        '
        'IDE3_CD_optNon
        '
        Me.IDE3_CD_optNon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE3_CD_optNon.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE3_CD_optNon.Checked = True
        Me.IDE3_CD_optNon.Enabled = False
        Me.IDE3_CD_optNon.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE3_CD_optNon.ImageIndex = 0
        Me.IDE3_CD_optNon.ImageList = Me.imgOption
        Me.IDE3_CD_optNon.Location = New System.Drawing.Point(0, 4)
        Me.IDE3_CD_optNon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE3_CD_optNon.Name = "IDE3_CD_optNon"
        Me.IDE3_CD_optNon.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE3_CD_optNon.Size = New System.Drawing.Size(445, 56)
        Me.IDE3_CD_optNon.TabIndex = 8
        Me.IDE3_CD_optNon.TabStop = True
        Me.IDE3_CD_optNon.Text = "ディスクなし(&N)"
        Me.IDE3_CD_optNon.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE3_CD_optNon.UseVisualStyleBackColor = True
        '
        'IDE3_CD_cmbImg
        '
        Me.IDE3_CD_cmbImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE3_CD_cmbImg.Enabled = False
        Me.IDE3_CD_cmbImg.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE3_CD_cmbImg, 4)
        Me.IDE3_CD_cmbImg.Location = New System.Drawing.Point(50, 92)
        Me.IDE3_CD_cmbImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE3_CD_cmbImg.Name = "IDE3_CD_cmbImg"
        Me.IDE3_CD_cmbImg.Size = New System.Drawing.Size(280, 26)
        Me.IDE3_CD_cmbImg.TabIndex = 10
        '
        'IDE3_CD_btnImg
        '
        Me.IDE3_CD_btnImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE3_CD_btnImg.Enabled = False
        Me.IDE3_CD_btnImg.Location = New System.Drawing.Point(352, 92)
        Me.IDE3_CD_btnImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE3_CD_btnImg.Name = "IDE3_CD_btnImg"
        Me.IDE3_CD_btnImg.Size = New System.Drawing.Size(84, 26)
        Me.IDE3_CD_btnImg.TabIndex = 11
        Me.IDE3_CD_btnImg.Text = "参照(&R)..."
        Me.IDE3_CD_btnImg.UseVisualStyleBackColor = True
        '
        'IDE3_CD_optImg
        '
        Me.IDE3_CD_optImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE3_CD_optImg.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE3_CD_optImg.Enabled = False
        Me.IDE3_CD_optImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE3_CD_optImg.ImageIndex = 0
        Me.IDE3_CD_optImg.ImageList = Me.imgOption
        Me.IDE3_CD_optImg.Location = New System.Drawing.Point(0, 68)
        Me.IDE3_CD_optImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE3_CD_optImg.Name = "IDE3_CD_optImg"
        Me.IDE3_CD_optImg.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE3_CD_optImg.Size = New System.Drawing.Size(445, 56)
        Me.IDE3_CD_optImg.TabIndex = 9
        Me.IDE3_CD_optImg.Text = "ISOディスク ファイル (*.iso) を使用する(&V)"
        Me.IDE3_CD_optImg.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.IDE3_CD_optImg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE3_CD_optImg.UseVisualStyleBackColor = True
        '
        'IDE3_CD_cmbDrv
        '
        Me.IDE3_CD_cmbDrv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDE3_CD_cmbDrv.Enabled = False
        Me.IDE3_CD_cmbDrv.FormattingEnabled = True
        Me.err.SetIconPadding(Me.IDE3_CD_cmbDrv, 4)
        Me.IDE3_CD_cmbDrv.Location = New System.Drawing.Point(51, 156)
        Me.IDE3_CD_cmbDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE3_CD_cmbDrv.Name = "IDE3_CD_cmbDrv"
        Me.IDE3_CD_cmbDrv.Size = New System.Drawing.Size(80, 26)
        Me.IDE3_CD_cmbDrv.TabIndex = 13
        '
        'IDE3_CD_optDrv
        '
        Me.IDE3_CD_optDrv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IDE3_CD_optDrv.Appearance = System.Windows.Forms.Appearance.Button
        Me.IDE3_CD_optDrv.Enabled = False
        Me.IDE3_CD_optDrv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IDE3_CD_optDrv.ImageIndex = 0
        Me.IDE3_CD_optDrv.ImageList = Me.imgOption
        Me.IDE3_CD_optDrv.Location = New System.Drawing.Point(0, 132)
        Me.IDE3_CD_optDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IDE3_CD_optDrv.Name = "IDE3_CD_optDrv"
        Me.IDE3_CD_optDrv.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.IDE3_CD_optDrv.Size = New System.Drawing.Size(445, 56)
        Me.IDE3_CD_optDrv.TabIndex = 12
        Me.IDE3_CD_optDrv.Text = "物理ドライブを使用する(&P)"
        Me.IDE3_CD_optDrv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.IDE3_CD_optDrv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDE3_CD_optDrv.UseVisualStyleBackColor = True
        '
        'pgeFD
        '
        Me.pgeFD.Controls.Add(Me.FD_btnCreateImage)
        Me.pgeFD.Controls.Add(Me.FD_optNon)
        Me.pgeFD.Controls.Add(Me.FD_cmbImg)
        Me.pgeFD.Controls.Add(Me.FD_btnImg)
        Me.pgeFD.Controls.Add(Me.FD_optImg)
        Me.pgeFD.Controls.Add(Me.FD_cmbDrv)
        Me.pgeFD.Controls.Add(Me.FD_optDrv)
        Me.pgeFD.ImageKey = "FD"
        Me.pgeFD.Location = New System.Drawing.Point(4, 54)
        Me.pgeFD.Name = "pgeFD"
        Me.pgeFD.Padding = New System.Windows.Forms.Padding(3)
        Me.pgeFD.Size = New System.Drawing.Size(457, 262)
        Me.pgeFD.TabIndex = 0
        Me.pgeFD.UseVisualStyleBackColor = True
        '
        'FD_btnCreateImage
        '
        Me.FD_btnCreateImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FD_btnCreateImage.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.FD_btnCreateImage.Location = New System.Drawing.Point(355, 223)
        Me.FD_btnCreateImage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FD_btnCreateImage.Name = "FD_btnCreateImage"
        Me.FD_btnCreateImage.Size = New System.Drawing.Size(96, 32)
        Me.FD_btnCreateImage.TabIndex = 9
        Me.FD_btnCreateImage.Text = "作成(&C)..."
        Me.FD_btnCreateImage.UseVisualStyleBackColor = True
        '
        'FD_optNon
        '
        Me.FD_optNon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FD_optNon.Appearance = System.Windows.Forms.Appearance.Button
        Me.FD_optNon.Checked = True
        Me.FD_optNon.Enabled = False
        Me.FD_optNon.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FD_optNon.ImageIndex = 0
        Me.FD_optNon.ImageList = Me.imgOption
        Me.FD_optNon.Location = New System.Drawing.Point(6, 12)
        Me.FD_optNon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FD_optNon.Name = "FD_optNon"
        Me.FD_optNon.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.FD_optNon.Size = New System.Drawing.Size(445, 56)
        Me.FD_optNon.TabIndex = 1
        Me.FD_optNon.TabStop = True
        Me.FD_optNon.Text = "接続なし(&N)"
        Me.FD_optNon.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.FD_optNon.UseVisualStyleBackColor = True
        '
        'FD_btnImg
        '
        Me.FD_btnImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FD_btnImg.Enabled = False
        Me.FD_btnImg.Location = New System.Drawing.Point(358, 100)
        Me.FD_btnImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FD_btnImg.Name = "FD_btnImg"
        Me.FD_btnImg.Size = New System.Drawing.Size(84, 26)
        Me.FD_btnImg.TabIndex = 4
        Me.FD_btnImg.Text = "参照(&R)..."
        Me.FD_btnImg.UseVisualStyleBackColor = True
        '
        'FD_optImg
        '
        Me.FD_optImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FD_optImg.Appearance = System.Windows.Forms.Appearance.Button
        Me.FD_optImg.Enabled = False
        Me.FD_optImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FD_optImg.ImageIndex = 0
        Me.FD_optImg.ImageList = Me.imgOption
        Me.FD_optImg.Location = New System.Drawing.Point(6, 76)
        Me.FD_optImg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FD_optImg.Name = "FD_optImg"
        Me.FD_optImg.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.FD_optImg.Size = New System.Drawing.Size(445, 56)
        Me.FD_optImg.TabIndex = 2
        Me.FD_optImg.Text = "仮想フロッピーディスク ファイル (*.vfd) を使用する(&V)"
        Me.FD_optImg.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.FD_optImg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.FD_optImg.UseVisualStyleBackColor = True
        '
        'FD_cmbDrv
        '
        Me.FD_cmbDrv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FD_cmbDrv.Enabled = False
        Me.FD_cmbDrv.FormattingEnabled = True
        Me.err.SetIconPadding(Me.FD_cmbDrv, 4)
        Me.FD_cmbDrv.Location = New System.Drawing.Point(54, 164)
        Me.FD_cmbDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FD_cmbDrv.Name = "FD_cmbDrv"
        Me.FD_cmbDrv.Size = New System.Drawing.Size(80, 26)
        Me.FD_cmbDrv.TabIndex = 6
        '
        'FD_optDrv
        '
        Me.FD_optDrv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FD_optDrv.Appearance = System.Windows.Forms.Appearance.Button
        Me.FD_optDrv.Enabled = False
        Me.FD_optDrv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FD_optDrv.ImageIndex = 0
        Me.FD_optDrv.ImageList = Me.imgOption
        Me.FD_optDrv.Location = New System.Drawing.Point(6, 140)
        Me.FD_optDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FD_optDrv.Name = "FD_optDrv"
        Me.FD_optDrv.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.FD_optDrv.Size = New System.Drawing.Size(445, 56)
        Me.FD_optDrv.TabIndex = 5
        Me.FD_optDrv.Text = "物理ドライブを使用する(&P)"
        Me.FD_optDrv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.FD_optDrv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.FD_optDrv.UseVisualStyleBackColor = True
        '
        'pgeLPT
        '
        Me.pgeLPT.Controls.Add(Me.LPT_optNon)
        Me.pgeLPT.Controls.Add(Me.LPT_cmbDrv)
        Me.pgeLPT.Controls.Add(Me.LPT_optDrv)
        Me.pgeLPT.ImageKey = "LPT"
        Me.pgeLPT.Location = New System.Drawing.Point(4, 54)
        Me.pgeLPT.Name = "pgeLPT"
        Me.pgeLPT.Padding = New System.Windows.Forms.Padding(3)
        Me.pgeLPT.Size = New System.Drawing.Size(457, 262)
        Me.pgeLPT.TabIndex = 2
        Me.pgeLPT.UseVisualStyleBackColor = True
        '
        'LPT_optNon
        '
        Me.LPT_optNon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LPT_optNon.Appearance = System.Windows.Forms.Appearance.Button
        Me.LPT_optNon.Checked = True
        Me.LPT_optNon.Enabled = False
        Me.LPT_optNon.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LPT_optNon.ImageIndex = 0
        Me.LPT_optNon.ImageList = Me.imgOption
        Me.LPT_optNon.Location = New System.Drawing.Point(6, 12)
        Me.LPT_optNon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LPT_optNon.Name = "LPT_optNon"
        Me.LPT_optNon.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.LPT_optNon.Size = New System.Drawing.Size(445, 56)
        Me.LPT_optNon.TabIndex = 1
        Me.LPT_optNon.TabStop = True
        Me.LPT_optNon.Text = "接続なし(&N)"
        Me.LPT_optNon.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.LPT_optNon.UseVisualStyleBackColor = True
        '
        'LPT_cmbDrv
        '
        Me.LPT_cmbDrv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LPT_cmbDrv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LPT_cmbDrv.Enabled = False
        Me.LPT_cmbDrv.FormattingEnabled = True
        Me.err.SetIconPadding(Me.LPT_cmbDrv, 4)
        Me.LPT_cmbDrv.Location = New System.Drawing.Point(53, 100)
        Me.LPT_cmbDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LPT_cmbDrv.Name = "LPT_cmbDrv"
        Me.LPT_cmbDrv.Size = New System.Drawing.Size(280, 26)
        Me.LPT_cmbDrv.TabIndex = 3
        '
        'LPT_optDrv
        '
        Me.LPT_optDrv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LPT_optDrv.Appearance = System.Windows.Forms.Appearance.Button
        Me.LPT_optDrv.Enabled = False
        Me.LPT_optDrv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LPT_optDrv.ImageIndex = 0
        Me.LPT_optDrv.ImageList = Me.imgOption
        Me.LPT_optDrv.Location = New System.Drawing.Point(6, 76)
        Me.LPT_optDrv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LPT_optDrv.Name = "LPT_optDrv"
        Me.LPT_optDrv.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.LPT_optDrv.Size = New System.Drawing.Size(445, 56)
        Me.LPT_optDrv.TabIndex = 2
        Me.LPT_optDrv.Text = "物理パラレルポートを使用する(&P)"
        Me.LPT_optDrv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LPT_optDrv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.LPT_optDrv.UseVisualStyleBackColor = True
        '
        'imgObject
        '
        Me.imgObject.ImageStream = CType(resources.GetObject("imgObject.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgObject.TransparentColor = System.Drawing.Color.Transparent
        Me.imgObject.Images.SetKeyName(0, "PC")
        Me.imgObject.Images.SetKeyName(1, "HD1")
        Me.imgObject.Images.SetKeyName(2, "HD2")
        Me.imgObject.Images.SetKeyName(3, "FD")
        Me.imgObject.Images.SetKeyName(4, "DVD")
        Me.imgObject.Images.SetKeyName(5, "LPT")
        Me.imgObject.Images.SetKeyName(6, "CRT")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgv)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.VM_btnRefresh)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbVM)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.VM_lblStatus)
        Me.SplitContainer1.Panel1MinSize = 300
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnApply)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tabCat)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnCancel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblMessage)
        Me.SplitContainer1.Panel2MinSize = 300
        Me.SplitContainer1.Size = New System.Drawing.Size(784, 442)
        Me.SplitContainer1.SplitterDistance = 300
        Me.SplitContainer1.TabIndex = 0
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgv.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colValue})
        Me.dgv.Location = New System.Drawing.Point(12, 104)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgv.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.RowTemplate.Height = 21
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(285, 286)
        Me.dgv.TabIndex = 13
        '
        'colName
        '
        Me.colName.Frozen = True
        Me.colName.HeaderText = "設定"
        Me.colName.MinimumWidth = 100
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colValue
        '
        Me.colValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colValue.HeaderText = "現在の値"
        Me.colValue.MinimumWidth = 160
        Me.colValue.Name = "colValue"
        Me.colValue.ReadOnly = True
        Me.colValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 13)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'VM_btnRefresh
        '
        Me.VM_btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VM_btnRefresh.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.VM_btnRefresh.Location = New System.Drawing.Point(201, 58)
        Me.VM_btnRefresh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.VM_btnRefresh.Name = "VM_btnRefresh"
        Me.VM_btnRefresh.Size = New System.Drawing.Size(96, 32)
        Me.VM_btnRefresh.TabIndex = 10
        Me.VM_btnRefresh.Text = "最新の状態"
        Me.VM_btnRefresh.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnApply.Location = New System.Drawing.Point(270, 397)
        Me.btnApply.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(96, 32)
        Me.btnApply.TabIndex = 9
        Me.btnApply.Text = "適用(&A)"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'CD_dlgImage
        '
        Me.CD_dlgImage.DefaultExt = "iso"
        Me.CD_dlgImage.Filter = "イメージファイル (*.iso)|*.iso"
        Me.CD_dlgImage.Title = "ISOディスク ファイル を開く"
        '
        'HD_dlgImage
        '
        Me.HD_dlgImage.DefaultExt = "vhd"
        Me.HD_dlgImage.Filter = "イメージファイル (*.vhd)|*.vhd"
        Me.HD_dlgImage.Title = "仮想ハードディスク ファイル を開く"
        '
        'err
        '
        Me.err.ContainerControl = Me
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 442)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 480)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WVPC+"
        Me.tabCat.ResumeLayout(False)
        Me.pgeIDE0.ResumeLayout(False)
        Me.pgeIDE0.PerformLayout()
        Me.IDE0_pnlHD.ResumeLayout(False)
        Me.IDE0_pnlHD.PerformLayout()
        Me.IDE0_pnlCD.ResumeLayout(False)
        Me.pgeIDE1.ResumeLayout(False)
        Me.pgeIDE1.PerformLayout()
        Me.IDE1_pnlHD.ResumeLayout(False)
        Me.IDE1_pnlHD.PerformLayout()
        Me.IDE1_pnlCD.ResumeLayout(False)
        Me.pgeIDE2.ResumeLayout(False)
        Me.pgeIDE2.PerformLayout()
        Me.IDE2_pnlHD.ResumeLayout(False)
        Me.IDE2_pnlHD.PerformLayout()
        Me.IDE2_pnlCD.ResumeLayout(False)
        Me.pgeIDE3.ResumeLayout(False)
        Me.pgeIDE3.PerformLayout()
        Me.IDE3_pnlHD.ResumeLayout(False)
        Me.IDE3_pnlHD.PerformLayout()
        Me.IDE3_pnlCD.ResumeLayout(False)
        Me.pgeFD.ResumeLayout(False)
        Me.pgeLPT.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
