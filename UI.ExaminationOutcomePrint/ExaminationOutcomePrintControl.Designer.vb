<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExaminationOutcomePrintControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExaminationOutcomePrintControl))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Manual = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_Title = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_FolderImage = New System.Windows.Forms.Label()
        Me.grp_Main = New System.Windows.Forms.GroupBox()
        Me.idt_TargetYM = New CustomControl.CustomTextBox()
        Me.lbl_ReceiveDataList4 = New System.Windows.Forms.Label()
        Me.lbl_ReceiveDataList3 = New System.Windows.Forms.Label()
        Me.lbl_ReceiveDataList2 = New System.Windows.Forms.Label()
        Me.lbl_ReceiveDataList1 = New System.Windows.Forms.Label()
        Me.trv_ReceiveData = New System.Windows.Forms.TreeView()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ied_FilePath = New CustomControl.CustomTextBox()
        Me.dgv_ReceiveDataList4 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_ReceiveDataList3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_ReceiveDataList2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_ReceiveDataList1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlb_Menu = New System.Windows.Forms.ToolBar()
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep3 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_Manual = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep4 = New System.Windows.Forms.ToolBarButton()
        Me.MenuStrip1.SuspendLayout()
        Me.grp_Main.SuspendLayout()
        CType(Me.dgv_ReceiveDataList4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_ReceiveDataList3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_ReceiveDataList2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_ReceiveDataList1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackgroundImage = Global.UI.ExaminationOutcomePrint.My.Resources.Resources.MenuStrip_BackImage
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1064, 22)
        Me.MenuStrip1.TabIndex = 27
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.AutoSize = False
        Me.ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Manual})
        Me.ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, -2, 0, 0)
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.ToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'mnu_Manual
        '
        Me.mnu_Manual.Name = "mnu_Manual"
        Me.mnu_Manual.Size = New System.Drawing.Size(156, 22)
        Me.mnu_Manual.Text = "マニュアル(&M)"
        '
        'lbl_Title
        '
        Me.lbl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Title.ForeColor = System.Drawing.Color.White
        Me.lbl_Title.Location = New System.Drawing.Point(10, 36)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(248, 34)
        Me.lbl_Title.TabIndex = 29
        Me.lbl_Title.Text = "審査結果印刷"
        Me.lbl_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "btn_down_2.png")
        Me.ImageList1.Images.SetKeyName(9, "btn_left_2.png")
        Me.ImageList1.Images.SetKeyName(10, "manyuaru.png")
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "識別"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 47
        '
        'Column2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "適用開始年月"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 120
        '
        'Column3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "適用終了年月"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 120
        '
        'Column4
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "###,##0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column4.HeaderText = "特定診療名称"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 300
        '
        'Column5
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "###,##0"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column5.HeaderText = "単位数"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 75
        '
        'lbl_FolderImage
        '
        Me.lbl_FolderImage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_FolderImage.Image = CType(resources.GetObject("lbl_FolderImage.Image"), System.Drawing.Image)
        Me.lbl_FolderImage.Location = New System.Drawing.Point(8, 22)
        Me.lbl_FolderImage.Name = "lbl_FolderImage"
        Me.lbl_FolderImage.Size = New System.Drawing.Size(16, 16)
        Me.lbl_FolderImage.TabIndex = 0
        '
        'grp_Main
        '
        Me.grp_Main.Controls.Add(Me.idt_TargetYM)
        Me.grp_Main.Controls.Add(Me.lbl_ReceiveDataList4)
        Me.grp_Main.Controls.Add(Me.lbl_ReceiveDataList3)
        Me.grp_Main.Controls.Add(Me.lbl_ReceiveDataList2)
        Me.grp_Main.Controls.Add(Me.lbl_ReceiveDataList1)
        Me.grp_Main.Controls.Add(Me.trv_ReceiveData)
        Me.grp_Main.Controls.Add(Me.Label2)
        Me.grp_Main.Controls.Add(Me.ied_FilePath)
        Me.grp_Main.Controls.Add(Me.lbl_FolderImage)
        Me.grp_Main.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Main.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Main.Location = New System.Drawing.Point(10, 86)
        Me.grp_Main.Name = "grp_Main"
        Me.grp_Main.Size = New System.Drawing.Size(1047, 535)
        Me.grp_Main.TabIndex = 1
        Me.grp_Main.TabStop = False
        Me.grp_Main.Text = "伝送通信データ"
        '
        'idt_TargetYM
        '
        Me.idt_TargetYM.AllowSpace = CustomControl.CustomTextBox.DataType.none
        Me.idt_TargetYM.Canhyphen = False
        Me.idt_TargetYM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.idt_TargetYM.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_TargetYM.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_TargetYM.Format = Nothing
        Me.idt_TargetYM.Location = New System.Drawing.Point(622, 13)
        Me.idt_TargetYM.Name = "idt_TargetYM"
        Me.idt_TargetYM.Size = New System.Drawing.Size(95, 20)
        Me.idt_TargetYM.TabIndex = 19
        '
        'lbl_ReceiveDataList4
        '
        Me.lbl_ReceiveDataList4.AutoSize = True
        Me.lbl_ReceiveDataList4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_ReceiveDataList4.Location = New System.Drawing.Point(553, 430)
        Me.lbl_ReceiveDataList4.Name = "lbl_ReceiveDataList4"
        Me.lbl_ReceiveDataList4.Size = New System.Drawing.Size(142, 13)
        Me.lbl_ReceiveDataList4.TabIndex = 18
        Me.lbl_ReceiveDataList4.Text = "原案作成委託料情報"
        '
        'lbl_ReceiveDataList3
        '
        Me.lbl_ReceiveDataList3.AutoSize = True
        Me.lbl_ReceiveDataList3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_ReceiveDataList3.Location = New System.Drawing.Point(553, 367)
        Me.lbl_ReceiveDataList3.Name = "lbl_ReceiveDataList3"
        Me.lbl_ReceiveDataList3.Size = New System.Drawing.Size(187, 13)
        Me.lbl_ReceiveDataList3.TabIndex = 17
        Me.lbl_ReceiveDataList3.Text = "地域包括支援センターのみ"
        '
        'lbl_ReceiveDataList2
        '
        Me.lbl_ReceiveDataList2.AutoSize = True
        Me.lbl_ReceiveDataList2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_ReceiveDataList2.Location = New System.Drawing.Point(553, 222)
        Me.lbl_ReceiveDataList2.Name = "lbl_ReceiveDataList2"
        Me.lbl_ReceiveDataList2.Size = New System.Drawing.Size(232, 13)
        Me.lbl_ReceiveDataList2.TabIndex = 15
        Me.lbl_ReceiveDataList2.Text = "介護予防・日常生活支援総合事業"
        '
        'lbl_ReceiveDataList1
        '
        Me.lbl_ReceiveDataList1.AutoSize = True
        Me.lbl_ReceiveDataList1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_ReceiveDataList1.Location = New System.Drawing.Point(553, 39)
        Me.lbl_ReceiveDataList1.Name = "lbl_ReceiveDataList1"
        Me.lbl_ReceiveDataList1.Size = New System.Drawing.Size(97, 13)
        Me.lbl_ReceiveDataList1.TabIndex = 13
        Me.lbl_ReceiveDataList1.Text = "介護給付費等"
        '
        'trv_ReceiveData
        '
        Me.trv_ReceiveData.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.trv_ReceiveData.ImageIndex = 0
        Me.trv_ReceiveData.ImageList = Me.ImageList2
        Me.trv_ReceiveData.Indent = 20
        Me.trv_ReceiveData.ItemHeight = 20
        Me.trv_ReceiveData.Location = New System.Drawing.Point(8, 48)
        Me.trv_ReceiveData.Name = "trv_ReceiveData"
        Me.trv_ReceiveData.SelectedImageIndex = 0
        Me.trv_ReceiveData.Size = New System.Drawing.Size(534, 481)
        Me.trv_ReceiveData.TabIndex = 1
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(553, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "審査年月"
        '
        'ied_FilePath
        '
        Me.ied_FilePath.AllowSpace = CustomControl.CustomTextBox.DataType.none
        Me.ied_FilePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_FilePath.Canhyphen = False
        Me.ied_FilePath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_FilePath.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_FilePath.Enabled = False
        Me.ied_FilePath.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_FilePath.Format = "Ｚ"
        Me.ied_FilePath.Location = New System.Drawing.Point(30, 22)
        Me.ied_FilePath.MaxLength = 32
        Me.ied_FilePath.Name = "ied_FilePath"
        Me.ied_FilePath.Size = New System.Drawing.Size(417, 20)
        Me.ied_FilePath.TabIndex = 2
        Me.ied_FilePath.TabStop = False
        '
        'dgv_ReceiveDataList4
        '
        Me.dgv_ReceiveDataList4.AllowUserToAddRows = False
        Me.dgv_ReceiveDataList4.AllowUserToDeleteRows = False
        Me.dgv_ReceiveDataList4.AllowUserToResizeColumns = False
        Me.dgv_ReceiveDataList4.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.dgv_ReceiveDataList4.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgv_ReceiveDataList4.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.dgv_ReceiveDataList4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv_ReceiveDataList4.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgv_ReceiveDataList4.ColumnHeadersHeight = 22
        Me.dgv_ReceiveDataList4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_ReceiveDataList4.ColumnHeadersVisible = False
        Me.dgv_ReceiveDataList4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList4.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgv_ReceiveDataList4.Enabled = False
        Me.dgv_ReceiveDataList4.EnableHeadersVisualStyles = False
        Me.dgv_ReceiveDataList4.Location = New System.Drawing.Point(567, 532)
        Me.dgv_ReceiveDataList4.MultiSelect = False
        Me.dgv_ReceiveDataList4.Name = "dgv_ReceiveDataList4"
        Me.dgv_ReceiveDataList4.ReadOnly = True
        Me.dgv_ReceiveDataList4.RowHeadersVisible = False
        DataGridViewCellStyle9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList4.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgv_ReceiveDataList4.RowTemplate.Height = 11
        Me.dgv_ReceiveDataList4.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgv_ReceiveDataList4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_ReceiveDataList4.Size = New System.Drawing.Size(478, 82)
        Me.dgv_ReceiveDataList4.StandardTab = True
        Me.dgv_ReceiveDataList4.TabIndex = 8
        Me.dgv_ReceiveDataList4.TabStop = False
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn7.HeaderText = "識別番号"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 70
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn8.HeaderText = "説明"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 408
        '
        'dgv_ReceiveDataList3
        '
        Me.dgv_ReceiveDataList3.AllowUserToAddRows = False
        Me.dgv_ReceiveDataList3.AllowUserToDeleteRows = False
        Me.dgv_ReceiveDataList3.AllowUserToResizeColumns = False
        Me.dgv_ReceiveDataList3.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.dgv_ReceiveDataList3.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgv_ReceiveDataList3.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.dgv_ReceiveDataList3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv_ReceiveDataList3.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgv_ReceiveDataList3.ColumnHeadersHeight = 22
        Me.dgv_ReceiveDataList3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_ReceiveDataList3.ColumnHeadersVisible = False
        Me.dgv_ReceiveDataList3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList3.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgv_ReceiveDataList3.Enabled = False
        Me.dgv_ReceiveDataList3.EnableHeadersVisualStyles = False
        Me.dgv_ReceiveDataList3.Location = New System.Drawing.Point(567, 469)
        Me.dgv_ReceiveDataList3.MultiSelect = False
        Me.dgv_ReceiveDataList3.Name = "dgv_ReceiveDataList3"
        Me.dgv_ReceiveDataList3.ReadOnly = True
        Me.dgv_ReceiveDataList3.RowHeadersVisible = False
        DataGridViewCellStyle15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList3.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgv_ReceiveDataList3.RowTemplate.Height = 11
        Me.dgv_ReceiveDataList3.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgv_ReceiveDataList3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_ReceiveDataList3.Size = New System.Drawing.Size(478, 41)
        Me.dgv_ReceiveDataList3.StandardTab = True
        Me.dgv_ReceiveDataList3.TabIndex = 7
        Me.dgv_ReceiveDataList3.TabStop = False
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn5.HeaderText = "識別番号"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 70
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn6.HeaderText = "説明"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 408
        '
        'dgv_ReceiveDataList2
        '
        Me.dgv_ReceiveDataList2.AllowUserToAddRows = False
        Me.dgv_ReceiveDataList2.AllowUserToDeleteRows = False
        Me.dgv_ReceiveDataList2.AllowUserToResizeColumns = False
        Me.dgv_ReceiveDataList2.AllowUserToResizeRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.dgv_ReceiveDataList2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgv_ReceiveDataList2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.dgv_ReceiveDataList2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv_ReceiveDataList2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgv_ReceiveDataList2.ColumnHeadersHeight = 22
        Me.dgv_ReceiveDataList2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_ReceiveDataList2.ColumnHeadersVisible = False
        Me.dgv_ReceiveDataList2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList2.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgv_ReceiveDataList2.Enabled = False
        Me.dgv_ReceiveDataList2.EnableHeadersVisualStyles = False
        Me.dgv_ReceiveDataList2.Location = New System.Drawing.Point(567, 324)
        Me.dgv_ReceiveDataList2.MultiSelect = False
        Me.dgv_ReceiveDataList2.Name = "dgv_ReceiveDataList2"
        Me.dgv_ReceiveDataList2.ReadOnly = True
        Me.dgv_ReceiveDataList2.RowHeadersVisible = False
        DataGridViewCellStyle21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList2.RowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dgv_ReceiveDataList2.RowTemplate.Height = 11
        Me.dgv_ReceiveDataList2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgv_ReceiveDataList2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_ReceiveDataList2.Size = New System.Drawing.Size(478, 123)
        Me.dgv_ReceiveDataList2.StandardTab = True
        Me.dgv_ReceiveDataList2.TabIndex = 6
        Me.dgv_ReceiveDataList2.TabStop = False
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn3.HeaderText = "識別番号"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 70
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn4.HeaderText = "説明"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 408
        '
        'dgv_ReceiveDataList1
        '
        Me.dgv_ReceiveDataList1.AllowUserToAddRows = False
        Me.dgv_ReceiveDataList1.AllowUserToDeleteRows = False
        Me.dgv_ReceiveDataList1.AllowUserToResizeColumns = False
        Me.dgv_ReceiveDataList1.AllowUserToResizeRows = False
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.dgv_ReceiveDataList1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        Me.dgv_ReceiveDataList1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.dgv_ReceiveDataList1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv_ReceiveDataList1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dgv_ReceiveDataList1.ColumnHeadersHeight = 20
        Me.dgv_ReceiveDataList1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_ReceiveDataList1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList1.DefaultCellStyle = DataGridViewCellStyle26
        Me.dgv_ReceiveDataList1.Enabled = False
        Me.dgv_ReceiveDataList1.EnableHeadersVisualStyles = False
        Me.dgv_ReceiveDataList1.Location = New System.Drawing.Point(567, 140)
        Me.dgv_ReceiveDataList1.MultiSelect = False
        Me.dgv_ReceiveDataList1.Name = "dgv_ReceiveDataList1"
        Me.dgv_ReceiveDataList1.ReadOnly = True
        Me.dgv_ReceiveDataList1.RowHeadersVisible = False
        DataGridViewCellStyle27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_ReceiveDataList1.RowsDefaultCellStyle = DataGridViewCellStyle27
        Me.dgv_ReceiveDataList1.RowTemplate.Height = 11
        Me.dgv_ReceiveDataList1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgv_ReceiveDataList1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_ReceiveDataList1.Size = New System.Drawing.Size(478, 162)
        Me.dgv_ReceiveDataList1.StandardTab = True
        Me.dgv_ReceiveDataList1.TabIndex = 5
        Me.dgv_ReceiveDataList1.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn1.HeaderText = "識別番号"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn2.HeaderText = "説明"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 408
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.AutoSize = False
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_Delete, Me.tlb_Sep2, Me.tlb_btn_Print, Me.tlb_Sep3, Me.tlb_btn_Manual, Me.tlb_Sep4})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.Divider = False
        Me.tlb_Menu.Dock = System.Windows.Forms.DockStyle.None
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(275, 24)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(574, 54)
        Me.tlb_Menu.TabIndex = 0
        Me.tlb_Menu.TabStop = True
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.ImageIndex = 4
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "    閉じる   "
        '
        'tlb_Sep1
        '
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.ImageIndex = 6
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Print
        '
        Me.tlb_btn_Print.ImageIndex = 7
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "印刷"
        '
        'tlb_Sep3
        '
        Me.tlb_Sep3.Name = "tlb_Sep3"
        Me.tlb_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Manual
        '
        Me.tlb_btn_Manual.ImageIndex = 10
        Me.tlb_btn_Manual.Name = "tlb_btn_Manual"
        Me.tlb_btn_Manual.Text = "マニュアル"
        '
        'tlb_Sep4
        '
        Me.tlb_Sep4.Name = "tlb_Sep4"
        Me.tlb_Sep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ExaminationOutcomePrintControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1064, 642)
        Me.Controls.Add(Me.dgv_ReceiveDataList2)
        Me.Controls.Add(Me.dgv_ReceiveDataList3)
        Me.Controls.Add(Me.dgv_ReceiveDataList4)
        Me.Controls.Add(Me.dgv_ReceiveDataList1)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.grp_Main)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ExaminationOutcomePrintControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "簡易入力ソフト"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grp_Main.ResumeLayout(False)
        Me.grp_Main.PerformLayout()
        CType(Me.dgv_ReceiveDataList4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_ReceiveDataList3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_ReceiveDataList2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_ReceiveDataList1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_FolderImage As System.Windows.Forms.Label
    Friend WithEvents grp_Main As System.Windows.Forms.GroupBox
    Friend WithEvents ied_FilePath As CustomControl.CustomTextBox
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents trv_ReceiveData As System.Windows.Forms.TreeView
    Friend WithEvents lbl_ReceiveDataList1 As System.Windows.Forms.Label
    Friend WithEvents dgv_ReceiveDataList1 As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_ReceiveDataList2 As System.Windows.Forms.Label
    Friend WithEvents dgv_ReceiveDataList2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_ReceiveDataList3 As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_ReceiveDataList3 As System.Windows.Forms.Label
    Friend WithEvents dgv_ReceiveDataList4 As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_ReceiveDataList4 As System.Windows.Forms.Label
    Friend WithEvents tlb_btn_Manual As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents idt_TargetYM As CustomControl.CustomTextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents mnu_Manual As System.Windows.Forms.ToolStripMenuItem
End Class
