Partial Class Form_RezeptFilter
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_RezeptFilter))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSetSaveAdminFolder = New System.Windows.Forms.Button
        Me.btnSetReadAdmin = New System.Windows.Forms.Button
        Me.btnSetSaveAdmin = New System.Windows.Forms.Button
        Me.btnSetRead = New System.Windows.Forms.Button
        Me.btnSetSave = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.chkEditKarteID = New System.Windows.Forms.CheckBox
        Me.txtKarteIDEd = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtKarteIDSt = New System.Windows.Forms.TextBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtOldEd = New System.Windows.Forms.TextBox
        Me.txtOldSt = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.chkFemale = New System.Windows.Forms.CheckBox
        Me.chkMale = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkMisyu = New System.Windows.Forms.CheckBox
        Me.chkTaisyoku = New System.Windows.Forms.CheckBox
        Me.chkKourei = New System.Windows.Forms.CheckBox
        Me.chkRoujin = New System.Windows.Forms.CheckBox
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.rdiKa2Multi = New System.Windows.Forms.RadioButton
        Me.Label49 = New System.Windows.Forms.Label
        Me.rdiKa2All = New System.Windows.Forms.RadioButton
        Me.rdiKa2Main = New System.Windows.Forms.RadioButton
        Me.btnKa2AllRelease = New System.Windows.Forms.Button
        Me.btnKa2AllSelect = New System.Windows.Forms.Button
        Me.clbKa2 = New System.Windows.Forms.CheckedListBox
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.cmbNyuGai = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnKaAllRelease = New System.Windows.Forms.Button
        Me.btnKaAllSelect = New System.Windows.Forms.Button
        Me.clbKa = New System.Windows.Forms.CheckedListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbSyahoKokuho = New System.Windows.Forms.ComboBox
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.rdiHoMatch = New System.Windows.Forms.RadioButton
        Me.rdiHoInclude = New System.Windows.Forms.RadioButton
        Me.txtHo = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtKo2 = New System.Windows.Forms.TextBox
        Me.txtKo1 = New System.Windows.Forms.TextBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.cmbTenken = New System.Windows.Forms.ComboBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.chkNikkei = New System.Windows.Forms.CheckBox
        Me.chkSyoki = New System.Windows.Forms.CheckBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.chkMemo = New System.Windows.Forms.CheckBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtTenEd = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtTenSt = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.clbTokki = New System.Windows.Forms.CheckedListBox
        Me.clbJiyuu = New System.Windows.Forms.CheckedListBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.chkHyojyunHutan4 = New System.Windows.Forms.CheckBox
        Me.chkHyojyunHutan3 = New System.Windows.Forms.CheckBox
        Me.chkHyojyunHutan2 = New System.Windows.Forms.CheckBox
        Me.chkHyojyunHutan1 = New System.Windows.Forms.CheckBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.chkDPCNyuinKubun3 = New System.Windows.Forms.CheckBox
        Me.chkDPCNyuinKubun2 = New System.Windows.Forms.CheckBox
        Me.chkDPCNyuinKubun1 = New System.Windows.Forms.CheckBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.grpTenkenKekka = New System.Windows.Forms.GroupBox
        Me.rdiTenkenKekkaNo = New System.Windows.Forms.RadioButton
        Me.rdiTenkenKekka = New System.Windows.Forms.RadioButton
        Me.rdiTenkenKekkaNasi = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmbFilterTanni = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnSet = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtTextStr = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnClearInput = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.lsvSelectList = New System.Windows.Forms.ListView
        Me.cmnuList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuListCodeCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuListContentsCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnAllDelete1 = New System.Windows.Forms.Button
        Me.btnSelectDelete1 = New System.Windows.Forms.Button
        Me.lsvJyokenList1 = New System.Windows.Forms.ListView
        Me.Label30 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.chkExceedDay1 = New System.Windows.Forms.CheckBox
        Me.btnRegist1 = New System.Windows.Forms.Button
        Me.cmbRyoHantei1 = New System.Windows.Forms.ComboBox
        Me.txtSouRyo1 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtSuu1 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtRyo1 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblItemName1 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.lblNavi1 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.chkUnMatch1 = New System.Windows.Forms.CheckBox
        Me.rdiOr1 = New System.Windows.Forms.RadioButton
        Me.rdiAnd1 = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnAllDelete2 = New System.Windows.Forms.Button
        Me.btnSelectDelete2 = New System.Windows.Forms.Button
        Me.lsvJyokenList2 = New System.Windows.Forms.ListView
        Me.Label31 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.chkExceedDay2 = New System.Windows.Forms.CheckBox
        Me.btnRegist2 = New System.Windows.Forms.Button
        Me.cmbRyoHantei2 = New System.Windows.Forms.ComboBox
        Me.txtSouRyo2 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtSuu2 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtRyo2 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblItemName2 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.lblNavi2 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.chkUnMatch2 = New System.Windows.Forms.CheckBox
        Me.rdiOr2 = New System.Windows.Forms.RadioButton
        Me.rdiAnd2 = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnAllDelete3 = New System.Windows.Forms.Button
        Me.btnSelectDelete3 = New System.Windows.Forms.Button
        Me.lsvJyokenList3 = New System.Windows.Forms.ListView
        Me.Label38 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.chkExceedDay3 = New System.Windows.Forms.CheckBox
        Me.btnRegist3 = New System.Windows.Forms.Button
        Me.cmbRyoHantei3 = New System.Windows.Forms.ComboBox
        Me.txtSouRyo3 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtSuu3 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtRyo3 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblItemName3 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.lblNavi3 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.chkUnMatch3 = New System.Windows.Forms.CheckBox
        Me.rdiOr3 = New System.Windows.Forms.RadioButton
        Me.rdiAnd3 = New System.Windows.Forms.RadioButton
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label35 = New System.Windows.Forms.Label
        Me.btnAllDelete4 = New System.Windows.Forms.Button
        Me.btnSelectDelete4 = New System.Windows.Forms.Button
        Me.lsvJyokenList4 = New System.Windows.Forms.ListView
        Me.Label45 = New System.Windows.Forms.Label
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.chkExceedDay4 = New System.Windows.Forms.CheckBox
        Me.btnRegist4 = New System.Windows.Forms.Button
        Me.cmbRyoHantei4 = New System.Windows.Forms.ComboBox
        Me.txtSouRyo4 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtSuu4 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtRyo4 = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.lblItemName4 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.lblNavi4 = New System.Windows.Forms.Label
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.chkUnMatch4 = New System.Windows.Forms.CheckBox
        Me.rdiOr4 = New System.Windows.Forms.RadioButton
        Me.rdiAnd4 = New System.Windows.Forms.RadioButton
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label37 = New System.Windows.Forms.Label
        Me.btnAllDelete5 = New System.Windows.Forms.Button
        Me.btnSelectDelete5 = New System.Windows.Forms.Button
        Me.lsvJyokenList5 = New System.Windows.Forms.ListView
        Me.Label52 = New System.Windows.Forms.Label
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.chkExceedDay5 = New System.Windows.Forms.CheckBox
        Me.btnRegist5 = New System.Windows.Forms.Button
        Me.cmbRyoHantei5 = New System.Windows.Forms.ComboBox
        Me.txtSouRyo5 = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtSuu5 = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtRyo5 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.lblItemName5 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.lblNavi5 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.chkUnMatch5 = New System.Windows.Forms.CheckBox
        Me.rdiOr5 = New System.Windows.Forms.RadioButton
        Me.rdiAnd5 = New System.Windows.Forms.RadioButton
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnSelectSet = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.cmbSyu = New System.Windows.Forms.ComboBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.txtLimitStr = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtReCode = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtKubun = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtTensu = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.btnTextSet = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.btnLimit = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.pnlTensuControl = New System.Windows.Forms.Panel
        Me.rdiTensuUnder = New System.Windows.Forms.RadioButton
        Me.rdiTensuOver = New System.Windows.Forms.RadioButton
        Me.rdiTensuMatch = New System.Windows.Forms.RadioButton
        Me.clbSyuList = New System.Windows.Forms.CheckedListBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.grpTenkenKekka.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.cmnuList.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.pnlTensuControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSetSaveAdminFolder)
        Me.GroupBox1.Controls.Add(Me.btnSetReadAdmin)
        Me.GroupBox1.Controls.Add(Me.btnSetSaveAdmin)
        Me.GroupBox1.Location = New System.Drawing.Point(108, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(164, 44)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " 共有設定"
        '
        'btnSetSaveAdminFolder
        '
        Me.btnSetSaveAdminFolder.BackColor = System.Drawing.SystemColors.Control
        Me.btnSetSaveAdminFolder.Location = New System.Drawing.Point(88, 16)
        Me.btnSetSaveAdminFolder.Name = "btnSetSaveAdminFolder"
        Me.btnSetSaveAdminFolder.Size = New System.Drawing.Size(68, 24)
        Me.btnSetSaveAdminFolder.TabIndex = 2
        Me.btnSetSaveAdminFolder.Text = "ﾌｫﾙﾀﾞ指定"
        Me.btnSetSaveAdminFolder.UseVisualStyleBackColor = False
        '
        'btnSetReadAdmin
        '
        Me.btnSetReadAdmin.BackColor = System.Drawing.SystemColors.Control
        Me.btnSetReadAdmin.Location = New System.Drawing.Point(8, 16)
        Me.btnSetReadAdmin.Name = "btnSetReadAdmin"
        Me.btnSetReadAdmin.Size = New System.Drawing.Size(40, 24)
        Me.btnSetReadAdmin.TabIndex = 0
        Me.btnSetReadAdmin.Text = "読込"
        Me.btnSetReadAdmin.UseVisualStyleBackColor = False
        '
        'btnSetSaveAdmin
        '
        Me.btnSetSaveAdmin.BackColor = System.Drawing.SystemColors.Control
        Me.btnSetSaveAdmin.Location = New System.Drawing.Point(48, 16)
        Me.btnSetSaveAdmin.Name = "btnSetSaveAdmin"
        Me.btnSetSaveAdmin.Size = New System.Drawing.Size(40, 24)
        Me.btnSetSaveAdmin.TabIndex = 1
        Me.btnSetSaveAdmin.Text = "保存"
        Me.btnSetSaveAdmin.UseVisualStyleBackColor = False
        '
        'btnSetRead
        '
        Me.btnSetRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnSetRead.Location = New System.Drawing.Point(8, 16)
        Me.btnSetRead.Name = "btnSetRead"
        Me.btnSetRead.Size = New System.Drawing.Size(40, 24)
        Me.btnSetRead.TabIndex = 0
        Me.btnSetRead.Text = "読込"
        Me.btnSetRead.UseVisualStyleBackColor = False
        '
        'btnSetSave
        '
        Me.btnSetSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSetSave.Location = New System.Drawing.Point(48, 16)
        Me.btnSetSave.Name = "btnSetSave"
        Me.btnSetSave.Size = New System.Drawing.Size(40, 24)
        Me.btnSetSave.TabIndex = 1
        Me.btnSetSave.Text = "保存"
        Me.btnSetSave.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.TabControl2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(280, 713)
        Me.Panel2.TabIndex = 0
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Location = New System.Drawing.Point(4, 84)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(272, 628)
        Me.TabControl2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl2.TabIndex = 2
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.GroupBox23)
        Me.TabPage6.Controls.Add(Me.GroupBox10)
        Me.TabPage6.Controls.Add(Me.GroupBox9)
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Controls.Add(Me.GroupBox29)
        Me.TabPage6.Controls.Add(Me.GroupBox26)
        Me.TabPage6.Controls.Add(Me.GroupBox3)
        Me.TabPage6.Controls.Add(Me.GroupBox2)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(264, 602)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "共通１"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.chkEditKarteID)
        Me.GroupBox23.Controls.Add(Me.txtKarteIDEd)
        Me.GroupBox23.Controls.Add(Me.Label44)
        Me.GroupBox23.Controls.Add(Me.txtKarteIDSt)
        Me.GroupBox23.Location = New System.Drawing.Point(0, 456)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(264, 62)
        Me.GroupBox23.TabIndex = 5
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = " カルテ番号範囲（数値のみ）"
        '
        'chkEditKarteID
        '
        Me.chkEditKarteID.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkEditKarteID.Location = New System.Drawing.Point(8, 42)
        Me.chkEditKarteID.Name = "chkEditKarteID"
        Me.chkEditKarteID.Size = New System.Drawing.Size(192, 16)
        Me.chkEditKarteID.TabIndex = 3
        Me.chkEditKarteID.Text = "加工したカルテ番号で指定する"
        '
        'txtKarteIDEd
        '
        Me.txtKarteIDEd.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKarteIDEd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKarteIDEd.Location = New System.Drawing.Point(144, 16)
        Me.txtKarteIDEd.MaxLength = 20
        Me.txtKarteIDEd.Name = "txtKarteIDEd"
        Me.txtKarteIDEd.Size = New System.Drawing.Size(112, 23)
        Me.txtKarteIDEd.TabIndex = 2
        Me.txtKarteIDEd.Text = "999999999999"
        Me.txtKarteIDEd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(122, 20)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(20, 16)
        Me.Label44.TabIndex = 1
        Me.Label44.Text = "～"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKarteIDSt
        '
        Me.txtKarteIDSt.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKarteIDSt.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKarteIDSt.Location = New System.Drawing.Point(8, 16)
        Me.txtKarteIDSt.MaxLength = 20
        Me.txtKarteIDSt.Name = "txtKarteIDSt"
        Me.txtKarteIDSt.Size = New System.Drawing.Size(112, 23)
        Me.txtKarteIDSt.TabIndex = 0
        Me.txtKarteIDSt.Text = "0"
        Me.txtKarteIDSt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label9)
        Me.GroupBox10.Controls.Add(Me.Label15)
        Me.GroupBox10.Controls.Add(Me.txtOldEd)
        Me.GroupBox10.Controls.Add(Me.txtOldSt)
        Me.GroupBox10.Controls.Add(Me.Label14)
        Me.GroupBox10.Location = New System.Drawing.Point(60, 528)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(204, 68)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = " 年齢範囲（省略不可）"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(192, 24)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "※誕生月診療の場合、診療日が誕生日前であっても誕生日後の年齢となります。"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(120, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 16)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "歳以下"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOldEd
        '
        Me.txtOldEd.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOldEd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtOldEd.Location = New System.Drawing.Point(84, 16)
        Me.txtOldEd.MaxLength = 3
        Me.txtOldEd.Name = "txtOldEd"
        Me.txtOldEd.Size = New System.Drawing.Size(36, 23)
        Me.txtOldEd.TabIndex = 2
        Me.txtOldEd.Text = "999"
        Me.txtOldEd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOldSt
        '
        Me.txtOldSt.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOldSt.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtOldSt.Location = New System.Drawing.Point(8, 16)
        Me.txtOldSt.MaxLength = 3
        Me.txtOldSt.Name = "txtOldSt"
        Me.txtOldSt.Size = New System.Drawing.Size(36, 23)
        Me.txtOldSt.TabIndex = 0
        Me.txtOldSt.Text = "0"
        Me.txtOldSt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(46, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 16)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "歳以上"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkFemale)
        Me.GroupBox9.Controls.Add(Me.chkMale)
        Me.GroupBox9.Location = New System.Drawing.Point(0, 528)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(52, 68)
        Me.GroupBox9.TabIndex = 6
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = " 性別 "
        '
        'chkFemale
        '
        Me.chkFemale.Location = New System.Drawing.Point(8, 40)
        Me.chkFemale.Name = "chkFemale"
        Me.chkFemale.Size = New System.Drawing.Size(32, 16)
        Me.chkFemale.TabIndex = 1
        Me.chkFemale.Text = "女"
        '
        'chkMale
        '
        Me.chkMale.Location = New System.Drawing.Point(8, 20)
        Me.chkMale.Name = "chkMale"
        Me.chkMale.Size = New System.Drawing.Size(32, 16)
        Me.chkMale.TabIndex = 0
        Me.chkMale.Text = "男"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkMisyu)
        Me.GroupBox6.Controls.Add(Me.chkTaisyoku)
        Me.GroupBox6.Controls.Add(Me.chkKourei)
        Me.GroupBox6.Controls.Add(Me.chkRoujin)
        Me.GroupBox6.Location = New System.Drawing.Point(0, 392)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(264, 54)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " 老人･高齢･退職･未就学（いずれか一致）"
        '
        'chkMisyu
        '
        Me.chkMisyu.Location = New System.Drawing.Point(8, 36)
        Me.chkMisyu.Name = "chkMisyu"
        Me.chkMisyu.Size = New System.Drawing.Size(240, 16)
        Me.chkMisyu.TabIndex = 3
        Me.chkMisyu.Text = "未就学（平成18年度改定以前三歳未満）"
        '
        'chkTaisyoku
        '
        Me.chkTaisyoku.Location = New System.Drawing.Point(208, 18)
        Me.chkTaisyoku.Name = "chkTaisyoku"
        Me.chkTaisyoku.Size = New System.Drawing.Size(48, 16)
        Me.chkTaisyoku.TabIndex = 2
        Me.chkTaisyoku.Text = "退職"
        '
        'chkKourei
        '
        Me.chkKourei.Location = New System.Drawing.Point(124, 18)
        Me.chkKourei.Name = "chkKourei"
        Me.chkKourei.Size = New System.Drawing.Size(84, 16)
        Me.chkKourei.TabIndex = 1
        Me.chkKourei.Text = "高齢受給者"
        '
        'chkRoujin
        '
        Me.chkRoujin.Location = New System.Drawing.Point(8, 18)
        Me.chkRoujin.Name = "chkRoujin"
        Me.chkRoujin.Size = New System.Drawing.Size(116, 16)
        Me.chkRoujin.TabIndex = 0
        Me.chkRoujin.Text = "後期高齢者･老人"
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.rdiKa2Multi)
        Me.GroupBox29.Controls.Add(Me.Label49)
        Me.GroupBox29.Controls.Add(Me.rdiKa2All)
        Me.GroupBox29.Controls.Add(Me.rdiKa2Main)
        Me.GroupBox29.Controls.Add(Me.btnKa2AllRelease)
        Me.GroupBox29.Controls.Add(Me.btnKa2AllSelect)
        Me.GroupBox29.Controls.Add(Me.clbKa2)
        Me.GroupBox29.Location = New System.Drawing.Point(0, 136)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(264, 248)
        Me.GroupBox29.TabIndex = 3
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = " 診療科 (22年度改定以降の場合はこちら)"
        '
        'rdiKa2Multi
        '
        Me.rdiKa2Multi.AutoSize = True
        Me.rdiKa2Multi.Location = New System.Drawing.Point(8, 160)
        Me.rdiKa2Multi.Name = "rdiKa2Multi"
        Me.rdiKa2Multi.Size = New System.Drawing.Size(95, 16)
        Me.rdiKa2Multi.TabIndex = 6
        Me.rdiKa2Multi.TabStop = True
        Me.rdiKa2Multi.Text = "複数の診療科"
        Me.ToolTip1.SetToolTip(Me.rdiKa2Multi, "指定した診療科を含め、診療科が２つ以上記録されている場合")
        Me.rdiKa2Multi.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.MistyRose
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label49.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.Location = New System.Drawing.Point(8, 178)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(248, 66)
        Me.Label49.TabIndex = 5
        Me.Label49.Text = "複数科受診患者(外来)の場合、主たる診療科のみをフィルタ条件の対象とするか、記録されているすべての科を対象とするか選択します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、リス" & _
            "トにない診療科をフィルタ条件に設定する場合は、予め、管理者が設定しておく必要があります。"
        '
        'rdiKa2All
        '
        Me.rdiKa2All.AutoSize = True
        Me.rdiKa2All.Location = New System.Drawing.Point(8, 142)
        Me.rdiKa2All.Name = "rdiKa2All"
        Me.rdiKa2All.Size = New System.Drawing.Size(119, 16)
        Me.rdiKa2All.TabIndex = 2
        Me.rdiKa2All.TabStop = True
        Me.rdiKa2All.Text = "いずれかの診療科"
        Me.ToolTip1.SetToolTip(Me.rdiKa2All, "指定した診療科が、記録される最大３つの診療科のいずれかに該当する場合")
        Me.rdiKa2All.UseVisualStyleBackColor = True
        '
        'rdiKa2Main
        '
        Me.rdiKa2Main.AutoSize = True
        Me.rdiKa2Main.Location = New System.Drawing.Point(8, 124)
        Me.rdiKa2Main.Name = "rdiKa2Main"
        Me.rdiKa2Main.Size = New System.Drawing.Size(95, 16)
        Me.rdiKa2Main.TabIndex = 1
        Me.rdiKa2Main.TabStop = True
        Me.rdiKa2Main.Text = "主たる診療科"
        Me.ToolTip1.SetToolTip(Me.rdiKa2Main, "指定した診療科が、主たる診療科として記録されている場合")
        Me.rdiKa2Main.UseVisualStyleBackColor = True
        '
        'btnKa2AllRelease
        '
        Me.btnKa2AllRelease.BackColor = System.Drawing.SystemColors.Control
        Me.btnKa2AllRelease.Location = New System.Drawing.Point(204, 122)
        Me.btnKa2AllRelease.Name = "btnKa2AllRelease"
        Me.btnKa2AllRelease.Size = New System.Drawing.Size(52, 24)
        Me.btnKa2AllRelease.TabIndex = 4
        Me.btnKa2AllRelease.Text = "全解除"
        Me.btnKa2AllRelease.UseVisualStyleBackColor = False
        '
        'btnKa2AllSelect
        '
        Me.btnKa2AllSelect.BackColor = System.Drawing.SystemColors.Control
        Me.btnKa2AllSelect.Location = New System.Drawing.Point(152, 122)
        Me.btnKa2AllSelect.Name = "btnKa2AllSelect"
        Me.btnKa2AllSelect.Size = New System.Drawing.Size(52, 24)
        Me.btnKa2AllSelect.TabIndex = 3
        Me.btnKa2AllSelect.Text = "全選択"
        Me.btnKa2AllSelect.UseVisualStyleBackColor = False
        '
        'clbKa2
        '
        Me.clbKa2.CheckOnClick = True
        Me.clbKa2.FormattingEnabled = True
        Me.clbKa2.Location = New System.Drawing.Point(8, 20)
        Me.clbKa2.Name = "clbKa2"
        Me.clbKa2.Size = New System.Drawing.Size(248, 102)
        Me.clbKa2.TabIndex = 0
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.cmbNyuGai)
        Me.GroupBox26.Location = New System.Drawing.Point(0, 72)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(96, 56)
        Me.GroupBox26.TabIndex = 1
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = " 入院・外来"
        '
        'cmbNyuGai
        '
        Me.cmbNyuGai.BackColor = System.Drawing.SystemColors.Control
        Me.cmbNyuGai.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNyuGai.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNyuGai.Items.AddRange(New Object() {"すべて", "入院･DPC", "外来", "入院出来高", "入院ＤＰＣ"})
        Me.cmbNyuGai.Location = New System.Drawing.Point(6, 24)
        Me.cmbNyuGai.MaxDropDownItems = 10
        Me.cmbNyuGai.Name = "cmbNyuGai"
        Me.cmbNyuGai.Size = New System.Drawing.Size(84, 20)
        Me.cmbNyuGai.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnKaAllRelease)
        Me.GroupBox3.Controls.Add(Me.btnKaAllSelect)
        Me.GroupBox3.Controls.Add(Me.clbKa)
        Me.GroupBox3.Location = New System.Drawing.Point(100, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(164, 120)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " 診療科 (20年度改定以前)"
        '
        'btnKaAllRelease
        '
        Me.btnKaAllRelease.BackColor = System.Drawing.SystemColors.Control
        Me.btnKaAllRelease.Location = New System.Drawing.Point(104, 94)
        Me.btnKaAllRelease.Name = "btnKaAllRelease"
        Me.btnKaAllRelease.Size = New System.Drawing.Size(52, 24)
        Me.btnKaAllRelease.TabIndex = 2
        Me.btnKaAllRelease.Text = "全解除"
        Me.btnKaAllRelease.UseVisualStyleBackColor = False
        '
        'btnKaAllSelect
        '
        Me.btnKaAllSelect.BackColor = System.Drawing.SystemColors.Control
        Me.btnKaAllSelect.Location = New System.Drawing.Point(52, 94)
        Me.btnKaAllSelect.Name = "btnKaAllSelect"
        Me.btnKaAllSelect.Size = New System.Drawing.Size(52, 24)
        Me.btnKaAllSelect.TabIndex = 1
        Me.btnKaAllSelect.Text = "全選択"
        Me.btnKaAllSelect.UseVisualStyleBackColor = False
        '
        'clbKa
        '
        Me.clbKa.CheckOnClick = True
        Me.clbKa.FormattingEnabled = True
        Me.clbKa.Location = New System.Drawing.Point(8, 20)
        Me.clbKa.Name = "clbKa"
        Me.clbKa.Size = New System.Drawing.Size(148, 74)
        Me.clbKa.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbSyahoKokuho)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(96, 56)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " 請求先 "
        '
        'cmbSyahoKokuho
        '
        Me.cmbSyahoKokuho.BackColor = System.Drawing.SystemColors.Control
        Me.cmbSyahoKokuho.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSyahoKokuho.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSyahoKokuho.Items.AddRange(New Object() {"すべて", "支払基金", "国保連"})
        Me.cmbSyahoKokuho.Location = New System.Drawing.Point(6, 24)
        Me.cmbSyahoKokuho.MaxDropDownItems = 10
        Me.cmbSyahoKokuho.Name = "cmbSyahoKokuho"
        Me.cmbSyahoKokuho.Size = New System.Drawing.Size(84, 21)
        Me.cmbSyahoKokuho.TabIndex = 0
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage9.Controls.Add(Me.GroupBox7)
        Me.TabPage9.Controls.Add(Me.GroupBox4)
        Me.TabPage9.Controls.Add(Me.GroupBox25)
        Me.TabPage9.Controls.Add(Me.GroupBox8)
        Me.TabPage9.Controls.Add(Me.GroupBox11)
        Me.TabPage9.Controls.Add(Me.GroupBox12)
        Me.TabPage9.Controls.Add(Me.GroupBox5)
        Me.TabPage9.Controls.Add(Me.GroupBox28)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(264, 602)
        Me.TabPage9.TabIndex = 3
        Me.TabPage9.Text = "共通２"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rdiHoMatch)
        Me.GroupBox7.Controls.Add(Me.rdiHoInclude)
        Me.GroupBox7.Controls.Add(Me.txtHo)
        Me.GroupBox7.Location = New System.Drawing.Point(0, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(156, 50)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = " 保険者番号 "
        '
        'rdiHoMatch
        '
        Me.rdiHoMatch.Location = New System.Drawing.Point(96, 32)
        Me.rdiHoMatch.Name = "rdiHoMatch"
        Me.rdiHoMatch.Size = New System.Drawing.Size(52, 16)
        Me.rdiHoMatch.TabIndex = 2
        Me.rdiHoMatch.Text = "一致"
        '
        'rdiHoInclude
        '
        Me.rdiHoInclude.Location = New System.Drawing.Point(96, 16)
        Me.rdiHoInclude.Name = "rdiHoInclude"
        Me.rdiHoInclude.Size = New System.Drawing.Size(52, 16)
        Me.rdiHoInclude.TabIndex = 1
        Me.rdiHoInclude.Text = "含む"
        '
        'txtHo
        '
        Me.txtHo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHo.Location = New System.Drawing.Point(8, 20)
        Me.txtHo.MaxLength = 8
        Me.txtHo.Name = "txtHo"
        Me.txtHo.Size = New System.Drawing.Size(80, 23)
        Me.txtHo.TabIndex = 0
        Me.txtHo.Text = "12345678"
        Me.txtHo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtKo2)
        Me.GroupBox4.Controls.Add(Me.txtKo1)
        Me.GroupBox4.Location = New System.Drawing.Point(164, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(100, 50)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " 公費法別番号 "
        '
        'txtKo2
        '
        Me.txtKo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKo2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKo2.Location = New System.Drawing.Point(52, 20)
        Me.txtKo2.MaxLength = 2
        Me.txtKo2.Name = "txtKo2"
        Me.txtKo2.Size = New System.Drawing.Size(40, 23)
        Me.txtKo2.TabIndex = 1
        Me.txtKo2.Text = "99"
        Me.txtKo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKo1
        '
        Me.txtKo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKo1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKo1.Location = New System.Drawing.Point(8, 20)
        Me.txtKo1.MaxLength = 2
        Me.txtKo1.Name = "txtKo1"
        Me.txtKo1.Size = New System.Drawing.Size(40, 23)
        Me.txtKo1.TabIndex = 0
        Me.txtKo1.Text = "99"
        Me.txtKo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.cmbTenken)
        Me.GroupBox25.Location = New System.Drawing.Point(180, 120)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(84, 36)
        Me.GroupBox25.TabIndex = 5
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "点検"
        '
        'cmbTenken
        '
        Me.cmbTenken.BackColor = System.Drawing.SystemColors.Control
        Me.cmbTenken.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTenken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTenken.Items.AddRange(New Object() {"すべて", "未点検", "点検済"})
        Me.cmbTenken.Location = New System.Drawing.Point(8, 13)
        Me.cmbTenken.MaxDropDownItems = 10
        Me.cmbTenken.Name = "cmbTenken"
        Me.cmbTenken.Size = New System.Drawing.Size(68, 20)
        Me.cmbTenken.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkNikkei)
        Me.GroupBox8.Controls.Add(Me.chkSyoki)
        Me.GroupBox8.Location = New System.Drawing.Point(0, 120)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(112, 36)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "詳記と日計表 "
        '
        'chkNikkei
        '
        Me.chkNikkei.Location = New System.Drawing.Point(60, 16)
        Me.chkNikkei.Name = "chkNikkei"
        Me.chkNikkei.Size = New System.Drawing.Size(48, 16)
        Me.chkNikkei.TabIndex = 1
        Me.chkNikkei.Text = "日計"
        '
        'chkSyoki
        '
        Me.chkSyoki.Location = New System.Drawing.Point(8, 16)
        Me.chkSyoki.Name = "chkSyoki"
        Me.chkSyoki.Size = New System.Drawing.Size(48, 16)
        Me.chkSyoki.TabIndex = 0
        Me.chkSyoki.Text = "詳記"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.chkMemo)
        Me.GroupBox11.Location = New System.Drawing.Point(116, 120)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(60, 36)
        Me.GroupBox11.TabIndex = 4
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = " メモ"
        '
        'chkMemo
        '
        Me.chkMemo.Location = New System.Drawing.Point(8, 16)
        Me.chkMemo.Name = "chkMemo"
        Me.chkMemo.Size = New System.Drawing.Size(48, 16)
        Me.chkMemo.TabIndex = 0
        Me.chkMemo.Text = "メモ"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label16)
        Me.GroupBox12.Controls.Add(Me.txtTenEd)
        Me.GroupBox12.Controls.Add(Me.Label8)
        Me.GroupBox12.Controls.Add(Me.txtTenSt)
        Me.GroupBox12.Location = New System.Drawing.Point(0, 68)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(264, 44)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = " 点数指定（省略不可）"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(212, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 16)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "点以下"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTenEd
        '
        Me.txtTenEd.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTenEd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTenEd.Location = New System.Drawing.Point(132, 16)
        Me.txtTenEd.MaxLength = 8
        Me.txtTenEd.Name = "txtTenEd"
        Me.txtTenEd.Size = New System.Drawing.Size(80, 23)
        Me.txtTenEd.TabIndex = 2
        Me.txtTenEd.Text = "99999999"
        Me.txtTenEd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(84, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "点以上"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTenSt
        '
        Me.txtTenSt.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTenSt.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTenSt.Location = New System.Drawing.Point(8, 16)
        Me.txtTenSt.MaxLength = 7
        Me.txtTenSt.Name = "txtTenSt"
        Me.txtTenSt.Size = New System.Drawing.Size(72, 23)
        Me.txtTenSt.TabIndex = 0
        Me.txtTenSt.Text = "0"
        Me.txtTenSt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.clbTokki)
        Me.GroupBox5.Controls.Add(Me.clbJiyuu)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Location = New System.Drawing.Point(0, 164)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(264, 112)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " 事由と特記（各３つまで・いずれか一致）"
        '
        'clbTokki
        '
        Me.clbTokki.CheckOnClick = True
        Me.clbTokki.FormattingEnabled = True
        Me.clbTokki.Location = New System.Drawing.Point(136, 34)
        Me.clbTokki.Name = "clbTokki"
        Me.clbTokki.Size = New System.Drawing.Size(120, 74)
        Me.clbTokki.TabIndex = 3
        '
        'clbJiyuu
        '
        Me.clbJiyuu.CheckOnClick = True
        Me.clbJiyuu.FormattingEnabled = True
        Me.clbJiyuu.Location = New System.Drawing.Point(8, 34)
        Me.clbJiyuu.Name = "clbJiyuu"
        Me.clbJiyuu.Size = New System.Drawing.Size(120, 74)
        Me.clbJiyuu.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(136, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 12)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "特記事項"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "職務上の事由"
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.chkHyojyunHutan4)
        Me.GroupBox28.Controls.Add(Me.chkHyojyunHutan3)
        Me.GroupBox28.Controls.Add(Me.chkHyojyunHutan2)
        Me.GroupBox28.Controls.Add(Me.chkHyojyunHutan1)
        Me.GroupBox28.Location = New System.Drawing.Point(0, 284)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(264, 88)
        Me.GroupBox28.TabIndex = 7
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = " 一部負担金・食事療養費標準負担額区分 "
        '
        'chkHyojyunHutan4
        '
        Me.chkHyojyunHutan4.Location = New System.Drawing.Point(8, 68)
        Me.chkHyojyunHutan4.Name = "chkHyojyunHutan4"
        Me.chkHyojyunHutan4.Size = New System.Drawing.Size(160, 16)
        Me.chkHyojyunHutan4.TabIndex = 3
        Me.chkHyojyunHutan4.Text = "４．低Ⅰ・老齢福祉年金"
        '
        'chkHyojyunHutan3
        '
        Me.chkHyojyunHutan3.Location = New System.Drawing.Point(8, 52)
        Me.chkHyojyunHutan3.Name = "chkHyojyunHutan3"
        Me.chkHyojyunHutan3.Size = New System.Drawing.Size(72, 16)
        Me.chkHyojyunHutan3.TabIndex = 2
        Me.chkHyojyunHutan3.Text = "３．低Ⅰ"
        '
        'chkHyojyunHutan2
        '
        Me.chkHyojyunHutan2.Location = New System.Drawing.Point(8, 36)
        Me.chkHyojyunHutan2.Name = "chkHyojyunHutan2"
        Me.chkHyojyunHutan2.Size = New System.Drawing.Size(136, 16)
        Me.chkHyojyunHutan2.TabIndex = 1
        Me.chkHyojyunHutan2.Text = "２．低Ⅱ・９０日超"
        '
        'chkHyojyunHutan1
        '
        Me.chkHyojyunHutan1.Location = New System.Drawing.Point(8, 20)
        Me.chkHyojyunHutan1.Name = "chkHyojyunHutan1"
        Me.chkHyojyunHutan1.Size = New System.Drawing.Size(148, 16)
        Me.chkHyojyunHutan1.TabIndex = 0
        Me.chkHyojyunHutan1.Text = "１．低Ⅱ・９０日以下"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.GroupBox27)
        Me.TabPage7.Controls.Add(Me.Label42)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(264, 602)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "ＤＰＣ"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.chkDPCNyuinKubun3)
        Me.GroupBox27.Controls.Add(Me.chkDPCNyuinKubun2)
        Me.GroupBox27.Controls.Add(Me.chkDPCNyuinKubun1)
        Me.GroupBox27.Location = New System.Drawing.Point(4, 8)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(256, 72)
        Me.GroupBox27.TabIndex = 0
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = " 予定・緊急入院区分 "
        '
        'chkDPCNyuinKubun3
        '
        Me.chkDPCNyuinKubun3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDPCNyuinKubun3.Location = New System.Drawing.Point(8, 40)
        Me.chkDPCNyuinKubun3.Name = "chkDPCNyuinKubun3"
        Me.chkDPCNyuinKubun3.Size = New System.Drawing.Size(240, 28)
        Me.chkDPCNyuinKubun3.TabIndex = 2
        Me.chkDPCNyuinKubun3.Text = "３．緊急入院（２以外の場合）（救急車又はドクターヘリ）"
        Me.chkDPCNyuinKubun3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'chkDPCNyuinKubun2
        '
        Me.chkDPCNyuinKubun2.Location = New System.Drawing.Point(112, 20)
        Me.chkDPCNyuinKubun2.Name = "chkDPCNyuinKubun2"
        Me.chkDPCNyuinKubun2.Size = New System.Drawing.Size(100, 16)
        Me.chkDPCNyuinKubun2.TabIndex = 1
        Me.chkDPCNyuinKubun2.Text = "２．緊急入院"
        '
        'chkDPCNyuinKubun1
        '
        Me.chkDPCNyuinKubun1.Location = New System.Drawing.Point(8, 20)
        Me.chkDPCNyuinKubun1.Name = "chkDPCNyuinKubun1"
        Me.chkDPCNyuinKubun1.Size = New System.Drawing.Size(100, 16)
        Me.chkDPCNyuinKubun1.TabIndex = 0
        Me.chkDPCNyuinKubun1.Text = "１．予定入院"
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.Location = New System.Drawing.Point(4, 584)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(236, 16)
        Me.Label42.TabIndex = 28
        Me.Label42.Text = "※ ＤＰＣに関する条件はＤＰＣレセプトのみ有効です。"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage8.Controls.Add(Me.grpTenkenKekka)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(264, 602)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "その他"
        '
        'grpTenkenKekka
        '
        Me.grpTenkenKekka.Controls.Add(Me.rdiTenkenKekkaNo)
        Me.grpTenkenKekka.Controls.Add(Me.rdiTenkenKekka)
        Me.grpTenkenKekka.Controls.Add(Me.rdiTenkenKekkaNasi)
        Me.grpTenkenKekka.Location = New System.Drawing.Point(4, 8)
        Me.grpTenkenKekka.Name = "grpTenkenKekka"
        Me.grpTenkenKekka.Size = New System.Drawing.Size(256, 36)
        Me.grpTenkenKekka.TabIndex = 0
        Me.grpTenkenKekka.TabStop = False
        Me.grpTenkenKekka.Text = " レセプト点検システムの点検結果の有無 "
        '
        'rdiTenkenKekkaNo
        '
        Me.rdiTenkenKekkaNo.AutoSize = True
        Me.rdiTenkenKekkaNo.Location = New System.Drawing.Point(160, 16)
        Me.rdiTenkenKekkaNo.Name = "rdiTenkenKekkaNo"
        Me.rdiTenkenKekkaNo.Size = New System.Drawing.Size(71, 16)
        Me.rdiTenkenKekkaNo.TabIndex = 2
        Me.rdiTenkenKekkaNo.TabStop = True
        Me.rdiTenkenKekkaNo.Text = "結果なし"
        Me.rdiTenkenKekkaNo.UseVisualStyleBackColor = True
        '
        'rdiTenkenKekka
        '
        Me.rdiTenkenKekka.AutoSize = True
        Me.rdiTenkenKekka.Location = New System.Drawing.Point(84, 16)
        Me.rdiTenkenKekka.Name = "rdiTenkenKekka"
        Me.rdiTenkenKekka.Size = New System.Drawing.Size(71, 16)
        Me.rdiTenkenKekka.TabIndex = 1
        Me.rdiTenkenKekka.TabStop = True
        Me.rdiTenkenKekka.Text = "結果あり"
        Me.rdiTenkenKekka.UseVisualStyleBackColor = True
        '
        'rdiTenkenKekkaNasi
        '
        Me.rdiTenkenKekkaNasi.AutoSize = True
        Me.rdiTenkenKekkaNasi.Location = New System.Drawing.Point(8, 16)
        Me.rdiTenkenKekkaNasi.Name = "rdiTenkenKekkaNasi"
        Me.rdiTenkenKekkaNasi.Size = New System.Drawing.Size(71, 16)
        Me.rdiTenkenKekkaNasi.TabIndex = 0
        Me.rdiTenkenKekkaNasi.TabStop = True
        Me.rdiTenkenKekkaNasi.Text = "関係なし"
        Me.rdiTenkenKekkaNasi.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(282, 26)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "基本条件"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.GroupBox24)
        Me.Panel4.Controls.Add(Me.GroupBox1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(280, 56)
        Me.Panel4.TabIndex = 0
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.btnSetRead)
        Me.GroupBox24.Controls.Add(Me.btnSetSave)
        Me.GroupBox24.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(96, 44)
        Me.GroupBox24.TabIndex = 0
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "ユーザー設定"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmbFilterTanni)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(280, 678)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(728, 35)
        Me.Panel1.TabIndex = 2
        '
        'cmbFilterTanni
        '
        Me.cmbFilterTanni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilterTanni.FormattingEnabled = True
        Me.cmbFilterTanni.Items.AddRange(New Object() {"レセプト単位", "患者単位", "患者・月単位"})
        Me.cmbFilterTanni.Location = New System.Drawing.Point(68, 8)
        Me.cmbFilterTanni.Name = "cmbFilterTanni"
        Me.cmbFilterTanni.Size = New System.Drawing.Size(112, 20)
        Me.cmbFilterTanni.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(192, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(296, 24)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "※患者及び患者月単位は診療内容条件指定の場合有効です" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※レセプト単位以外では" & _
            "リスト保存してご利用する事をお勧めします"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "フィルタ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "設定単位"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Controls.Add(Me.btnCancel)
        Me.Panel5.Controls.Add(Me.btnClear)
        Me.Panel5.Controls.Add(Me.btnSet)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(494, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(234, 35)
        Me.Panel5.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Location = New System.Drawing.Point(152, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(76, 28)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnClear.Location = New System.Drawing.Point(96, 4)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(52, 28)
        Me.btnClear.TabIndex = 1
        Me.btnClear.Text = "クリア"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnSet
        '
        Me.btnSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnSet.Location = New System.Drawing.Point(4, 4)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(88, 28)
        Me.btnSet.TabIndex = 0
        Me.btnSet.Text = "フィルタ設定"
        Me.btnSet.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label51)
        Me.Panel3.Controls.Add(Me.txtTextStr)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.btnClearInput)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.lsvSelectList)
        Me.Panel3.Controls.Add(Me.TabControl1)
        Me.Panel3.Controls.Add(Me.btnSelectAll)
        Me.Panel3.Controls.Add(Me.btnSelectSet)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.cmbSyu)
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Controls.Add(Me.txtLimitStr)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.txtReCode)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.txtKubun)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.txtTensu)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.btnTextSet)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.btnLimit)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.pnlTensuControl)
        Me.Panel3.Controls.Add(Me.clbSyuList)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(280, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(728, 678)
        Me.Panel3.TabIndex = 1
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label51.Location = New System.Drawing.Point(616, 152)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(108, 16)
        Me.Label51.TabIndex = 28
        Me.Label51.Text = "※ <NOT>で含まない。"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label51, "【<NOT>（半角文字）を付ける含まない検索】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　文字列○○を含み、○○を含" & _
                "まないような設定ができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　（例：脳梗塞の確定病名のみを抽出したい場合。）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　→ 脳" & _
                "梗塞　<NOT>疑い")
        '
        'txtTextStr
        '
        Me.txtTextStr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTextStr.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTextStr.Location = New System.Drawing.Point(428, 132)
        Me.txtTextStr.Name = "txtTextStr"
        Me.txtTextStr.Size = New System.Drawing.Size(216, 20)
        Me.txtTextStr.TabIndex = 17
        Me.txtTextStr.Text = "TextBox2"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(188, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(256, 16)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "※傷病名の文字列検索は修飾語も検索対象となります。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClearInput
        '
        Me.btnClearInput.BackColor = System.Drawing.SystemColors.Control
        Me.btnClearInput.Location = New System.Drawing.Point(572, 96)
        Me.btnClearInput.Name = "btnClearInput"
        Me.btnClearInput.Size = New System.Drawing.Size(72, 20)
        Me.btnClearInput.TabIndex = 26
        Me.btnClearInput.TabStop = False
        Me.btnClearInput.Text = "クリア"
        Me.btnClearInput.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(448, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(164, 16)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "※スペース区切りで複数指定可能。"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsvSelectList
        '
        Me.lsvSelectList.ContextMenuStrip = Me.cmnuList
        Me.lsvSelectList.FullRowSelect = True
        Me.lsvSelectList.GridLines = True
        Me.lsvSelectList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvSelectList.HideSelection = False
        Me.lsvSelectList.Location = New System.Drawing.Point(8, 172)
        Me.lsvSelectList.Name = "lsvSelectList"
        Me.lsvSelectList.Size = New System.Drawing.Size(712, 184)
        Me.lsvSelectList.TabIndex = 20
        Me.lsvSelectList.UseCompatibleStateImageBehavior = False
        Me.lsvSelectList.View = System.Windows.Forms.View.Details
        '
        'cmnuList
        '
        Me.cmnuList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuListCodeCopy, Me.cmnuListContentsCopy})
        Me.cmnuList.Name = "cmnuList"
        Me.cmnuList.Size = New System.Drawing.Size(124, 48)
        '
        'cmnuListCodeCopy
        '
        Me.cmnuListCodeCopy.Name = "cmnuListCodeCopy"
        Me.cmnuListCodeCopy.Size = New System.Drawing.Size(123, 22)
        Me.cmnuListCodeCopy.Text = "コードコピー"
        '
        'cmnuListContentsCopy
        '
        Me.cmnuListContentsCopy.Name = "cmnuListContentsCopy"
        Me.cmnuListContentsCopy.Size = New System.Drawing.Size(123, 22)
        Me.cmnuListContentsCopy.Text = "内容コピー"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(8, 388)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(714, 288)
        Me.TabControl1.TabIndex = 24
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.btnAllDelete1)
        Me.TabPage1.Controls.Add(Me.btnSelectDelete1)
        Me.TabPage1.Controls.Add(Me.lsvJyokenList1)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.GroupBox14)
        Me.TabPage1.Controls.Add(Me.GroupBox13)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(706, 262)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "条件１"
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(192, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(508, 12)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "※診療行為・医薬品・医療材料については、リストの項目をクリックすると数量条件等を指定する" & _
            "ことが出来ます。"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(456, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "※条件は１～５までの条件毎に必要な項目分登録できますが、多すぎると抽出に時間がかかり" & _
            "ます。"
        '
        'btnAllDelete1
        '
        Me.btnAllDelete1.BackColor = System.Drawing.SystemColors.Control
        Me.btnAllDelete1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllDelete1.Location = New System.Drawing.Point(624, 233)
        Me.btnAllDelete1.Name = "btnAllDelete1"
        Me.btnAllDelete1.Size = New System.Drawing.Size(76, 25)
        Me.btnAllDelete1.TabIndex = 5
        Me.btnAllDelete1.Text = "全項目削除"
        Me.btnAllDelete1.UseVisualStyleBackColor = False
        '
        'btnSelectDelete1
        '
        Me.btnSelectDelete1.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectDelete1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelectDelete1.Location = New System.Drawing.Point(536, 233)
        Me.btnSelectDelete1.Name = "btnSelectDelete1"
        Me.btnSelectDelete1.Size = New System.Drawing.Size(88, 25)
        Me.btnSelectDelete1.TabIndex = 4
        Me.btnSelectDelete1.Text = "選択項目削除"
        Me.btnSelectDelete1.UseVisualStyleBackColor = False
        '
        'lsvJyokenList1
        '
        Me.lsvJyokenList1.FullRowSelect = True
        Me.lsvJyokenList1.GridLines = True
        Me.lsvJyokenList1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvJyokenList1.HideSelection = False
        Me.lsvJyokenList1.Location = New System.Drawing.Point(4, 96)
        Me.lsvJyokenList1.Name = "lsvJyokenList1"
        Me.lsvJyokenList1.Size = New System.Drawing.Size(696, 135)
        Me.lsvJyokenList1.TabIndex = 3
        Me.lsvJyokenList1.UseCompatibleStateImageBehavior = False
        Me.lsvJyokenList1.View = System.Windows.Forms.View.Details
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 80)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(68, 16)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "条件リスト"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.chkExceedDay1)
        Me.GroupBox14.Controls.Add(Me.btnRegist1)
        Me.GroupBox14.Controls.Add(Me.cmbRyoHantei1)
        Me.GroupBox14.Controls.Add(Me.txtSouRyo1)
        Me.GroupBox14.Controls.Add(Me.Label29)
        Me.GroupBox14.Controls.Add(Me.txtSuu1)
        Me.GroupBox14.Controls.Add(Me.Label28)
        Me.GroupBox14.Controls.Add(Me.txtRyo1)
        Me.GroupBox14.Controls.Add(Me.Label27)
        Me.GroupBox14.Controls.Add(Me.lblItemName1)
        Me.GroupBox14.Controls.Add(Me.Label26)
        Me.GroupBox14.Location = New System.Drawing.Point(188, 4)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(512, 68)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = " 数量条件等の指定（診療行為・医薬品・医療材料のみ指定可）"
        '
        'chkExceedDay1
        '
        Me.chkExceedDay1.Location = New System.Drawing.Point(356, 20)
        Me.chkExceedDay1.Name = "chkExceedDay1"
        Me.chkExceedDay1.Size = New System.Drawing.Size(156, 16)
        Me.chkExceedDay1.TabIndex = 2
        Me.chkExceedDay1.Text = "回数が日数を超えるもの(診療)"
        '
        'btnRegist1
        '
        Me.btnRegist1.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegist1.Location = New System.Drawing.Point(440, 38)
        Me.btnRegist1.Name = "btnRegist1"
        Me.btnRegist1.Size = New System.Drawing.Size(68, 25)
        Me.btnRegist1.TabIndex = 10
        Me.btnRegist1.Text = "更新"
        Me.btnRegist1.UseVisualStyleBackColor = False
        '
        'cmbRyoHantei1
        '
        Me.cmbRyoHantei1.BackColor = System.Drawing.SystemColors.Control
        Me.cmbRyoHantei1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRyoHantei1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbRyoHantei1.Items.AddRange(New Object() {"等しい", "以上", "以下"})
        Me.cmbRyoHantei1.Location = New System.Drawing.Point(364, 40)
        Me.cmbRyoHantei1.MaxDropDownItems = 10
        Me.cmbRyoHantei1.Name = "cmbRyoHantei1"
        Me.cmbRyoHantei1.Size = New System.Drawing.Size(72, 21)
        Me.cmbRyoHantei1.TabIndex = 9
        '
        'txtSouRyo1
        '
        Me.txtSouRyo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSouRyo1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSouRyo1.Location = New System.Drawing.Point(300, 40)
        Me.txtSouRyo1.MaxLength = 10
        Me.txtSouRyo1.Name = "txtSouRyo1"
        Me.txtSouRyo1.Size = New System.Drawing.Size(60, 20)
        Me.txtSouRyo1.TabIndex = 8
        Me.txtSouRyo1.Text = "9999.99"
        Me.txtSouRyo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(268, 44)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 12)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "総量"
        '
        'txtSuu1
        '
        Me.txtSuu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSuu1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuu1.Location = New System.Drawing.Point(204, 40)
        Me.txtSuu1.MaxLength = 10
        Me.txtSuu1.Name = "txtSuu1"
        Me.txtSuu1.Size = New System.Drawing.Size(56, 20)
        Me.txtSuu1.TabIndex = 6
        Me.txtSuu1.Text = "9999.99"
        Me.txtSuu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(144, 44)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 12)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "回数･日数"
        '
        'txtRyo1
        '
        Me.txtRyo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRyo1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRyo1.Location = New System.Drawing.Point(80, 40)
        Me.txtRyo1.MaxLength = 10
        Me.txtRyo1.Name = "txtRyo1"
        Me.txtRyo1.Size = New System.Drawing.Size(56, 20)
        Me.txtRyo1.TabIndex = 4
        Me.txtRyo1.Text = "9999.99"
        Me.txtRyo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 44)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(72, 12)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "数量･使用量"
        '
        'lblItemName1
        '
        Me.lblItemName1.AutoEllipsis = True
        Me.lblItemName1.Location = New System.Drawing.Point(48, 22)
        Me.lblItemName1.Name = "lblItemName1"
        Me.lblItemName1.Size = New System.Drawing.Size(300, 12)
        Me.lblItemName1.TabIndex = 1
        Me.lblItemName1.Text = "診療行為や薬剤名など"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(44, 12)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "名称："
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.lblNavi1)
        Me.GroupBox13.Controls.Add(Me.Panel7)
        Me.GroupBox13.Controls.Add(Me.rdiOr1)
        Me.GroupBox13.Controls.Add(Me.rdiAnd1)
        Me.GroupBox13.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(176, 68)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = " 条件１の抽出は．．． "
        '
        'lblNavi1
        '
        Me.lblNavi1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNavi1.Location = New System.Drawing.Point(6, 52)
        Me.lblNavi1.Name = "lblNavi1"
        Me.lblNavi1.Size = New System.Drawing.Size(168, 12)
        Me.lblNavi1.TabIndex = 3
        Me.lblNavi1.Text = "※条件リストのどれか不一致で抽出。"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.chkUnMatch1)
        Me.Panel7.Location = New System.Drawing.Point(104, 20)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(68, 23)
        Me.Panel7.TabIndex = 2
        '
        'chkUnMatch1
        '
        Me.chkUnMatch1.Location = New System.Drawing.Point(5, 4)
        Me.chkUnMatch1.Name = "chkUnMatch1"
        Me.chkUnMatch1.Size = New System.Drawing.Size(60, 16)
        Me.chkUnMatch1.TabIndex = 0
        Me.chkUnMatch1.Text = "不一致"
        '
        'rdiOr1
        '
        Me.rdiOr1.Checked = True
        Me.rdiOr1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiOr1.Location = New System.Drawing.Point(8, 16)
        Me.rdiOr1.Name = "rdiOr1"
        Me.rdiOr1.Size = New System.Drawing.Size(96, 16)
        Me.rdiOr1.TabIndex = 0
        Me.rdiOr1.TabStop = True
        Me.rdiOr1.Text = "いずれか一致"
        '
        'rdiAnd1
        '
        Me.rdiAnd1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiAnd1.Location = New System.Drawing.Point(8, 32)
        Me.rdiAnd1.Name = "rdiAnd1"
        Me.rdiAnd1.Size = New System.Drawing.Size(84, 16)
        Me.rdiAnd1.TabIndex = 1
        Me.rdiAnd1.Text = "すべて一致"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.btnAllDelete2)
        Me.TabPage2.Controls.Add(Me.btnSelectDelete2)
        Me.TabPage2.Controls.Add(Me.lsvJyokenList2)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.GroupBox15)
        Me.TabPage2.Controls.Add(Me.GroupBox16)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(706, 262)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "条件２"
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 244)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(504, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "※複雑な条件を指定する場合は、条件１から順に登録してください。間が空くとそれ以降の条件は無効となります。"
        '
        'btnAllDelete2
        '
        Me.btnAllDelete2.BackColor = System.Drawing.SystemColors.Control
        Me.btnAllDelete2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllDelete2.Location = New System.Drawing.Point(624, 233)
        Me.btnAllDelete2.Name = "btnAllDelete2"
        Me.btnAllDelete2.Size = New System.Drawing.Size(76, 25)
        Me.btnAllDelete2.TabIndex = 5
        Me.btnAllDelete2.Text = "全項目削除"
        Me.btnAllDelete2.UseVisualStyleBackColor = False
        '
        'btnSelectDelete2
        '
        Me.btnSelectDelete2.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectDelete2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelectDelete2.Location = New System.Drawing.Point(536, 233)
        Me.btnSelectDelete2.Name = "btnSelectDelete2"
        Me.btnSelectDelete2.Size = New System.Drawing.Size(88, 25)
        Me.btnSelectDelete2.TabIndex = 4
        Me.btnSelectDelete2.Text = "選択項目削除"
        Me.btnSelectDelete2.UseVisualStyleBackColor = False
        '
        'lsvJyokenList2
        '
        Me.lsvJyokenList2.FullRowSelect = True
        Me.lsvJyokenList2.GridLines = True
        Me.lsvJyokenList2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvJyokenList2.HideSelection = False
        Me.lsvJyokenList2.Location = New System.Drawing.Point(4, 96)
        Me.lsvJyokenList2.Name = "lsvJyokenList2"
        Me.lsvJyokenList2.Size = New System.Drawing.Size(696, 135)
        Me.lsvJyokenList2.TabIndex = 3
        Me.lsvJyokenList2.UseCompatibleStateImageBehavior = False
        Me.lsvJyokenList2.View = System.Windows.Forms.View.Details
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 80)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(68, 16)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "条件リスト"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.chkExceedDay2)
        Me.GroupBox15.Controls.Add(Me.btnRegist2)
        Me.GroupBox15.Controls.Add(Me.cmbRyoHantei2)
        Me.GroupBox15.Controls.Add(Me.txtSouRyo2)
        Me.GroupBox15.Controls.Add(Me.Label32)
        Me.GroupBox15.Controls.Add(Me.txtSuu2)
        Me.GroupBox15.Controls.Add(Me.Label33)
        Me.GroupBox15.Controls.Add(Me.txtRyo2)
        Me.GroupBox15.Controls.Add(Me.Label34)
        Me.GroupBox15.Controls.Add(Me.lblItemName2)
        Me.GroupBox15.Controls.Add(Me.Label36)
        Me.GroupBox15.Location = New System.Drawing.Point(188, 4)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(512, 68)
        Me.GroupBox15.TabIndex = 1
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = " 数量条件等の指定（診療行為・医薬品・医療材料のみ指定可）"
        '
        'chkExceedDay2
        '
        Me.chkExceedDay2.Location = New System.Drawing.Point(356, 20)
        Me.chkExceedDay2.Name = "chkExceedDay2"
        Me.chkExceedDay2.Size = New System.Drawing.Size(156, 16)
        Me.chkExceedDay2.TabIndex = 2
        Me.chkExceedDay2.Text = "回数が日数を超えるもの"
        '
        'btnRegist2
        '
        Me.btnRegist2.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegist2.Location = New System.Drawing.Point(440, 38)
        Me.btnRegist2.Name = "btnRegist2"
        Me.btnRegist2.Size = New System.Drawing.Size(68, 25)
        Me.btnRegist2.TabIndex = 10
        Me.btnRegist2.Text = "更新"
        Me.btnRegist2.UseVisualStyleBackColor = False
        '
        'cmbRyoHantei2
        '
        Me.cmbRyoHantei2.BackColor = System.Drawing.SystemColors.Control
        Me.cmbRyoHantei2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRyoHantei2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbRyoHantei2.Items.AddRange(New Object() {"等しい", "以上", "以下"})
        Me.cmbRyoHantei2.Location = New System.Drawing.Point(364, 40)
        Me.cmbRyoHantei2.MaxDropDownItems = 10
        Me.cmbRyoHantei2.Name = "cmbRyoHantei2"
        Me.cmbRyoHantei2.Size = New System.Drawing.Size(72, 21)
        Me.cmbRyoHantei2.TabIndex = 9
        '
        'txtSouRyo2
        '
        Me.txtSouRyo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSouRyo2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSouRyo2.Location = New System.Drawing.Point(300, 40)
        Me.txtSouRyo2.MaxLength = 10
        Me.txtSouRyo2.Name = "txtSouRyo2"
        Me.txtSouRyo2.Size = New System.Drawing.Size(60, 20)
        Me.txtSouRyo2.TabIndex = 8
        Me.txtSouRyo2.Text = "9999.99"
        Me.txtSouRyo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(268, 44)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(32, 12)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "総量"
        '
        'txtSuu2
        '
        Me.txtSuu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSuu2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuu2.Location = New System.Drawing.Point(204, 40)
        Me.txtSuu2.MaxLength = 10
        Me.txtSuu2.Name = "txtSuu2"
        Me.txtSuu2.Size = New System.Drawing.Size(56, 20)
        Me.txtSuu2.TabIndex = 6
        Me.txtSuu2.Text = "9999.99"
        Me.txtSuu2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(144, 44)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(60, 12)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "回数･日数"
        '
        'txtRyo2
        '
        Me.txtRyo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRyo2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRyo2.Location = New System.Drawing.Point(80, 40)
        Me.txtRyo2.MaxLength = 10
        Me.txtRyo2.Name = "txtRyo2"
        Me.txtRyo2.Size = New System.Drawing.Size(56, 20)
        Me.txtRyo2.TabIndex = 4
        Me.txtRyo2.Text = "9999.99"
        Me.txtRyo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(8, 44)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(72, 12)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "数量･使用量"
        '
        'lblItemName2
        '
        Me.lblItemName2.Location = New System.Drawing.Point(48, 22)
        Me.lblItemName2.Name = "lblItemName2"
        Me.lblItemName2.Size = New System.Drawing.Size(300, 12)
        Me.lblItemName2.TabIndex = 1
        Me.lblItemName2.Text = "診療行為や薬剤名など"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(8, 22)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(44, 12)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "名称："
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.lblNavi2)
        Me.GroupBox16.Controls.Add(Me.Panel8)
        Me.GroupBox16.Controls.Add(Me.rdiOr2)
        Me.GroupBox16.Controls.Add(Me.rdiAnd2)
        Me.GroupBox16.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(176, 68)
        Me.GroupBox16.TabIndex = 0
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = " 条件２の抽出は．．． "
        '
        'lblNavi2
        '
        Me.lblNavi2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNavi2.Location = New System.Drawing.Point(6, 52)
        Me.lblNavi2.Name = "lblNavi2"
        Me.lblNavi2.Size = New System.Drawing.Size(168, 12)
        Me.lblNavi2.TabIndex = 3
        Me.lblNavi2.Text = "※条件リストのどれか一致で抽出。"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.chkUnMatch2)
        Me.Panel8.Location = New System.Drawing.Point(104, 20)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(68, 23)
        Me.Panel8.TabIndex = 2
        '
        'chkUnMatch2
        '
        Me.chkUnMatch2.Location = New System.Drawing.Point(5, 4)
        Me.chkUnMatch2.Name = "chkUnMatch2"
        Me.chkUnMatch2.Size = New System.Drawing.Size(60, 16)
        Me.chkUnMatch2.TabIndex = 0
        Me.chkUnMatch2.Text = "不一致"
        '
        'rdiOr2
        '
        Me.rdiOr2.Checked = True
        Me.rdiOr2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiOr2.Location = New System.Drawing.Point(8, 16)
        Me.rdiOr2.Name = "rdiOr2"
        Me.rdiOr2.Size = New System.Drawing.Size(96, 16)
        Me.rdiOr2.TabIndex = 0
        Me.rdiOr2.TabStop = True
        Me.rdiOr2.Text = "いずれか一致"
        '
        'rdiAnd2
        '
        Me.rdiAnd2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiAnd2.Location = New System.Drawing.Point(8, 32)
        Me.rdiAnd2.Name = "rdiAnd2"
        Me.rdiAnd2.Size = New System.Drawing.Size(84, 16)
        Me.rdiAnd2.TabIndex = 1
        Me.rdiAnd2.Text = "すべて一致"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.btnAllDelete3)
        Me.TabPage3.Controls.Add(Me.btnSelectDelete3)
        Me.TabPage3.Controls.Add(Me.lsvJyokenList3)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.GroupBox17)
        Me.TabPage3.Controls.Add(Me.GroupBox18)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(706, 262)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "条件３"
        '
        'Label13
        '
        Me.Label13.AutoEllipsis = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 244)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(504, 12)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "※複雑な条件を指定する場合は、条件１から順に登録してください。間が空くとそれ以降の条" & _
            "件は無効となります。"
        '
        'btnAllDelete3
        '
        Me.btnAllDelete3.BackColor = System.Drawing.SystemColors.Control
        Me.btnAllDelete3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllDelete3.Location = New System.Drawing.Point(624, 233)
        Me.btnAllDelete3.Name = "btnAllDelete3"
        Me.btnAllDelete3.Size = New System.Drawing.Size(76, 25)
        Me.btnAllDelete3.TabIndex = 5
        Me.btnAllDelete3.Text = "全項目削除"
        Me.btnAllDelete3.UseVisualStyleBackColor = False
        '
        'btnSelectDelete3
        '
        Me.btnSelectDelete3.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectDelete3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelectDelete3.Location = New System.Drawing.Point(536, 233)
        Me.btnSelectDelete3.Name = "btnSelectDelete3"
        Me.btnSelectDelete3.Size = New System.Drawing.Size(88, 25)
        Me.btnSelectDelete3.TabIndex = 4
        Me.btnSelectDelete3.Text = "選択項目削除"
        Me.btnSelectDelete3.UseVisualStyleBackColor = False
        '
        'lsvJyokenList3
        '
        Me.lsvJyokenList3.FullRowSelect = True
        Me.lsvJyokenList3.GridLines = True
        Me.lsvJyokenList3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvJyokenList3.HideSelection = False
        Me.lsvJyokenList3.Location = New System.Drawing.Point(4, 96)
        Me.lsvJyokenList3.Name = "lsvJyokenList3"
        Me.lsvJyokenList3.Size = New System.Drawing.Size(696, 135)
        Me.lsvJyokenList3.TabIndex = 3
        Me.lsvJyokenList3.UseCompatibleStateImageBehavior = False
        Me.lsvJyokenList3.View = System.Windows.Forms.View.Details
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(8, 80)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(68, 16)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "条件リスト"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.chkExceedDay3)
        Me.GroupBox17.Controls.Add(Me.btnRegist3)
        Me.GroupBox17.Controls.Add(Me.cmbRyoHantei3)
        Me.GroupBox17.Controls.Add(Me.txtSouRyo3)
        Me.GroupBox17.Controls.Add(Me.Label39)
        Me.GroupBox17.Controls.Add(Me.txtSuu3)
        Me.GroupBox17.Controls.Add(Me.Label40)
        Me.GroupBox17.Controls.Add(Me.txtRyo3)
        Me.GroupBox17.Controls.Add(Me.Label41)
        Me.GroupBox17.Controls.Add(Me.lblItemName3)
        Me.GroupBox17.Controls.Add(Me.Label43)
        Me.GroupBox17.Location = New System.Drawing.Point(188, 4)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(512, 68)
        Me.GroupBox17.TabIndex = 1
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = " 数量条件等の指定（診療行為・医薬品・医療材料のみ指定可）"
        '
        'chkExceedDay3
        '
        Me.chkExceedDay3.Location = New System.Drawing.Point(356, 20)
        Me.chkExceedDay3.Name = "chkExceedDay3"
        Me.chkExceedDay3.Size = New System.Drawing.Size(156, 16)
        Me.chkExceedDay3.TabIndex = 2
        Me.chkExceedDay3.Text = "回数が日数を超えるもの"
        '
        'btnRegist3
        '
        Me.btnRegist3.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegist3.Location = New System.Drawing.Point(440, 38)
        Me.btnRegist3.Name = "btnRegist3"
        Me.btnRegist3.Size = New System.Drawing.Size(68, 25)
        Me.btnRegist3.TabIndex = 10
        Me.btnRegist3.Text = "更新"
        Me.btnRegist3.UseVisualStyleBackColor = False
        '
        'cmbRyoHantei3
        '
        Me.cmbRyoHantei3.BackColor = System.Drawing.SystemColors.Control
        Me.cmbRyoHantei3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRyoHantei3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbRyoHantei3.Items.AddRange(New Object() {"等しい", "以上", "以下"})
        Me.cmbRyoHantei3.Location = New System.Drawing.Point(364, 40)
        Me.cmbRyoHantei3.MaxDropDownItems = 10
        Me.cmbRyoHantei3.Name = "cmbRyoHantei3"
        Me.cmbRyoHantei3.Size = New System.Drawing.Size(72, 21)
        Me.cmbRyoHantei3.TabIndex = 9
        '
        'txtSouRyo3
        '
        Me.txtSouRyo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSouRyo3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSouRyo3.Location = New System.Drawing.Point(300, 40)
        Me.txtSouRyo3.MaxLength = 10
        Me.txtSouRyo3.Name = "txtSouRyo3"
        Me.txtSouRyo3.Size = New System.Drawing.Size(60, 20)
        Me.txtSouRyo3.TabIndex = 8
        Me.txtSouRyo3.Text = "9999.99"
        Me.txtSouRyo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(268, 44)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 12)
        Me.Label39.TabIndex = 7
        Me.Label39.Text = "総量"
        '
        'txtSuu3
        '
        Me.txtSuu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSuu3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuu3.Location = New System.Drawing.Point(204, 40)
        Me.txtSuu3.MaxLength = 10
        Me.txtSuu3.Name = "txtSuu3"
        Me.txtSuu3.Size = New System.Drawing.Size(56, 20)
        Me.txtSuu3.TabIndex = 6
        Me.txtSuu3.Text = "9999.99"
        Me.txtSuu3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(144, 44)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(60, 12)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "回数･日数"
        '
        'txtRyo3
        '
        Me.txtRyo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRyo3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRyo3.Location = New System.Drawing.Point(80, 40)
        Me.txtRyo3.MaxLength = 10
        Me.txtRyo3.Name = "txtRyo3"
        Me.txtRyo3.Size = New System.Drawing.Size(56, 20)
        Me.txtRyo3.TabIndex = 4
        Me.txtRyo3.Text = "9999.99"
        Me.txtRyo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(8, 44)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(72, 12)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "数量･使用量"
        '
        'lblItemName3
        '
        Me.lblItemName3.Location = New System.Drawing.Point(48, 22)
        Me.lblItemName3.Name = "lblItemName3"
        Me.lblItemName3.Size = New System.Drawing.Size(300, 12)
        Me.lblItemName3.TabIndex = 1
        Me.lblItemName3.Text = "診療行為や薬剤名など"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(8, 22)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(44, 12)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "名称："
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.lblNavi3)
        Me.GroupBox18.Controls.Add(Me.Panel9)
        Me.GroupBox18.Controls.Add(Me.rdiOr3)
        Me.GroupBox18.Controls.Add(Me.rdiAnd3)
        Me.GroupBox18.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(176, 68)
        Me.GroupBox18.TabIndex = 0
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = " 条件３の抽出は．．． "
        '
        'lblNavi3
        '
        Me.lblNavi3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNavi3.Location = New System.Drawing.Point(6, 52)
        Me.lblNavi3.Name = "lblNavi3"
        Me.lblNavi3.Size = New System.Drawing.Size(168, 12)
        Me.lblNavi3.TabIndex = 3
        Me.lblNavi3.Text = "※条件リストのどれか一致で抽出。"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.chkUnMatch3)
        Me.Panel9.Location = New System.Drawing.Point(104, 20)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(68, 23)
        Me.Panel9.TabIndex = 2
        '
        'chkUnMatch3
        '
        Me.chkUnMatch3.Location = New System.Drawing.Point(5, 4)
        Me.chkUnMatch3.Name = "chkUnMatch3"
        Me.chkUnMatch3.Size = New System.Drawing.Size(60, 16)
        Me.chkUnMatch3.TabIndex = 0
        Me.chkUnMatch3.Text = "不一致"
        '
        'rdiOr3
        '
        Me.rdiOr3.Checked = True
        Me.rdiOr3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiOr3.Location = New System.Drawing.Point(8, 16)
        Me.rdiOr3.Name = "rdiOr3"
        Me.rdiOr3.Size = New System.Drawing.Size(96, 16)
        Me.rdiOr3.TabIndex = 0
        Me.rdiOr3.TabStop = True
        Me.rdiOr3.Text = "いずれか一致"
        '
        'rdiAnd3
        '
        Me.rdiAnd3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiAnd3.Location = New System.Drawing.Point(8, 32)
        Me.rdiAnd3.Name = "rdiAnd3"
        Me.rdiAnd3.Size = New System.Drawing.Size(84, 16)
        Me.rdiAnd3.TabIndex = 1
        Me.rdiAnd3.Text = "すべて一致"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.btnAllDelete4)
        Me.TabPage4.Controls.Add(Me.btnSelectDelete4)
        Me.TabPage4.Controls.Add(Me.lsvJyokenList4)
        Me.TabPage4.Controls.Add(Me.Label45)
        Me.TabPage4.Controls.Add(Me.GroupBox19)
        Me.TabPage4.Controls.Add(Me.GroupBox20)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(706, 262)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "条件４"
        '
        'Label35
        '
        Me.Label35.AutoEllipsis = True
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(4, 244)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(504, 12)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "※複雑な条件を指定する場合は、条件１から順に登録してください。間が空くとそれ以降の条" & _
            "件は無効となります。"
        '
        'btnAllDelete4
        '
        Me.btnAllDelete4.BackColor = System.Drawing.SystemColors.Control
        Me.btnAllDelete4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllDelete4.Location = New System.Drawing.Point(624, 233)
        Me.btnAllDelete4.Name = "btnAllDelete4"
        Me.btnAllDelete4.Size = New System.Drawing.Size(76, 25)
        Me.btnAllDelete4.TabIndex = 5
        Me.btnAllDelete4.Text = "全項目削除"
        Me.btnAllDelete4.UseVisualStyleBackColor = False
        '
        'btnSelectDelete4
        '
        Me.btnSelectDelete4.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectDelete4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelectDelete4.Location = New System.Drawing.Point(536, 233)
        Me.btnSelectDelete4.Name = "btnSelectDelete4"
        Me.btnSelectDelete4.Size = New System.Drawing.Size(88, 25)
        Me.btnSelectDelete4.TabIndex = 4
        Me.btnSelectDelete4.Text = "選択項目削除"
        Me.btnSelectDelete4.UseVisualStyleBackColor = False
        '
        'lsvJyokenList4
        '
        Me.lsvJyokenList4.FullRowSelect = True
        Me.lsvJyokenList4.GridLines = True
        Me.lsvJyokenList4.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvJyokenList4.HideSelection = False
        Me.lsvJyokenList4.Location = New System.Drawing.Point(4, 96)
        Me.lsvJyokenList4.Name = "lsvJyokenList4"
        Me.lsvJyokenList4.Size = New System.Drawing.Size(696, 135)
        Me.lsvJyokenList4.TabIndex = 3
        Me.lsvJyokenList4.UseCompatibleStateImageBehavior = False
        Me.lsvJyokenList4.View = System.Windows.Forms.View.Details
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(8, 80)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(68, 16)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "条件リスト"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.chkExceedDay4)
        Me.GroupBox19.Controls.Add(Me.btnRegist4)
        Me.GroupBox19.Controls.Add(Me.cmbRyoHantei4)
        Me.GroupBox19.Controls.Add(Me.txtSouRyo4)
        Me.GroupBox19.Controls.Add(Me.Label46)
        Me.GroupBox19.Controls.Add(Me.txtSuu4)
        Me.GroupBox19.Controls.Add(Me.Label47)
        Me.GroupBox19.Controls.Add(Me.txtRyo4)
        Me.GroupBox19.Controls.Add(Me.Label48)
        Me.GroupBox19.Controls.Add(Me.lblItemName4)
        Me.GroupBox19.Controls.Add(Me.Label50)
        Me.GroupBox19.Location = New System.Drawing.Point(188, 4)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(512, 68)
        Me.GroupBox19.TabIndex = 1
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = " 数量条件等の指定（診療行為・医薬品・医療材料のみ指定可）"
        '
        'chkExceedDay4
        '
        Me.chkExceedDay4.Location = New System.Drawing.Point(356, 20)
        Me.chkExceedDay4.Name = "chkExceedDay4"
        Me.chkExceedDay4.Size = New System.Drawing.Size(156, 16)
        Me.chkExceedDay4.TabIndex = 2
        Me.chkExceedDay4.Text = "回数が日数を超えるもの"
        '
        'btnRegist4
        '
        Me.btnRegist4.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegist4.Location = New System.Drawing.Point(440, 38)
        Me.btnRegist4.Name = "btnRegist4"
        Me.btnRegist4.Size = New System.Drawing.Size(68, 25)
        Me.btnRegist4.TabIndex = 10
        Me.btnRegist4.Text = "更新"
        Me.btnRegist4.UseVisualStyleBackColor = False
        '
        'cmbRyoHantei4
        '
        Me.cmbRyoHantei4.BackColor = System.Drawing.SystemColors.Control
        Me.cmbRyoHantei4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRyoHantei4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbRyoHantei4.Items.AddRange(New Object() {"等しい", "以上", "以下"})
        Me.cmbRyoHantei4.Location = New System.Drawing.Point(364, 40)
        Me.cmbRyoHantei4.MaxDropDownItems = 10
        Me.cmbRyoHantei4.Name = "cmbRyoHantei4"
        Me.cmbRyoHantei4.Size = New System.Drawing.Size(72, 21)
        Me.cmbRyoHantei4.TabIndex = 9
        '
        'txtSouRyo4
        '
        Me.txtSouRyo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSouRyo4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSouRyo4.Location = New System.Drawing.Point(300, 40)
        Me.txtSouRyo4.MaxLength = 10
        Me.txtSouRyo4.Name = "txtSouRyo4"
        Me.txtSouRyo4.Size = New System.Drawing.Size(60, 20)
        Me.txtSouRyo4.TabIndex = 8
        Me.txtSouRyo4.Text = "9999.99"
        Me.txtSouRyo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(268, 44)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 12)
        Me.Label46.TabIndex = 7
        Me.Label46.Text = "総量"
        '
        'txtSuu4
        '
        Me.txtSuu4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSuu4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuu4.Location = New System.Drawing.Point(204, 40)
        Me.txtSuu4.MaxLength = 10
        Me.txtSuu4.Name = "txtSuu4"
        Me.txtSuu4.Size = New System.Drawing.Size(56, 20)
        Me.txtSuu4.TabIndex = 6
        Me.txtSuu4.Text = "9999.99"
        Me.txtSuu4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(144, 44)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(60, 12)
        Me.Label47.TabIndex = 5
        Me.Label47.Text = "回数･日数"
        '
        'txtRyo4
        '
        Me.txtRyo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRyo4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRyo4.Location = New System.Drawing.Point(80, 40)
        Me.txtRyo4.MaxLength = 10
        Me.txtRyo4.Name = "txtRyo4"
        Me.txtRyo4.Size = New System.Drawing.Size(56, 20)
        Me.txtRyo4.TabIndex = 4
        Me.txtRyo4.Text = "9999.99"
        Me.txtRyo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(8, 44)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(72, 12)
        Me.Label48.TabIndex = 3
        Me.Label48.Text = "数量･使用量"
        '
        'lblItemName4
        '
        Me.lblItemName4.Location = New System.Drawing.Point(48, 22)
        Me.lblItemName4.Name = "lblItemName4"
        Me.lblItemName4.Size = New System.Drawing.Size(300, 12)
        Me.lblItemName4.TabIndex = 1
        Me.lblItemName4.Text = "診療行為や薬剤名など"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(8, 22)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(44, 12)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "名称："
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.lblNavi4)
        Me.GroupBox20.Controls.Add(Me.Panel10)
        Me.GroupBox20.Controls.Add(Me.rdiOr4)
        Me.GroupBox20.Controls.Add(Me.rdiAnd4)
        Me.GroupBox20.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(176, 68)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = " 条件４の抽出は．．． "
        '
        'lblNavi4
        '
        Me.lblNavi4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNavi4.Location = New System.Drawing.Point(6, 52)
        Me.lblNavi4.Name = "lblNavi4"
        Me.lblNavi4.Size = New System.Drawing.Size(168, 12)
        Me.lblNavi4.TabIndex = 3
        Me.lblNavi4.Text = "※条件リストのどれか一致で抽出。"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.chkUnMatch4)
        Me.Panel10.Location = New System.Drawing.Point(104, 20)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(68, 23)
        Me.Panel10.TabIndex = 2
        '
        'chkUnMatch4
        '
        Me.chkUnMatch4.Location = New System.Drawing.Point(5, 4)
        Me.chkUnMatch4.Name = "chkUnMatch4"
        Me.chkUnMatch4.Size = New System.Drawing.Size(60, 16)
        Me.chkUnMatch4.TabIndex = 0
        Me.chkUnMatch4.Text = "不一致"
        '
        'rdiOr4
        '
        Me.rdiOr4.Checked = True
        Me.rdiOr4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiOr4.Location = New System.Drawing.Point(8, 16)
        Me.rdiOr4.Name = "rdiOr4"
        Me.rdiOr4.Size = New System.Drawing.Size(96, 16)
        Me.rdiOr4.TabIndex = 0
        Me.rdiOr4.TabStop = True
        Me.rdiOr4.Text = "いずれか一致"
        '
        'rdiAnd4
        '
        Me.rdiAnd4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiAnd4.Location = New System.Drawing.Point(8, 32)
        Me.rdiAnd4.Name = "rdiAnd4"
        Me.rdiAnd4.Size = New System.Drawing.Size(84, 16)
        Me.rdiAnd4.TabIndex = 1
        Me.rdiAnd4.Text = "すべて一致"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.Label37)
        Me.TabPage5.Controls.Add(Me.btnAllDelete5)
        Me.TabPage5.Controls.Add(Me.btnSelectDelete5)
        Me.TabPage5.Controls.Add(Me.lsvJyokenList5)
        Me.TabPage5.Controls.Add(Me.Label52)
        Me.TabPage5.Controls.Add(Me.GroupBox21)
        Me.TabPage5.Controls.Add(Me.GroupBox22)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(706, 262)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "条件５"
        '
        'Label37
        '
        Me.Label37.AutoEllipsis = True
        Me.Label37.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.Location = New System.Drawing.Point(4, 244)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(504, 12)
        Me.Label37.TabIndex = 7
        Me.Label37.Text = "※複雑な条件を指定する場合は、条件１から順に登録してください。間が空くとそれ以降の条" & _
            "件は無効となります。"
        '
        'btnAllDelete5
        '
        Me.btnAllDelete5.BackColor = System.Drawing.SystemColors.Control
        Me.btnAllDelete5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllDelete5.Location = New System.Drawing.Point(624, 233)
        Me.btnAllDelete5.Name = "btnAllDelete5"
        Me.btnAllDelete5.Size = New System.Drawing.Size(76, 25)
        Me.btnAllDelete5.TabIndex = 5
        Me.btnAllDelete5.Text = "全項目削除"
        Me.btnAllDelete5.UseVisualStyleBackColor = False
        '
        'btnSelectDelete5
        '
        Me.btnSelectDelete5.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectDelete5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelectDelete5.Location = New System.Drawing.Point(536, 233)
        Me.btnSelectDelete5.Name = "btnSelectDelete5"
        Me.btnSelectDelete5.Size = New System.Drawing.Size(88, 25)
        Me.btnSelectDelete5.TabIndex = 4
        Me.btnSelectDelete5.Text = "選択項目削除"
        Me.btnSelectDelete5.UseVisualStyleBackColor = False
        '
        'lsvJyokenList5
        '
        Me.lsvJyokenList5.FullRowSelect = True
        Me.lsvJyokenList5.GridLines = True
        Me.lsvJyokenList5.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvJyokenList5.HideSelection = False
        Me.lsvJyokenList5.Location = New System.Drawing.Point(4, 96)
        Me.lsvJyokenList5.Name = "lsvJyokenList5"
        Me.lsvJyokenList5.Size = New System.Drawing.Size(696, 135)
        Me.lsvJyokenList5.TabIndex = 3
        Me.lsvJyokenList5.UseCompatibleStateImageBehavior = False
        Me.lsvJyokenList5.View = System.Windows.Forms.View.Details
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(8, 80)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(68, 16)
        Me.Label52.TabIndex = 2
        Me.Label52.Text = "条件リスト"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.chkExceedDay5)
        Me.GroupBox21.Controls.Add(Me.btnRegist5)
        Me.GroupBox21.Controls.Add(Me.cmbRyoHantei5)
        Me.GroupBox21.Controls.Add(Me.txtSouRyo5)
        Me.GroupBox21.Controls.Add(Me.Label53)
        Me.GroupBox21.Controls.Add(Me.txtSuu5)
        Me.GroupBox21.Controls.Add(Me.Label54)
        Me.GroupBox21.Controls.Add(Me.txtRyo5)
        Me.GroupBox21.Controls.Add(Me.Label55)
        Me.GroupBox21.Controls.Add(Me.lblItemName5)
        Me.GroupBox21.Controls.Add(Me.Label57)
        Me.GroupBox21.Location = New System.Drawing.Point(188, 4)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(512, 68)
        Me.GroupBox21.TabIndex = 1
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = " 数量条件等の指定（診療行為・医薬品・医療材料のみ指定可）"
        '
        'chkExceedDay5
        '
        Me.chkExceedDay5.Location = New System.Drawing.Point(356, 20)
        Me.chkExceedDay5.Name = "chkExceedDay5"
        Me.chkExceedDay5.Size = New System.Drawing.Size(156, 16)
        Me.chkExceedDay5.TabIndex = 2
        Me.chkExceedDay5.Text = "回数が日数を超えるもの"
        '
        'btnRegist5
        '
        Me.btnRegist5.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegist5.Location = New System.Drawing.Point(440, 38)
        Me.btnRegist5.Name = "btnRegist5"
        Me.btnRegist5.Size = New System.Drawing.Size(68, 25)
        Me.btnRegist5.TabIndex = 10
        Me.btnRegist5.Text = "更新"
        Me.btnRegist5.UseVisualStyleBackColor = False
        '
        'cmbRyoHantei5
        '
        Me.cmbRyoHantei5.BackColor = System.Drawing.SystemColors.Control
        Me.cmbRyoHantei5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRyoHantei5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbRyoHantei5.Items.AddRange(New Object() {"等しい", "以上", "以下"})
        Me.cmbRyoHantei5.Location = New System.Drawing.Point(364, 40)
        Me.cmbRyoHantei5.MaxDropDownItems = 10
        Me.cmbRyoHantei5.Name = "cmbRyoHantei5"
        Me.cmbRyoHantei5.Size = New System.Drawing.Size(72, 21)
        Me.cmbRyoHantei5.TabIndex = 9
        '
        'txtSouRyo5
        '
        Me.txtSouRyo5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSouRyo5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSouRyo5.Location = New System.Drawing.Point(300, 40)
        Me.txtSouRyo5.MaxLength = 10
        Me.txtSouRyo5.Name = "txtSouRyo5"
        Me.txtSouRyo5.Size = New System.Drawing.Size(60, 20)
        Me.txtSouRyo5.TabIndex = 8
        Me.txtSouRyo5.Text = "9999.99"
        Me.txtSouRyo5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(268, 44)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 12)
        Me.Label53.TabIndex = 7
        Me.Label53.Text = "総量"
        '
        'txtSuu5
        '
        Me.txtSuu5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSuu5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSuu5.Location = New System.Drawing.Point(204, 40)
        Me.txtSuu5.MaxLength = 10
        Me.txtSuu5.Name = "txtSuu5"
        Me.txtSuu5.Size = New System.Drawing.Size(56, 20)
        Me.txtSuu5.TabIndex = 6
        Me.txtSuu5.Text = "9999.99"
        Me.txtSuu5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(144, 44)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(60, 12)
        Me.Label54.TabIndex = 5
        Me.Label54.Text = "回数･日数"
        '
        'txtRyo5
        '
        Me.txtRyo5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRyo5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRyo5.Location = New System.Drawing.Point(80, 40)
        Me.txtRyo5.MaxLength = 10
        Me.txtRyo5.Name = "txtRyo5"
        Me.txtRyo5.Size = New System.Drawing.Size(56, 20)
        Me.txtRyo5.TabIndex = 4
        Me.txtRyo5.Text = "9999.99"
        Me.txtRyo5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(8, 44)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(72, 12)
        Me.Label55.TabIndex = 3
        Me.Label55.Text = "数量･使用量"
        '
        'lblItemName5
        '
        Me.lblItemName5.Location = New System.Drawing.Point(48, 22)
        Me.lblItemName5.Name = "lblItemName5"
        Me.lblItemName5.Size = New System.Drawing.Size(300, 12)
        Me.lblItemName5.TabIndex = 1
        Me.lblItemName5.Text = "診療行為や薬剤名など"
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(8, 22)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(44, 12)
        Me.Label57.TabIndex = 0
        Me.Label57.Text = "名称："
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.lblNavi5)
        Me.GroupBox22.Controls.Add(Me.Panel11)
        Me.GroupBox22.Controls.Add(Me.rdiOr5)
        Me.GroupBox22.Controls.Add(Me.rdiAnd5)
        Me.GroupBox22.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(176, 68)
        Me.GroupBox22.TabIndex = 0
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = " 条件５の抽出は．．． "
        '
        'lblNavi5
        '
        Me.lblNavi5.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNavi5.Location = New System.Drawing.Point(6, 52)
        Me.lblNavi5.Name = "lblNavi5"
        Me.lblNavi5.Size = New System.Drawing.Size(168, 12)
        Me.lblNavi5.TabIndex = 3
        Me.lblNavi5.Text = "※条件リストのどれか一致で抽出。"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.chkUnMatch5)
        Me.Panel11.Location = New System.Drawing.Point(104, 20)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(68, 23)
        Me.Panel11.TabIndex = 2
        '
        'chkUnMatch5
        '
        Me.chkUnMatch5.Location = New System.Drawing.Point(5, 4)
        Me.chkUnMatch5.Name = "chkUnMatch5"
        Me.chkUnMatch5.Size = New System.Drawing.Size(60, 16)
        Me.chkUnMatch5.TabIndex = 0
        Me.chkUnMatch5.Text = "不一致"
        '
        'rdiOr5
        '
        Me.rdiOr5.Checked = True
        Me.rdiOr5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiOr5.Location = New System.Drawing.Point(8, 16)
        Me.rdiOr5.Name = "rdiOr5"
        Me.rdiOr5.Size = New System.Drawing.Size(96, 16)
        Me.rdiOr5.TabIndex = 0
        Me.rdiOr5.TabStop = True
        Me.rdiOr5.Text = "いずれか一致"
        '
        'rdiAnd5
        '
        Me.rdiAnd5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiAnd5.Location = New System.Drawing.Point(8, 32)
        Me.rdiAnd5.Name = "rdiAnd5"
        Me.rdiAnd5.Size = New System.Drawing.Size(84, 16)
        Me.rdiAnd5.TabIndex = 1
        Me.rdiAnd5.Text = "すべて一致"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectAll.Location = New System.Drawing.Point(96, 358)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(76, 24)
        Me.btnSelectAll.TabIndex = 22
        Me.btnSelectAll.Text = "全条件追加"
        Me.btnSelectAll.UseVisualStyleBackColor = False
        '
        'btnSelectSet
        '
        Me.btnSelectSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectSet.Location = New System.Drawing.Point(8, 358)
        Me.btnSelectSet.Name = "btnSelectSet"
        Me.btnSelectSet.Size = New System.Drawing.Size(88, 24)
        Me.btnSelectSet.TabIndex = 21
        Me.btnSelectSet.Text = "選択条件追加 "
        Me.btnSelectSet.UseVisualStyleBackColor = False
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 156)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(68, 16)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = "選択リスト"
        '
        'cmbSyu
        '
        Me.cmbSyu.BackColor = System.Drawing.SystemColors.Control
        Me.cmbSyu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSyu.Items.AddRange(New Object() {"傷病名", "診療行為", "医薬品", "医療材料", "コメント", "診断群分類", "症状詳記"})
        Me.cmbSyu.Location = New System.Drawing.Point(188, 132)
        Me.cmbSyu.MaxDropDownItems = 10
        Me.cmbSyu.Name = "cmbSyu"
        Me.cmbSyu.Size = New System.Drawing.Size(96, 20)
        Me.cmbSyu.TabIndex = 15
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel6.Location = New System.Drawing.Point(188, 124)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(532, 2)
        Me.Panel6.TabIndex = 14
        '
        'txtLimitStr
        '
        Me.txtLimitStr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLimitStr.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtLimitStr.Location = New System.Drawing.Point(288, 56)
        Me.txtLimitStr.Name = "txtLimitStr"
        Me.txtLimitStr.Size = New System.Drawing.Size(356, 20)
        Me.txtLimitStr.TabIndex = 8
        Me.txtLimitStr.Text = "TextBox1"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(288, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(404, 13)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "※ 内容はスペース（空白文字）区切りで複数指定可。診断群分類を除いてカナ検索も可。"
        '
        'txtReCode
        '
        Me.txtReCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtReCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtReCode.Location = New System.Drawing.Point(344, 32)
        Me.txtReCode.Name = "txtReCode"
        Me.txtReCode.Size = New System.Drawing.Size(108, 20)
        Me.txtReCode.TabIndex = 4
        Me.txtReCode.Text = "0000999999"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(192, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(152, 20)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "レセ電コード・診断群分類"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKubun
        '
        Me.txtKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKubun.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKubun.Location = New System.Drawing.Point(536, 32)
        Me.txtKubun.Name = "txtKubun"
        Me.txtKubun.Size = New System.Drawing.Size(108, 20)
        Me.txtKubun.TabIndex = 6
        Me.txtKubun.Text = "010010xx99x0xx"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(460, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 20)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "区分、ICD10"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTensu
        '
        Me.txtTensu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTensu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTensu.Location = New System.Drawing.Point(288, 96)
        Me.txtTensu.Name = "txtTensu"
        Me.txtTensu.Size = New System.Drawing.Size(68, 20)
        Me.txtTensu.TabIndex = 11
        Me.txtTensu.Text = "99999999"
        Me.txtTensu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(216, 100)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 16)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "点数（金額）"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTextSet
        '
        Me.btnTextSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnTextSet.Location = New System.Drawing.Point(648, 130)
        Me.btnTextSet.Name = "btnTextSet"
        Me.btnTextSet.Size = New System.Drawing.Size(72, 22)
        Me.btnTextSet.TabIndex = 18
        Me.btnTextSet.Text = "条件追加"
        Me.btnTextSet.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(288, 134)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(140, 16)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "に次の文字列を含むもの"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnLimit
        '
        Me.btnLimit.BackColor = System.Drawing.SystemColors.Control
        Me.btnLimit.Location = New System.Drawing.Point(648, 96)
        Me.btnLimit.Name = "btnLimit"
        Me.btnLimit.Size = New System.Drawing.Size(72, 20)
        Me.btnLimit.TabIndex = 13
        Me.btnLimit.Text = "絞り込み"
        Me.btnLimit.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(252, 56)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 20)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "内容"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTensuControl
        '
        Me.pnlTensuControl.Controls.Add(Me.rdiTensuUnder)
        Me.pnlTensuControl.Controls.Add(Me.rdiTensuOver)
        Me.pnlTensuControl.Controls.Add(Me.rdiTensuMatch)
        Me.pnlTensuControl.Location = New System.Drawing.Point(360, 94)
        Me.pnlTensuControl.Name = "pnlTensuControl"
        Me.pnlTensuControl.Size = New System.Drawing.Size(160, 24)
        Me.pnlTensuControl.TabIndex = 12
        '
        'rdiTensuUnder
        '
        Me.rdiTensuUnder.AutoSize = True
        Me.rdiTensuUnder.Location = New System.Drawing.Point(108, 4)
        Me.rdiTensuUnder.Name = "rdiTensuUnder"
        Me.rdiTensuUnder.Size = New System.Drawing.Size(47, 16)
        Me.rdiTensuUnder.TabIndex = 2
        Me.rdiTensuUnder.Text = "以下"
        Me.rdiTensuUnder.UseVisualStyleBackColor = True
        '
        'rdiTensuOver
        '
        Me.rdiTensuOver.AutoSize = True
        Me.rdiTensuOver.Location = New System.Drawing.Point(60, 4)
        Me.rdiTensuOver.Name = "rdiTensuOver"
        Me.rdiTensuOver.Size = New System.Drawing.Size(47, 16)
        Me.rdiTensuOver.TabIndex = 1
        Me.rdiTensuOver.Text = "以上"
        Me.rdiTensuOver.UseVisualStyleBackColor = True
        '
        'rdiTensuMatch
        '
        Me.rdiTensuMatch.AutoSize = True
        Me.rdiTensuMatch.Checked = True
        Me.rdiTensuMatch.Location = New System.Drawing.Point(4, 4)
        Me.rdiTensuMatch.Name = "rdiTensuMatch"
        Me.rdiTensuMatch.Size = New System.Drawing.Size(59, 16)
        Me.rdiTensuMatch.TabIndex = 0
        Me.rdiTensuMatch.TabStop = True
        Me.rdiTensuMatch.Text = "等しい"
        Me.rdiTensuMatch.UseVisualStyleBackColor = True
        '
        'clbSyuList
        '
        Me.clbSyuList.CheckOnClick = True
        Me.clbSyuList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.clbSyuList.FormattingEnabled = True
        Me.clbSyuList.Items.AddRange(New Object() {"傷病名", "診療行為", "医薬品", "医療材料", "コメント", "診断群分類 (DPCのみ)"})
        Me.clbSyuList.Location = New System.Drawing.Point(8, 52)
        Me.clbSyuList.Name = "clbSyuList"
        Me.clbSyuList.Size = New System.Drawing.Size(168, 94)
        Me.clbSyuList.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(84, 16)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "検索種別選択"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(-1, -1)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(731, 26)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "診療内容条件"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form_RezeptFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 713)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1024, 752)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 752)
        Me.Name = "Form_RezeptFilter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "フィルタ設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.grpTenkenKekka.ResumeLayout(False)
        Me.grpTenkenKekka.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.cmnuList.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.pnlTensuControl.ResumeLayout(False)
        Me.pnlTensuControl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
