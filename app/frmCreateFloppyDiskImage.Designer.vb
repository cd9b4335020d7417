<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateFloppyDiskImage
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateFloppyDiskImage))
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optFormat_2DD = New System.Windows.Forms.RadioButton()
        Me.imgOption = New System.Windows.Forms.ImageList(Me.components)
        Me.optFormat_2HD = New System.Windows.Forms.RadioButton()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblPath = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblFormat = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dlgFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.errFile = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.tabWiz = New System.Windows.Forms.TabControl()
        Me.pgeFormat = New System.Windows.Forms.TabPage()
        Me.pgePath = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnPath = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pgeInfo = New System.Windows.Forms.TabPage()
        Me.pgeLog = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.errFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabWiz.SuspendLayout()
        Me.pgeFormat.SuspendLayout()
        Me.pgePath.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pgeInfo.SuspendLayout()
        Me.pgeLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(402, 330)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(87, 30)
        Me.btnNext.TabIndex = 10
        Me.btnNext.Text = "次へ(&N)"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(495, 330)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 30)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnPrev
        '
        Me.btnPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrev.Location = New System.Drawing.Point(309, 330)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(87, 30)
        Me.btnPrev.TabIndex = 12
        Me.btnPrev.Text = "戻る(&P)"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(284, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "仮想フロッピーディスクの形式を選んでください。"
        '
        'optFormat_2DD
        '
        Me.optFormat_2DD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optFormat_2DD.Appearance = System.Windows.Forms.Appearance.Button
        Me.optFormat_2DD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.optFormat_2DD.ImageIndex = 0
        Me.optFormat_2DD.ImageList = Me.imgOption
        Me.optFormat_2DD.Location = New System.Drawing.Point(44, 161)
        Me.optFormat_2DD.Name = "optFormat_2DD"
        Me.optFormat_2DD.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.optFormat_2DD.Size = New System.Drawing.Size(480, 80)
        Me.optFormat_2DD.TabIndex = 2
        Me.optFormat_2DD.Text = "2DDディスク (720Kバイト) (&L)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　PC/AT互" & _
    "換機など多くのパソコンやOSでサポートされているが" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　2HDより古い" & _
    "形式のためディスクサイズが約半分となる"
        Me.optFormat_2DD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.optFormat_2DD.UseVisualStyleBackColor = True
        '
        'imgOption
        '
        Me.imgOption.ImageStream = CType(resources.GetObject("imgOption.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgOption.TransparentColor = System.Drawing.Color.Transparent
        Me.imgOption.Images.SetKeyName(0, "112_RightArrowShort_Green_24x24_72.png")
        Me.imgOption.Images.SetKeyName(1, "112_RightArrowShort_Grey_24x24_72.png")
        '
        'optFormat_2HD
        '
        Me.optFormat_2HD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optFormat_2HD.Appearance = System.Windows.Forms.Appearance.Button
        Me.optFormat_2HD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.optFormat_2HD.ImageIndex = 0
        Me.optFormat_2HD.ImageList = Me.imgOption
        Me.optFormat_2HD.Location = New System.Drawing.Point(44, 64)
        Me.optFormat_2HD.Name = "optFormat_2HD"
        Me.optFormat_2HD.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.optFormat_2HD.Size = New System.Drawing.Size(480, 80)
        Me.optFormat_2HD.TabIndex = 1
        Me.optFormat_2HD.Text = "2HDディスク (1.44Mバイト) (&H)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　PC/AT互" & _
    "換機など多くのパソコンやOSでサポートされている" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　標準的" & _
    "な形式"
        Me.optFormat_2HD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.optFormat_2HD.UseVisualStyleBackColor = True
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(87, 100)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(41, 18)
        Me.lblFile.TabIndex = 10
        Me.lblFile.Text = "lblFile"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(44, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 18)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "場所:"
        '
        'lblPath
        '
        Me.lblPath.AutoSize = True
        Me.lblPath.Location = New System.Drawing.Point(87, 136)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(47, 18)
        Me.lblPath.TabIndex = 8
        Me.lblPath.Text = "lblPath"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(44, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 18)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "名前:"
        '
        'lblFormat
        '
        Me.lblFormat.AutoSize = True
        Me.lblFormat.Location = New System.Drawing.Point(87, 64)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.Size = New System.Drawing.Size(64, 18)
        Me.lblFormat.TabIndex = 6
        Me.lblFormat.Text = "lblFormat"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(44, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 18)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "形式:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(28, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(296, 18)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "仮想フロッピーディスクは下記の情報で作成します。"
        '
        'dlgFolder
        '
        Me.dlgFolder.Description = "仮想フロッピーディスクの場所を選択してください。"
        '
        'errFile
        '
        Me.errFile.ContainerControl = Me
        '
        'txtPath
        '
        Me.txtPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.errFile.SetIconPadding(Me.txtPath, 2)
        Me.txtPath.Location = New System.Drawing.Point(69, 18)
        Me.txtPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPath.MaxLength = 260
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(296, 25)
        Me.txtPath.TabIndex = 1
        Me.txtPath.WordWrap = False
        '
        'txtFile
        '
        Me.txtFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.errFile.SetIconPadding(Me.txtFile, 2)
        Me.txtFile.Location = New System.Drawing.Point(70, 19)
        Me.txtFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFile.MaxLength = 260
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(190, 25)
        Me.txtFile.TabIndex = 1
        Me.txtFile.WordWrap = False
        '
        'tabWiz
        '
        Me.tabWiz.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabWiz.Controls.Add(Me.pgeFormat)
        Me.tabWiz.Controls.Add(Me.pgePath)
        Me.tabWiz.Controls.Add(Me.pgeInfo)
        Me.tabWiz.Controls.Add(Me.pgeLog)
        Me.tabWiz.ImageList = Me.imgOption
        Me.tabWiz.ItemSize = New System.Drawing.Size(110, 32)
        Me.tabWiz.Location = New System.Drawing.Point(12, 12)
        Me.tabWiz.Name = "tabWiz"
        Me.tabWiz.SelectedIndex = 0
        Me.tabWiz.Size = New System.Drawing.Size(570, 312)
        Me.tabWiz.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabWiz.TabIndex = 16
        '
        'pgeFormat
        '
        Me.pgeFormat.Controls.Add(Me.Label1)
        Me.pgeFormat.Controls.Add(Me.optFormat_2DD)
        Me.pgeFormat.Controls.Add(Me.optFormat_2HD)
        Me.pgeFormat.ImageIndex = 0
        Me.pgeFormat.Location = New System.Drawing.Point(4, 36)
        Me.pgeFormat.Name = "pgeFormat"
        Me.pgeFormat.Padding = New System.Windows.Forms.Padding(3)
        Me.pgeFormat.Size = New System.Drawing.Size(562, 272)
        Me.pgeFormat.TabIndex = 0
        Me.pgeFormat.Text = "形式"
        Me.pgeFormat.UseVisualStyleBackColor = True
        '
        'pgePath
        '
        Me.pgePath.Controls.Add(Me.GroupBox1)
        Me.pgePath.Controls.Add(Me.GroupBox2)
        Me.pgePath.Controls.Add(Me.Label2)
        Me.pgePath.ImageIndex = 1
        Me.pgePath.Location = New System.Drawing.Point(4, 36)
        Me.pgePath.Name = "pgePath"
        Me.pgePath.Padding = New System.Windows.Forms.Padding(3)
        Me.pgePath.Size = New System.Drawing.Size(562, 272)
        Me.pgePath.TabIndex = 1
        Me.pgePath.Text = "名前と場所"
        Me.pgePath.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtFile)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(44, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 89)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "名前(&M):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(66, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(344, 36)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "仮想フロッピーディスクを簡単に判別できる名前をつけます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "たとえば、AP" & _
    "PLICATION_NAME_#1 などです。"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtPath)
        Me.GroupBox2.Controls.Add(Me.btnPath)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(44, 152)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(480, 89)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 18)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "場所(&L):"
        '
        'btnPath
        '
        Me.btnPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPath.Location = New System.Drawing.Point(387, 15)
        Me.btnPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPath.Name = "btnPath"
        Me.btnPath.Size = New System.Drawing.Size(87, 30)
        Me.btnPath.TabIndex = 2
        Me.btnPath.Text = "参照(&R)..."
        Me.btnPath.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(66, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(308, 18)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "仮想フロッピーディクスを保存する場所を選択します。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(320, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "仮想フロッピーディスクの名前と場所を選んでください。"
        '
        'pgeInfo
        '
        Me.pgeInfo.Controls.Add(Me.lblFile)
        Me.pgeInfo.Controls.Add(Me.Label12)
        Me.pgeInfo.Controls.Add(Me.Label7)
        Me.pgeInfo.Controls.Add(Me.lblPath)
        Me.pgeInfo.Controls.Add(Me.Label8)
        Me.pgeInfo.Controls.Add(Me.Label10)
        Me.pgeInfo.Controls.Add(Me.lblFormat)
        Me.pgeInfo.ImageIndex = 1
        Me.pgeInfo.Location = New System.Drawing.Point(4, 36)
        Me.pgeInfo.Name = "pgeInfo"
        Me.pgeInfo.Size = New System.Drawing.Size(562, 272)
        Me.pgeInfo.TabIndex = 2
        Me.pgeInfo.Text = "確認"
        Me.pgeInfo.UseVisualStyleBackColor = True
        '
        'pgeLog
        '
        Me.pgeLog.Controls.Add(Me.Label9)
        Me.pgeLog.ImageIndex = 1
        Me.pgeLog.Location = New System.Drawing.Point(4, 36)
        Me.pgeLog.Name = "pgeLog"
        Me.pgeLog.Size = New System.Drawing.Size(562, 272)
        Me.pgeLog.TabIndex = 3
        Me.pgeLog.Text = "完了"
        Me.pgeLog.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(28, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(461, 90)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "未フォーマットの仮想フロッピーディスクを作成しました。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "作成した仮" & _
    "想フロッピーディスクは、そのままでは使用できません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "使用する" & _
    "ためには、仮想マシンに接続し、ゲストOS でフォーマットしてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "フォー" & _
    "マットの方法は、各OS の説明書や Web などの情報をご覧ください。"
        '
        'frmCreateFloppyDiskImage
        '
        Me.AcceptButton = Me.btnNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(594, 372)
        Me.Controls.Add(Me.tabWiz)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateFloppyDiskImage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "未フォーマットの仮想フロッピーディスクを作成"
        CType(Me.errFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabWiz.ResumeLayout(False)
        Me.pgeFormat.ResumeLayout(False)
        Me.pgeFormat.PerformLayout()
        Me.pgePath.ResumeLayout(False)
        Me.pgePath.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pgeInfo.ResumeLayout(False)
        Me.pgeInfo.PerformLayout()
        Me.pgeLog.ResumeLayout(False)
        Me.pgeLog.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optFormat_2DD As System.Windows.Forms.RadioButton
    Friend WithEvents optFormat_2HD As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dlgFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblFormat As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents errFile As System.Windows.Forms.ErrorProvider
    Friend WithEvents tabWiz As System.Windows.Forms.TabControl
    Friend WithEvents pgeFormat As System.Windows.Forms.TabPage
    Friend WithEvents pgePath As System.Windows.Forms.TabPage
    Friend WithEvents imgOption As System.Windows.Forms.ImageList
    Friend WithEvents pgeInfo As System.Windows.Forms.TabPage
    Friend WithEvents pgeLog As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnPath As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
