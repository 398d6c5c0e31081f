Partial Class Form_SpecialSetup
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_SpecialSetup))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkMemoTekiyoTenKai = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.chkMemoTekiyoCode = New System.Windows.Forms.CheckBox()
        Me.chkMemoTekiyoSyubetu = New System.Windows.Forms.CheckBox()
        Me.chkMemoTekiyoJyun = New System.Windows.Forms.CheckBox()
        Me.chkMemoTekiyoSinku = New System.Windows.Forms.CheckBox()
        Me.chkMemoTekiyoHutan = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkMemoSyobyoNoDelete = New System.Windows.Forms.CheckBox()
        Me.chkMemoSyobyoTenki = New System.Windows.Forms.CheckBox()
        Me.chkMemoSyobyoKaisi = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.chkMemoSyobyoCode = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rdiMemoReturnECell = New System.Windows.Forms.RadioButton()
        Me.rdiMemoReturnColon = New System.Windows.Forms.RadioButton()
        Me.chkStillSyobyoCode = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnKaDelete = New System.Windows.Forms.Button()
        Me.lsvKaList = New System.Windows.Forms.ListView()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnReKaRegist = New System.Windows.Forms.Button()
        Me.btnReKaGet = New System.Windows.Forms.Button()
        Me.lsvReKaList = New System.Windows.Forms.ListView()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnNewKaRegist = New System.Windows.Forms.Button()
        Me.lblKamei = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbSippei = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cmbSyochi = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmbSeibetu = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbBui = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmbKamei = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkIDUseSearchOnly = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkIDNotZeroClear = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudIDPlaceEd = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudIDPlaceSt = New System.Windows.Forms.NumericUpDown()
        Me.chkIDPlace = New System.Windows.Forms.CheckBox()
        Me.chkIDHyphen = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.rdiFilterNyuTaiinType1 = New System.Windows.Forms.RadioButton()
        Me.rdiFilterNyuTaiinType2 = New System.Windows.Forms.RadioButton()
        Me.chkFilterNyuTaiin = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkCheckLabel = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdiHardCopyYoko = New System.Windows.Forms.RadioButton()
        Me.rdiHardCopyTate = New System.Windows.Forms.RadioButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.chkTenkenKekkaUseEditID = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lnkHomeUrl = New System.Windows.Forms.LinkLabel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnTenkenKekkaERInfo = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblTotalCnt = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblKokuhoDPCCnt = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblKokuhoNyuinCnt = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblKokuhoGairaiCnt = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblSyahoDPCCnt = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblSyahoNyuinCnt = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblSyahoGairaiCnt = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rdiKekkaModeAdd = New System.Windows.Forms.RadioButton()
        Me.rdiKekkaModeNew = New System.Windows.Forms.RadioButton()
        Me.btnKekkaERDelete = New System.Windows.Forms.Button()
        Me.btnKekkaERSelect = New System.Windows.Forms.Button()
        Me.lblTenkenKekkaERPath = New System.Windows.Forms.Label()
        Me.btnTenkenKekkaSelect = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudTenkenMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudTenkenYear = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbTenkenSystem = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.chkUserID = New System.Windows.Forms.CheckBox()
        Me.chkAdminKey = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nudIDPlaceEd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDPlaceSt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudTenkenMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTenkenYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(564, 406)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(84, 28)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "設定"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 144)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " メモ欄へドラッグドロップの動作 "
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkMemoTekiyoTenKai)
        Me.GroupBox4.Controls.Add(Me.CheckBox10)
        Me.GroupBox4.Controls.Add(Me.chkMemoTekiyoCode)
        Me.GroupBox4.Controls.Add(Me.chkMemoTekiyoSyubetu)
        Me.GroupBox4.Controls.Add(Me.chkMemoTekiyoJyun)
        Me.GroupBox4.Controls.Add(Me.chkMemoTekiyoSinku)
        Me.GroupBox4.Controls.Add(Me.chkMemoTekiyoHutan)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(588, 68)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " 摘要欄から貼り付ける内容 "
        '
        'chkMemoTekiyoTenKai
        '
        Me.chkMemoTekiyoTenKai.AutoSize = True
        Me.chkMemoTekiyoTenKai.Location = New System.Drawing.Point(304, 40)
        Me.chkMemoTekiyoTenKai.Name = "chkMemoTekiyoTenKai"
        Me.chkMemoTekiyoTenKai.Size = New System.Drawing.Size(84, 16)
        Me.chkMemoTekiyoTenKai.TabIndex = 7
        Me.chkMemoTekiyoTenKai.Text = "点数と回数"
        Me.chkMemoTekiyoTenKai.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Checked = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.Enabled = False
        Me.CheckBox10.Location = New System.Drawing.Point(116, 40)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(180, 16)
        Me.CheckBox10.TabIndex = 6
        Me.CheckBox10.Text = "診療行為名（薬剤や材料等）"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'chkMemoTekiyoCode
        '
        Me.chkMemoTekiyoCode.AutoSize = True
        Me.chkMemoTekiyoCode.Location = New System.Drawing.Point(12, 40)
        Me.chkMemoTekiyoCode.Name = "chkMemoTekiyoCode"
        Me.chkMemoTekiyoCode.Size = New System.Drawing.Size(96, 16)
        Me.chkMemoTekiyoCode.TabIndex = 5
        Me.chkMemoTekiyoCode.Text = "レセ電コード"
        Me.chkMemoTekiyoCode.UseVisualStyleBackColor = True
        '
        'chkMemoTekiyoSyubetu
        '
        Me.chkMemoTekiyoSyubetu.AutoSize = True
        Me.chkMemoTekiyoSyubetu.Location = New System.Drawing.Point(288, 20)
        Me.chkMemoTekiyoSyubetu.Name = "chkMemoTekiyoSyubetu"
        Me.chkMemoTekiyoSyubetu.Size = New System.Drawing.Size(48, 16)
        Me.chkMemoTekiyoSyubetu.TabIndex = 4
        Me.chkMemoTekiyoSyubetu.Text = "種別"
        Me.chkMemoTekiyoSyubetu.UseVisualStyleBackColor = True
        '
        'chkMemoTekiyoJyun
        '
        Me.chkMemoTekiyoJyun.AutoSize = True
        Me.chkMemoTekiyoJyun.Location = New System.Drawing.Point(196, 20)
        Me.chkMemoTekiyoJyun.Name = "chkMemoTekiyoJyun"
        Me.chkMemoTekiyoJyun.Size = New System.Drawing.Size(48, 16)
        Me.chkMemoTekiyoJyun.TabIndex = 3
        Me.chkMemoTekiyoJyun.Text = "順番"
        Me.chkMemoTekiyoJyun.UseVisualStyleBackColor = True
        '
        'chkMemoTekiyoSinku
        '
        Me.chkMemoTekiyoSinku.AutoSize = True
        Me.chkMemoTekiyoSinku.Location = New System.Drawing.Point(116, 20)
        Me.chkMemoTekiyoSinku.Name = "chkMemoTekiyoSinku"
        Me.chkMemoTekiyoSinku.Size = New System.Drawing.Size(72, 16)
        Me.chkMemoTekiyoSinku.TabIndex = 2
        Me.chkMemoTekiyoSinku.Text = "診療区分"
        Me.chkMemoTekiyoSinku.UseVisualStyleBackColor = True
        '
        'chkMemoTekiyoHutan
        '
        Me.chkMemoTekiyoHutan.AutoSize = True
        Me.chkMemoTekiyoHutan.Location = New System.Drawing.Point(12, 20)
        Me.chkMemoTekiyoHutan.Name = "chkMemoTekiyoHutan"
        Me.chkMemoTekiyoHutan.Size = New System.Drawing.Size(72, 16)
        Me.chkMemoTekiyoHutan.TabIndex = 1
        Me.chkMemoTekiyoHutan.Text = "負担区分"
        Me.chkMemoTekiyoHutan.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkMemoSyobyoNoDelete)
        Me.GroupBox3.Controls.Add(Me.chkMemoSyobyoTenki)
        Me.GroupBox3.Controls.Add(Me.chkMemoSyobyoKaisi)
        Me.GroupBox3.Controls.Add(Me.CheckBox2)
        Me.GroupBox3.Controls.Add(Me.chkMemoSyobyoCode)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 20)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(588, 44)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " 傷病名欄から貼り付ける内容（出来高のみ・ＤＰＣ不可） "
        '
        'chkMemoSyobyoNoDelete
        '
        Me.chkMemoSyobyoNoDelete.AutoSize = True
        Me.chkMemoSyobyoNoDelete.Location = New System.Drawing.Point(352, 20)
        Me.chkMemoSyobyoNoDelete.Name = "chkMemoSyobyoNoDelete"
        Me.chkMemoSyobyoNoDelete.Size = New System.Drawing.Size(192, 16)
        Me.chkMemoSyobyoNoDelete.TabIndex = 5
        Me.chkMemoSyobyoNoDelete.Text = "貼り付け時に(番号)を削除する"
        Me.chkMemoSyobyoNoDelete.UseVisualStyleBackColor = True
        '
        'chkMemoSyobyoTenki
        '
        Me.chkMemoSyobyoTenki.AutoSize = True
        Me.chkMemoSyobyoTenki.Location = New System.Drawing.Point(288, 20)
        Me.chkMemoSyobyoTenki.Name = "chkMemoSyobyoTenki"
        Me.chkMemoSyobyoTenki.Size = New System.Drawing.Size(48, 16)
        Me.chkMemoSyobyoTenki.TabIndex = 4
        Me.chkMemoSyobyoTenki.Text = "転帰"
        Me.chkMemoSyobyoTenki.UseVisualStyleBackColor = True
        '
        'chkMemoSyobyoKaisi
        '
        Me.chkMemoSyobyoKaisi.AutoSize = True
        Me.chkMemoSyobyoKaisi.Location = New System.Drawing.Point(196, 20)
        Me.chkMemoSyobyoKaisi.Name = "chkMemoSyobyoKaisi"
        Me.chkMemoSyobyoKaisi.Size = New System.Drawing.Size(84, 16)
        Me.chkMemoSyobyoKaisi.TabIndex = 3
        Me.chkMemoSyobyoKaisi.Text = "診療開始日"
        Me.chkMemoSyobyoKaisi.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(116, 20)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "傷病名"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'chkMemoSyobyoCode
        '
        Me.chkMemoSyobyoCode.AutoSize = True
        Me.chkMemoSyobyoCode.Location = New System.Drawing.Point(12, 20)
        Me.chkMemoSyobyoCode.Name = "chkMemoSyobyoCode"
        Me.chkMemoSyobyoCode.Size = New System.Drawing.Size(96, 16)
        Me.chkMemoSyobyoCode.TabIndex = 1
        Me.chkMemoSyobyoCode.Text = "レセ電コード"
        Me.chkMemoSyobyoCode.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdiMemoReturnECell)
        Me.GroupBox5.Controls.Add(Me.rdiMemoReturnColon)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(604, 44)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " メモリストの改行保存の仕方（ＣＳＶ形式） "
        '
        'rdiMemoReturnECell
        '
        Me.rdiMemoReturnECell.AutoSize = True
        Me.rdiMemoReturnECell.Location = New System.Drawing.Point(224, 20)
        Me.rdiMemoReturnECell.Name = "rdiMemoReturnECell"
        Me.rdiMemoReturnECell.Size = New System.Drawing.Size(305, 16)
        Me.rdiMemoReturnECell.TabIndex = 1
        Me.rdiMemoReturnECell.TabStop = True
        Me.rdiMemoReturnECell.Text = "改行を Excel のセル内改行に対応した形で出力する"
        Me.rdiMemoReturnECell.UseVisualStyleBackColor = True
        '
        'rdiMemoReturnColon
        '
        Me.rdiMemoReturnColon.AutoSize = True
        Me.rdiMemoReturnColon.Location = New System.Drawing.Point(12, 20)
        Me.rdiMemoReturnColon.Name = "rdiMemoReturnColon"
        Me.rdiMemoReturnColon.Size = New System.Drawing.Size(203, 16)
        Me.rdiMemoReturnColon.TabIndex = 0
        Me.rdiMemoReturnColon.TabStop = True
        Me.rdiMemoReturnColon.Text = "改行を :: に置き換えて出力する"
        Me.rdiMemoReturnColon.UseVisualStyleBackColor = True
        '
        'chkStillSyobyoCode
        '
        Me.chkStillSyobyoCode.AutoSize = True
        Me.chkStillSyobyoCode.Location = New System.Drawing.Point(12, 12)
        Me.chkStillSyobyoCode.Name = "chkStillSyobyoCode"
        Me.chkStillSyobyoCode.Size = New System.Drawing.Size(480, 16)
        Me.chkStillSyobyoCode.TabIndex = 1
        Me.chkStillSyobyoCode.Text = "未コード化傷病名（ワープロ病名）の背景を青色にする（エラー・フィルタ色優先）"
        Me.chkStillSyobyoCode.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(636, 388)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage8.Controls.Add(Me.GroupBox9)
        Me.TabPage8.Controls.Add(Me.GroupBox8)
        Me.TabPage8.Controls.Add(Me.GroupBox7)
        Me.TabPage8.Controls.Add(Me.Label27)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(628, 362)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "診療科"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnKaDelete)
        Me.GroupBox9.Controls.Add(Me.lsvKaList)
        Me.GroupBox9.Location = New System.Drawing.Point(288, 196)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(332, 136)
        Me.GroupBox9.TabIndex = 15
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = " 登録された診療科 "
        '
        'btnKaDelete
        '
        Me.btnKaDelete.Location = New System.Drawing.Point(284, 104)
        Me.btnKaDelete.Name = "btnKaDelete"
        Me.btnKaDelete.Size = New System.Drawing.Size(40, 24)
        Me.btnKaDelete.TabIndex = 29
        Me.btnKaDelete.Text = "削除"
        Me.btnKaDelete.UseVisualStyleBackColor = True
        '
        'lsvKaList
        '
        Me.lsvKaList.BackColor = System.Drawing.Color.White
        Me.lsvKaList.CheckBoxes = True
        Me.lsvKaList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvKaList.FullRowSelect = True
        Me.lsvKaList.GridLines = True
        Me.lsvKaList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvKaList.HideSelection = False
        Me.lsvKaList.Location = New System.Drawing.Point(8, 20)
        Me.lsvKaList.MultiSelect = False
        Me.lsvKaList.Name = "lsvKaList"
        Me.lsvKaList.Size = New System.Drawing.Size(276, 108)
        Me.lsvKaList.TabIndex = 9
        Me.lsvKaList.UseCompatibleStateImageBehavior = False
        Me.lsvKaList.View = System.Windows.Forms.View.Details
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.btnReKaRegist)
        Me.GroupBox8.Controls.Add(Me.btnReKaGet)
        Me.GroupBox8.Controls.Add(Me.lsvReKaList)
        Me.GroupBox8.Location = New System.Drawing.Point(288, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(332, 184)
        Me.GroupBox8.TabIndex = 14
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = " ② 読み込み済みのレセプトから診療科を取得・登録 "
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label37.Location = New System.Drawing.Point(8, 144)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(316, 32)
        Me.Label37.TabIndex = 29
        Me.Label37.Text = "「取得」･･･レセプトから請求のある診療科を取得します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「登録」･･･レセプトから取得した診療科を登録します"
        '
        'btnReKaRegist
        '
        Me.btnReKaRegist.Location = New System.Drawing.Point(284, 116)
        Me.btnReKaRegist.Name = "btnReKaRegist"
        Me.btnReKaRegist.Size = New System.Drawing.Size(40, 24)
        Me.btnReKaRegist.TabIndex = 28
        Me.btnReKaRegist.Text = "登録"
        Me.btnReKaRegist.UseVisualStyleBackColor = True
        '
        'btnReKaGet
        '
        Me.btnReKaGet.Location = New System.Drawing.Point(284, 20)
        Me.btnReKaGet.Name = "btnReKaGet"
        Me.btnReKaGet.Size = New System.Drawing.Size(40, 24)
        Me.btnReKaGet.TabIndex = 27
        Me.btnReKaGet.Text = "取得"
        Me.btnReKaGet.UseVisualStyleBackColor = True
        '
        'lsvReKaList
        '
        Me.lsvReKaList.BackColor = System.Drawing.Color.White
        Me.lsvReKaList.CheckBoxes = True
        Me.lsvReKaList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvReKaList.FullRowSelect = True
        Me.lsvReKaList.GridLines = True
        Me.lsvReKaList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvReKaList.HideSelection = False
        Me.lsvReKaList.Location = New System.Drawing.Point(8, 20)
        Me.lsvReKaList.MultiSelect = False
        Me.lsvReKaList.Name = "lsvReKaList"
        Me.lsvReKaList.Size = New System.Drawing.Size(276, 120)
        Me.lsvReKaList.TabIndex = 8
        Me.lsvReKaList.UseCompatibleStateImageBehavior = False
        Me.lsvReKaList.View = System.Windows.Forms.View.Details
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label36)
        Me.GroupBox7.Controls.Add(Me.btnNewKaRegist)
        Me.GroupBox7.Controls.Add(Me.lblKamei)
        Me.GroupBox7.Controls.Add(Me.Label35)
        Me.GroupBox7.Controls.Add(Me.cmbSippei)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Controls.Add(Me.cmbSyochi)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.cmbSeibetu)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.cmbBui)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.cmbKamei)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(272, 348)
        Me.GroupBox7.TabIndex = 13
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = " ① 診療科作成・登録 "
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label36.Location = New System.Drawing.Point(12, 236)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(248, 104)
        Me.Label36.TabIndex = 27
        Me.Label36.Text = "・フィルタ条件に使用する診療科を作成する場合、診療科とその他の項目を組み合わせて作成します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・「登録」･･･作成される診療科に表示された科名で登録されます" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・分からない場合は" & _
            "、② 読み込み済みのレセプトから診療科を取得・登録で登録する事をお勧めします"
        '
        'btnNewKaRegist
        '
        Me.btnNewKaRegist.Location = New System.Drawing.Point(220, 206)
        Me.btnNewKaRegist.Name = "btnNewKaRegist"
        Me.btnNewKaRegist.Size = New System.Drawing.Size(40, 24)
        Me.btnNewKaRegist.TabIndex = 26
        Me.btnNewKaRegist.Text = "登録"
        Me.btnNewKaRegist.UseVisualStyleBackColor = True
        '
        'lblKamei
        '
        Me.lblKamei.AutoEllipsis = True
        Me.lblKamei.BackColor = System.Drawing.Color.White
        Me.lblKamei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKamei.Location = New System.Drawing.Point(12, 208)
        Me.lblKamei.Name = "lblKamei"
        Me.lblKamei.Size = New System.Drawing.Size(208, 20)
        Me.lblKamei.TabIndex = 25
        Me.lblKamei.Text = "作成される診療科名"
        Me.lblKamei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(12, 196)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(140, 11)
        Me.Label35.TabIndex = 24
        Me.Label35.Text = "作成される診療科"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSippei
        '
        Me.cmbSippei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSippei.FormattingEnabled = True
        Me.cmbSippei.Location = New System.Drawing.Point(12, 172)
        Me.cmbSippei.Name = "cmbSippei"
        Me.cmbSippei.Size = New System.Drawing.Size(248, 20)
        Me.cmbSippei.TabIndex = 23
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(12, 160)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(140, 11)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "特定疾病"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSyochi
        '
        Me.cmbSyochi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSyochi.FormattingEnabled = True
        Me.cmbSyochi.Location = New System.Drawing.Point(12, 136)
        Me.cmbSyochi.Name = "cmbSyochi"
        Me.cmbSyochi.Size = New System.Drawing.Size(248, 20)
        Me.cmbSyochi.TabIndex = 21
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(12, 124)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(140, 11)
        Me.Label33.TabIndex = 20
        Me.Label33.Text = "医学的処置"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSeibetu
        '
        Me.cmbSeibetu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeibetu.FormattingEnabled = True
        Me.cmbSeibetu.Location = New System.Drawing.Point(12, 100)
        Me.cmbSeibetu.Name = "cmbSeibetu"
        Me.cmbSeibetu.Size = New System.Drawing.Size(248, 20)
        Me.cmbSeibetu.TabIndex = 19
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(12, 88)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(140, 11)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "性別等"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbBui
        '
        Me.cmbBui.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBui.FormattingEnabled = True
        Me.cmbBui.Location = New System.Drawing.Point(12, 64)
        Me.cmbBui.Name = "cmbBui"
        Me.cmbBui.Size = New System.Drawing.Size(248, 20)
        Me.cmbBui.TabIndex = 17
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(12, 52)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(140, 11)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "人体の部位等"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbKamei
        '
        Me.cmbKamei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamei.FormattingEnabled = True
        Me.cmbKamei.Location = New System.Drawing.Point(12, 28)
        Me.cmbKamei.Name = "cmbKamei"
        Me.cmbKamei.Size = New System.Drawing.Size(248, 20)
        Me.cmbKamei.TabIndex = 15
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(12, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(168, 11)
        Me.Label28.TabIndex = 14
        Me.Label28.Text = "診療科　　（★･･･経過措置）"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(296, 340)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(332, 16)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "※２２年度以降フィルタ条件に診療科を設定する場合は要登録"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.chkIDUseSearchOnly)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.chkIDNotZeroClear)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.nudIDPlaceEd)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.nudIDPlaceSt)
        Me.TabPage1.Controls.Add(Me.chkIDPlace)
        Me.TabPage1.Controls.Add(Me.chkIDHyphen)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(628, 362)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "カルテ番号"
        '
        'chkIDUseSearchOnly
        '
        Me.chkIDUseSearchOnly.AutoSize = True
        Me.chkIDUseSearchOnly.Location = New System.Drawing.Point(12, 84)
        Me.chkIDUseSearchOnly.Name = "chkIDUseSearchOnly"
        Me.chkIDUseSearchOnly.Size = New System.Drawing.Size(540, 16)
        Me.chkIDUseSearchOnly.TabIndex = 16
        Me.chkIDUseSearchOnly.Text = "加工したカルテ番号を「カルテ番号検索」でのみ使用する（表示は未加工のカルテ番号を使用）"
        Me.chkIDUseSearchOnly.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 224)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(528, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "※カルテ番号に関する設定内容は、次回レセプトファイルを読み込んだ時点から反映されます。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIDNotZeroClear
        '
        Me.chkIDNotZeroClear.AutoSize = True
        Me.chkIDNotZeroClear.Location = New System.Drawing.Point(12, 60)
        Me.chkIDNotZeroClear.Name = "chkIDNotZeroClear"
        Me.chkIDNotZeroClear.Size = New System.Drawing.Size(546, 16)
        Me.chkIDNotZeroClear.TabIndex = 15
        Me.chkIDNotZeroClear.Text = "数値のみのカルテ番号でも先頭の""0""をそのままにする（他オプションの加工をした場合を含む）"
        Me.chkIDNotZeroClear.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(464, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 20)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "桁目をカルテ番号にする"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudIDPlaceEd
        '
        Me.nudIDPlaceEd.Location = New System.Drawing.Point(424, 34)
        Me.nudIDPlaceEd.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudIDPlaceEd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudIDPlaceEd.Name = "nudIDPlaceEd"
        Me.nudIDPlaceEd.Size = New System.Drawing.Size(36, 19)
        Me.nudIDPlaceEd.TabIndex = 13
        Me.nudIDPlaceEd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIDPlaceEd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(404, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 20)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudIDPlaceSt
        '
        Me.nudIDPlaceSt.Location = New System.Drawing.Point(364, 34)
        Me.nudIDPlaceSt.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudIDPlaceSt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudIDPlaceSt.Name = "nudIDPlaceSt"
        Me.nudIDPlaceSt.Size = New System.Drawing.Size(36, 19)
        Me.nudIDPlaceSt.TabIndex = 11
        Me.nudIDPlaceSt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIDPlaceSt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkIDPlace
        '
        Me.chkIDPlace.AutoSize = True
        Me.chkIDPlace.Location = New System.Drawing.Point(12, 36)
        Me.chkIDPlace.Name = "chkIDPlace"
        Me.chkIDPlace.Size = New System.Drawing.Size(348, 16)
        Me.chkIDPlace.TabIndex = 9
        Me.chkIDPlace.Text = "記録されているカルテ番号の指定桁をカルテ番号として扱う"
        Me.chkIDPlace.UseVisualStyleBackColor = True
        '
        'chkIDHyphen
        '
        Me.chkIDHyphen.AutoSize = True
        Me.chkIDHyphen.Location = New System.Drawing.Point(12, 12)
        Me.chkIDHyphen.Name = "chkIDHyphen"
        Me.chkIDHyphen.Size = New System.Drawing.Size(330, 16)
        Me.chkIDHyphen.TabIndex = 8
        Me.chkIDHyphen.Text = "記録されているカルテ番号のハイフン(-)以降を無視する"
        Me.chkIDHyphen.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(628, 362)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "メモ欄"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox10)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(628, 362)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ファイル出力"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label38)
        Me.GroupBox10.Controls.Add(Me.rdiFilterNyuTaiinType1)
        Me.GroupBox10.Controls.Add(Me.rdiFilterNyuTaiinType2)
        Me.GroupBox10.Controls.Add(Me.chkFilterNyuTaiin)
        Me.GroupBox10.Location = New System.Drawing.Point(12, 64)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.GroupBox10.Size = New System.Drawing.Size(604, 156)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "フィルタリストの保存 "
        '
        'rdiFilterNyuTaiinType1
        '
        Me.rdiFilterNyuTaiinType1.AutoSize = True
        Me.rdiFilterNyuTaiinType1.Location = New System.Drawing.Point(28, 40)
        Me.rdiFilterNyuTaiinType1.Name = "rdiFilterNyuTaiinType1"
        Me.rdiFilterNyuTaiinType1.Size = New System.Drawing.Size(107, 16)
        Me.rdiFilterNyuTaiinType1.TabIndex = 1
        Me.rdiFilterNyuTaiinType1.TabStop = True
        Me.rdiFilterNyuTaiinType1.Text = "元号年月日形式"
        Me.rdiFilterNyuTaiinType1.UseVisualStyleBackColor = True
        '
        'rdiFilterNyuTaiinType2
        '
        Me.rdiFilterNyuTaiinType2.AutoSize = True
        Me.rdiFilterNyuTaiinType2.Location = New System.Drawing.Point(144, 40)
        Me.rdiFilterNyuTaiinType2.Name = "rdiFilterNyuTaiinType2"
        Me.rdiFilterNyuTaiinType2.Size = New System.Drawing.Size(89, 16)
        Me.rdiFilterNyuTaiinType2.TabIndex = 2
        Me.rdiFilterNyuTaiinType2.TabStop = True
        Me.rdiFilterNyuTaiinType2.Text = "GYYMMDD形式"
        Me.rdiFilterNyuTaiinType2.UseVisualStyleBackColor = True
        '
        'chkFilterNyuTaiin
        '
        Me.chkFilterNyuTaiin.AutoSize = True
        Me.chkFilterNyuTaiin.Location = New System.Drawing.Point(12, 20)
        Me.chkFilterNyuTaiin.Name = "chkFilterNyuTaiin"
        Me.chkFilterNyuTaiin.Size = New System.Drawing.Size(360, 16)
        Me.chkFilterNyuTaiin.TabIndex = 0
        Me.chkFilterNyuTaiin.Text = "フィルタリストに入院年月日と退院年月日を追加して保存する"
        Me.chkFilterNyuTaiin.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.chkCheckLabel)
        Me.TabPage4.Controls.Add(Me.chkStillSyobyoCode)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(628, 362)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "表示"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(40, 64)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(572, 32)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "・他のレセプト点検中ユーザーの点検中断情報のうち、「点検済」と「未点検」が入れ替わります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・管理者がレセプト点検中の場合、「点検済」または「未点検」チェック情報がすべてクリアされます。"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(32, 52)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(504, 16)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "(注意)この設定を変更すると、以下の様に状態が変わります。"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkCheckLabel
        '
        Me.chkCheckLabel.AutoSize = True
        Me.chkCheckLabel.Location = New System.Drawing.Point(12, 36)
        Me.chkCheckLabel.Name = "chkCheckLabel"
        Me.chkCheckLabel.Size = New System.Drawing.Size(252, 16)
        Me.chkCheckLabel.TabIndex = 2
        Me.chkCheckLabel.Text = "点検済チェックの表示を未点検へ変更する"
        Me.chkCheckLabel.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.GroupBox1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(628, 362)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "印刷"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdiHardCopyYoko)
        Me.GroupBox1.Controls.Add(Me.rdiHardCopyTate)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(604, 68)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " メイン画面のハードコピー "
        '
        'rdiHardCopyYoko
        '
        Me.rdiHardCopyYoko.AutoSize = True
        Me.rdiHardCopyYoko.Location = New System.Drawing.Point(12, 40)
        Me.rdiHardCopyYoko.Name = "rdiHardCopyYoko"
        Me.rdiHardCopyYoko.Size = New System.Drawing.Size(299, 16)
        Me.rdiHardCopyYoko.TabIndex = 1
        Me.rdiHardCopyYoko.TabStop = True
        Me.rdiHardCopyYoko.Text = "横方向（用紙をフルに使用し、大きく印刷します）"
        Me.rdiHardCopyYoko.UseVisualStyleBackColor = True
        '
        'rdiHardCopyTate
        '
        Me.rdiHardCopyTate.AutoSize = True
        Me.rdiHardCopyTate.Location = New System.Drawing.Point(12, 20)
        Me.rdiHardCopyTate.Name = "rdiHardCopyTate"
        Me.rdiHardCopyTate.Size = New System.Drawing.Size(347, 16)
        Me.rdiHardCopyTate.TabIndex = 0
        Me.rdiHardCopyTate.TabStop = True
        Me.rdiHardCopyTate.Text = "縦方向（消費インクが少なく、余白はメモに使用できます）"
        Me.rdiHardCopyTate.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.chkTenkenKekkaUseEditID)
        Me.TabPage5.Controls.Add(Me.Label22)
        Me.TabPage5.Controls.Add(Me.lnkHomeUrl)
        Me.TabPage5.Controls.Add(Me.Label20)
        Me.TabPage5.Controls.Add(Me.Panel1)
        Me.TabPage5.Controls.Add(Me.rdiKekkaModeAdd)
        Me.TabPage5.Controls.Add(Me.rdiKekkaModeNew)
        Me.TabPage5.Controls.Add(Me.btnKekkaERDelete)
        Me.TabPage5.Controls.Add(Me.btnKekkaERSelect)
        Me.TabPage5.Controls.Add(Me.lblTenkenKekkaERPath)
        Me.TabPage5.Controls.Add(Me.btnTenkenKekkaSelect)
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.nudTenkenMonth)
        Me.TabPage5.Controls.Add(Me.Label7)
        Me.TabPage5.Controls.Add(Me.nudTenkenYear)
        Me.TabPage5.Controls.Add(Me.Label6)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.cmbTenkenSystem)
        Me.TabPage5.Controls.Add(Me.Label4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(628, 362)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "点検システム結果ファイル"
        '
        'chkTenkenKekkaUseEditID
        '
        Me.chkTenkenKekkaUseEditID.Location = New System.Drawing.Point(324, 108)
        Me.chkTenkenKekkaUseEditID.Name = "chkTenkenKekkaUseEditID"
        Me.chkTenkenKekkaUseEditID.Size = New System.Drawing.Size(300, 16)
        Me.chkTenkenKekkaUseEditID.TabIndex = 18
        Me.chkTenkenKekkaUseEditID.Text = "点検結果のカルテ番号は加工後のカルテ番号と同一"
        Me.chkTenkenKekkaUseEditID.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(496, 36)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(125, 11)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "へお問い合わせ下さい"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkHomeUrl
        '
        Me.lnkHomeUrl.AutoSize = True
        Me.lnkHomeUrl.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lnkHomeUrl.Location = New System.Drawing.Point(444, 36)
        Me.lnkHomeUrl.Name = "lnkHomeUrl"
        Me.lnkHomeUrl.Size = New System.Drawing.Size(53, 11)
        Me.lnkHomeUrl.TabIndex = 8
        Me.lnkHomeUrl.TabStop = True
        Me.lnkHomeUrl.Text = "当サイト"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(228, 36)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(215, 11)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "※ 利用できる点検システムについては"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.btnTenkenKekkaERInfo)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.lblTotalCnt)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.lblKokuhoDPCCnt)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.lblKokuhoNyuinCnt)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.lblKokuhoGairaiCnt)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.lblSyahoDPCCnt)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.lblSyahoNyuinCnt)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.lblSyahoGairaiCnt)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Location = New System.Drawing.Point(8, 132)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(612, 108)
        Me.Panel1.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 92)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(479, 11)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "※ 取込結果を取得せずに追加登録のみした場合は、追加された件数の表示となります。"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTenkenKekkaERInfo
        '
        Me.btnTenkenKekkaERInfo.Location = New System.Drawing.Point(408, 4)
        Me.btnTenkenKekkaERInfo.Name = "btnTenkenKekkaERInfo"
        Me.btnTenkenKekkaERInfo.Size = New System.Drawing.Size(196, 24)
        Me.btnTenkenKekkaERInfo.TabIndex = 1
        Me.btnTenkenKekkaERInfo.Text = "すでに取り込んだ取込結果を取得"
        Me.btnTenkenKekkaERInfo.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(584, 68)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(16, 16)
        Me.Label29.TabIndex = 21
        Me.Label29.Text = "件"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalCnt
        '
        Me.lblTotalCnt.AutoEllipsis = True
        Me.lblTotalCnt.BackColor = System.Drawing.SystemColors.Window
        Me.lblTotalCnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalCnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTotalCnt.Location = New System.Drawing.Point(496, 64)
        Me.lblTotalCnt.Name = "lblTotalCnt"
        Me.lblTotalCnt.Size = New System.Drawing.Size(84, 20)
        Me.lblTotalCnt.TabIndex = 20
        Me.lblTotalCnt.Text = "123456"
        Me.lblTotalCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(400, 68)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(92, 16)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "取込済総件数"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(368, 68)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 16)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "件"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKokuhoDPCCnt
        '
        Me.lblKokuhoDPCCnt.AutoEllipsis = True
        Me.lblKokuhoDPCCnt.BackColor = System.Drawing.SystemColors.Window
        Me.lblKokuhoDPCCnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKokuhoDPCCnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKokuhoDPCCnt.Location = New System.Drawing.Point(280, 64)
        Me.lblKokuhoDPCCnt.Name = "lblKokuhoDPCCnt"
        Me.lblKokuhoDPCCnt.Size = New System.Drawing.Size(84, 20)
        Me.lblKokuhoDPCCnt.TabIndex = 17
        Me.lblKokuhoDPCCnt.Text = "123456"
        Me.lblKokuhoDPCCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(256, 68)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 16)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "件"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKokuhoNyuinCnt
        '
        Me.lblKokuhoNyuinCnt.AutoEllipsis = True
        Me.lblKokuhoNyuinCnt.BackColor = System.Drawing.SystemColors.Window
        Me.lblKokuhoNyuinCnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKokuhoNyuinCnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKokuhoNyuinCnt.Location = New System.Drawing.Point(168, 64)
        Me.lblKokuhoNyuinCnt.Name = "lblKokuhoNyuinCnt"
        Me.lblKokuhoNyuinCnt.Size = New System.Drawing.Size(84, 20)
        Me.lblKokuhoNyuinCnt.TabIndex = 15
        Me.lblKokuhoNyuinCnt.Text = "123456"
        Me.lblKokuhoNyuinCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(144, 68)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 16)
        Me.Label25.TabIndex = 14
        Me.Label25.Text = "件"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKokuhoGairaiCnt
        '
        Me.lblKokuhoGairaiCnt.AutoEllipsis = True
        Me.lblKokuhoGairaiCnt.BackColor = System.Drawing.SystemColors.Window
        Me.lblKokuhoGairaiCnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKokuhoGairaiCnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKokuhoGairaiCnt.Location = New System.Drawing.Point(56, 64)
        Me.lblKokuhoGairaiCnt.Name = "lblKokuhoGairaiCnt"
        Me.lblKokuhoGairaiCnt.Size = New System.Drawing.Size(84, 20)
        Me.lblKokuhoGairaiCnt.TabIndex = 13
        Me.lblKokuhoGairaiCnt.Text = "123456"
        Me.lblKokuhoGairaiCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(368, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 16)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "件"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyahoDPCCnt
        '
        Me.lblSyahoDPCCnt.AutoEllipsis = True
        Me.lblSyahoDPCCnt.BackColor = System.Drawing.SystemColors.Window
        Me.lblSyahoDPCCnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSyahoDPCCnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyahoDPCCnt.Location = New System.Drawing.Point(280, 40)
        Me.lblSyahoDPCCnt.Name = "lblSyahoDPCCnt"
        Me.lblSyahoDPCCnt.Size = New System.Drawing.Size(84, 20)
        Me.lblSyahoDPCCnt.TabIndex = 10
        Me.lblSyahoDPCCnt.Text = "123456"
        Me.lblSyahoDPCCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(256, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 16)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "件"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyahoNyuinCnt
        '
        Me.lblSyahoNyuinCnt.AutoEllipsis = True
        Me.lblSyahoNyuinCnt.BackColor = System.Drawing.SystemColors.Window
        Me.lblSyahoNyuinCnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSyahoNyuinCnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyahoNyuinCnt.Location = New System.Drawing.Point(168, 40)
        Me.lblSyahoNyuinCnt.Name = "lblSyahoNyuinCnt"
        Me.lblSyahoNyuinCnt.Size = New System.Drawing.Size(84, 20)
        Me.lblSyahoNyuinCnt.TabIndex = 8
        Me.lblSyahoNyuinCnt.Text = "123456"
        Me.lblSyahoNyuinCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(144, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 16)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "件"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyahoGairaiCnt
        '
        Me.lblSyahoGairaiCnt.AutoEllipsis = True
        Me.lblSyahoGairaiCnt.BackColor = System.Drawing.SystemColors.Window
        Me.lblSyahoGairaiCnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSyahoGairaiCnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyahoGairaiCnt.Location = New System.Drawing.Point(56, 40)
        Me.lblSyahoGairaiCnt.Name = "lblSyahoGairaiCnt"
        Me.lblSyahoGairaiCnt.Size = New System.Drawing.Size(84, 20)
        Me.lblSyahoGairaiCnt.TabIndex = 6
        Me.lblSyahoGairaiCnt.Text = "123456"
        Me.lblSyahoGairaiCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(280, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 16)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "ＤＰＣ"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(168, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 16)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "医科・入院"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(56, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "医科・外来"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 16)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "国保"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "社保"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(4, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "取込結果"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdiKekkaModeAdd
        '
        Me.rdiKekkaModeAdd.AutoSize = True
        Me.rdiKekkaModeAdd.Location = New System.Drawing.Point(436, 56)
        Me.rdiKekkaModeAdd.Name = "rdiKekkaModeAdd"
        Me.rdiKekkaModeAdd.Size = New System.Drawing.Size(71, 16)
        Me.rdiKekkaModeAdd.TabIndex = 12
        Me.rdiKekkaModeAdd.TabStop = True
        Me.rdiKekkaModeAdd.Text = "追加登録"
        Me.rdiKekkaModeAdd.UseVisualStyleBackColor = True
        '
        'rdiKekkaModeNew
        '
        Me.rdiKekkaModeNew.AutoSize = True
        Me.rdiKekkaModeNew.Location = New System.Drawing.Point(312, 56)
        Me.rdiKekkaModeNew.Name = "rdiKekkaModeNew"
        Me.rdiKekkaModeNew.Size = New System.Drawing.Size(119, 16)
        Me.rdiKekkaModeNew.TabIndex = 11
        Me.rdiKekkaModeNew.TabStop = True
        Me.rdiKekkaModeNew.Text = "新規・上書き登録"
        Me.rdiKekkaModeNew.UseVisualStyleBackColor = True
        '
        'btnKekkaERDelete
        '
        Me.btnKekkaERDelete.Location = New System.Drawing.Point(580, 72)
        Me.btnKekkaERDelete.Name = "btnKekkaERDelete"
        Me.btnKekkaERDelete.Size = New System.Drawing.Size(40, 24)
        Me.btnKekkaERDelete.TabIndex = 15
        Me.btnKekkaERDelete.Text = "削除"
        Me.btnKekkaERDelete.UseVisualStyleBackColor = True
        '
        'btnKekkaERSelect
        '
        Me.btnKekkaERSelect.Location = New System.Drawing.Point(540, 72)
        Me.btnKekkaERSelect.Name = "btnKekkaERSelect"
        Me.btnKekkaERSelect.Size = New System.Drawing.Size(40, 24)
        Me.btnKekkaERSelect.TabIndex = 14
        Me.btnKekkaERSelect.Text = "指定"
        Me.btnKekkaERSelect.UseVisualStyleBackColor = True
        '
        'lblTenkenKekkaERPath
        '
        Me.lblTenkenKekkaERPath.AutoEllipsis = True
        Me.lblTenkenKekkaERPath.BackColor = System.Drawing.SystemColors.Window
        Me.lblTenkenKekkaERPath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenkenKekkaERPath.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenkenKekkaERPath.Location = New System.Drawing.Point(8, 72)
        Me.lblTenkenKekkaERPath.Name = "lblTenkenKekkaERPath"
        Me.lblTenkenKekkaERPath.Size = New System.Drawing.Size(532, 24)
        Me.lblTenkenKekkaERPath.TabIndex = 13
        Me.lblTenkenKekkaERPath.Text = "Label9"
        Me.lblTenkenKekkaERPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTenkenKekkaSelect
        '
        Me.btnTenkenKekkaSelect.Location = New System.Drawing.Point(8, 100)
        Me.btnTenkenKekkaSelect.Name = "btnTenkenKekkaSelect"
        Me.btnTenkenKekkaSelect.Size = New System.Drawing.Size(308, 28)
        Me.btnTenkenKekkaSelect.TabIndex = 16
        Me.btnTenkenKekkaSelect.Text = "点検システムの出力した結果ファイル選択・取り込み"
        Me.btnTenkenKekkaSelect.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(180, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 24)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "月"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudTenkenMonth
        '
        Me.nudTenkenMonth.BackColor = System.Drawing.SystemColors.Window
        Me.nudTenkenMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudTenkenMonth.Location = New System.Drawing.Point(140, 12)
        Me.nudTenkenMonth.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.nudTenkenMonth.Name = "nudTenkenMonth"
        Me.nudTenkenMonth.ReadOnly = True
        Me.nudTenkenMonth.Size = New System.Drawing.Size(40, 20)
        Me.nudTenkenMonth.TabIndex = 3
        Me.nudTenkenMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTenkenMonth.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(120, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 24)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "年"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudTenkenYear
        '
        Me.nudTenkenYear.BackColor = System.Drawing.SystemColors.Window
        Me.nudTenkenYear.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudTenkenYear.Location = New System.Drawing.Point(64, 12)
        Me.nudTenkenYear.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.nudTenkenYear.Minimum = New Decimal(New Integer() {2006, 0, 0, 0})
        Me.nudTenkenYear.Name = "nudTenkenYear"
        Me.nudTenkenYear.ReadOnly = True
        Me.nudTenkenYear.Size = New System.Drawing.Size(56, 20)
        Me.nudTenkenYear.TabIndex = 1
        Me.nudTenkenYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTenkenYear.Value = New Decimal(New Integer() {2008, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 24)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "診療年月"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(292, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "E-Rezeptで利用する為の点検結果取り込みファイル"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTenkenSystem
        '
        Me.cmbTenkenSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTenkenSystem.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTenkenSystem.FormattingEnabled = True
        Me.cmbTenkenSystem.Location = New System.Drawing.Point(292, 11)
        Me.cmbTenkenSystem.Name = "cmbTenkenSystem"
        Me.cmbTenkenSystem.Size = New System.Drawing.Size(328, 21)
        Me.cmbTenkenSystem.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(212, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "点検システム"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.Controls.Add(Me.GroupBox6)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(628, 362)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "管理者"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtUserID)
        Me.GroupBox6.Controls.Add(Me.chkUserID)
        Me.GroupBox6.Controls.Add(Me.chkAdminKey)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(604, 76)
        Me.GroupBox6.TabIndex = 12
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " 管理者判定の方法 "
        '
        'txtUserID
        '
        Me.txtUserID.Location = New System.Drawing.Point(168, 46)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(156, 19)
        Me.txtUserID.TabIndex = 3
        Me.txtUserID.Text = "Windows User ID"
        '
        'chkUserID
        '
        Me.chkUserID.AutoSize = True
        Me.chkUserID.Location = New System.Drawing.Point(12, 48)
        Me.chkUserID.Name = "chkUserID"
        Me.chkUserID.Size = New System.Drawing.Size(156, 16)
        Me.chkUserID.TabIndex = 2
        Me.chkUserID.Text = "Windows ユーザー名判定"
        Me.chkUserID.UseVisualStyleBackColor = True
        '
        'chkAdminKey
        '
        Me.chkAdminKey.AutoSize = True
        Me.chkAdminKey.Location = New System.Drawing.Point(12, 24)
        Me.chkAdminKey.Name = "chkAdminKey"
        Me.chkAdminKey.Size = New System.Drawing.Size(156, 16)
        Me.chkAdminKey.TabIndex = 1
        Me.chkAdminKey.Text = """Admin.key"" の有無判定"
        Me.chkAdminKey.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(12, 414)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(292, 16)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "※特殊設定の各項目は全ユーザーへ反映されます。"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label38.Location = New System.Drawing.Point(24, 60)
        Me.Label38.Name = "Label38"
        Me.Label38.Padding = New System.Windows.Forms.Padding(4, 6, 4, 4)
        Me.Label38.Size = New System.Drawing.Size(416, 88)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "【医科入院レセプト】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　入院年月日のみ出力されます" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "【ＤＰＣレセプト】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　今回入院年月日及び今回退院年月日（退院した場合）が出力されます" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　ただし、総括対象出来高" & _
            "レセプトの場合は入院年月日のみ出力されます"
        '
        'Form_SpecialSetup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(657, 442)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_SpecialSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "特殊設定"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nudIDPlaceEd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDPlaceSt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudTenkenMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTenkenYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
