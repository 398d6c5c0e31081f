Partial Class Form_RezeptSetup
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_RezeptSetup))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSeikyuRezeptFolderSelect = New System.Windows.Forms.Button
        Me.lblSeikyuRezeptFolder = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnTenkenRezeptFolderSelect = New System.Windows.Forms.Button
        Me.lblTenkenRezeptFolder = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.lsvSyahoList = New System.Windows.Forms.ListView
        Me.Label5 = New System.Windows.Forms.Label
        Me.lsvKokuhoList = New System.Windows.Forms.ListView
        Me.btnKokuhoListDelete = New System.Windows.Forms.Button
        Me.btnKokuhoOrderDown = New System.Windows.Forms.Button
        Me.btnSyahoOrderUp = New System.Windows.Forms.Button
        Me.btnKokuhoOrderUp = New System.Windows.Forms.Button
        Me.btnSyahoOrderDown = New System.Windows.Forms.Button
        Me.btnSyahoListDelete = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label10 = New System.Windows.Forms.Label
        Me.lsvSyahoDPCList = New System.Windows.Forms.ListView
        Me.Label11 = New System.Windows.Forms.Label
        Me.lsvKokuhoDPCList = New System.Windows.Forms.ListView
        Me.btnKokuhoDPCListDelete = New System.Windows.Forms.Button
        Me.btnKokuhoDPCOrderDown = New System.Windows.Forms.Button
        Me.btnSyahoDPCOrderUp = New System.Windows.Forms.Button
        Me.btnKokuhoDPCOrderUp = New System.Windows.Forms.Button
        Me.btnSyahoDPCOrderDown = New System.Windows.Forms.Button
        Me.btnSyahoDPCListDelete = New System.Windows.Forms.Button
        Me.btnRezeptFileClear = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnRezeptSelect = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudMonth = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudYear = New System.Windows.Forms.NumericUpDown
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rdiRegistSyubetuSeikyu = New System.Windows.Forms.RadioButton
        Me.rdiRegistSyubetuTenken = New System.Windows.Forms.RadioButton
        Me.Label24 = New System.Windows.Forms.Label
        Me.btnRezeptFileDelete = New System.Windows.Forms.Button
        Me.btnRezeptFileRegist = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdiRezeptListSeikyu = New System.Windows.Forms.RadioButton
        Me.rdiRezeptListTenken = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rdiRezeptListKokuho = New System.Windows.Forms.RadioButton
        Me.rdiRezeptListSyaho = New System.Windows.Forms.RadioButton
        Me.lsvRezeptList = New System.Windows.Forms.ListView
        Me.btnClose = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.rdiCoding = New System.Windows.Forms.RadioButton
        Me.rdiRezept = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSeikyuRezeptFolderSelect)
        Me.GroupBox1.Controls.Add(Me.lblSeikyuRezeptFolder)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btnTenkenRezeptFolderSelect)
        Me.GroupBox1.Controls.Add(Me.lblTenkenRezeptFolder)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(984, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " レセプトファイルの格納フォルダ "
        '
        'btnSeikyuRezeptFolderSelect
        '
        Me.btnSeikyuRezeptFolderSelect.Location = New System.Drawing.Point(928, 56)
        Me.btnSeikyuRezeptFolderSelect.Name = "btnSeikyuRezeptFolderSelect"
        Me.btnSeikyuRezeptFolderSelect.Size = New System.Drawing.Size(48, 28)
        Me.btnSeikyuRezeptFolderSelect.TabIndex = 5
        Me.btnSeikyuRezeptFolderSelect.Text = "選択"
        Me.btnSeikyuRezeptFolderSelect.UseVisualStyleBackColor = True
        '
        'lblSeikyuRezeptFolder
        '
        Me.lblSeikyuRezeptFolder.AutoEllipsis = True
        Me.lblSeikyuRezeptFolder.BackColor = System.Drawing.SystemColors.Window
        Me.lblSeikyuRezeptFolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSeikyuRezeptFolder.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeikyuRezeptFolder.Location = New System.Drawing.Point(236, 56)
        Me.lblSeikyuRezeptFolder.Name = "lblSeikyuRezeptFolder"
        Me.lblSeikyuRezeptFolder.Size = New System.Drawing.Size(688, 28)
        Me.lblSeikyuRezeptFolder.TabIndex = 4
        Me.lblSeikyuRezeptFolder.Text = "C:\"
        Me.lblSeikyuRezeptFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(224, 28)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "請求済レセプトファイルの格納フォルダ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTenkenRezeptFolderSelect
        '
        Me.btnTenkenRezeptFolderSelect.Location = New System.Drawing.Point(928, 24)
        Me.btnTenkenRezeptFolderSelect.Name = "btnTenkenRezeptFolderSelect"
        Me.btnTenkenRezeptFolderSelect.Size = New System.Drawing.Size(48, 28)
        Me.btnTenkenRezeptFolderSelect.TabIndex = 2
        Me.btnTenkenRezeptFolderSelect.Text = "選択"
        Me.btnTenkenRezeptFolderSelect.UseVisualStyleBackColor = True
        '
        'lblTenkenRezeptFolder
        '
        Me.lblTenkenRezeptFolder.AutoEllipsis = True
        Me.lblTenkenRezeptFolder.BackColor = System.Drawing.SystemColors.Window
        Me.lblTenkenRezeptFolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenkenRezeptFolder.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenkenRezeptFolder.Location = New System.Drawing.Point(236, 24)
        Me.lblTenkenRezeptFolder.Name = "lblTenkenRezeptFolder"
        Me.lblTenkenRezeptFolder.Size = New System.Drawing.Size(688, 28)
        Me.lblTenkenRezeptFolder.TabIndex = 1
        Me.lblTenkenRezeptFolder.Text = "C:\"
        Me.lblTenkenRezeptFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 28)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "点検用レセプトファイルの格納フォルダ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TabControl1)
        Me.GroupBox2.Controls.Add(Me.btnRezeptFileClear)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.btnRezeptSelect)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.btnRezeptFileDelete)
        Me.GroupBox2.Controls.Add(Me.btnRezeptFileRegist)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 116)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(984, 260)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " レセプトファイル "
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(200, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(776, 168)
        Me.TabControl1.TabIndex = 19
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.lsvSyahoList)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.lsvKokuhoList)
        Me.TabPage1.Controls.Add(Me.btnKokuhoListDelete)
        Me.TabPage1.Controls.Add(Me.btnKokuhoOrderDown)
        Me.TabPage1.Controls.Add(Me.btnSyahoOrderUp)
        Me.TabPage1.Controls.Add(Me.btnKokuhoOrderUp)
        Me.TabPage1.Controls.Add(Me.btnSyahoOrderDown)
        Me.TabPage1.Controls.Add(Me.btnSyahoListDelete)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(768, 142)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "レセプトファイル"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(204, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "社保レセプトファイルリスト"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsvSyahoList
        '
        Me.lsvSyahoList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvSyahoList.FullRowSelect = True
        Me.lsvSyahoList.GridLines = True
        Me.lsvSyahoList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvSyahoList.HideSelection = False
        Me.lsvSyahoList.Location = New System.Drawing.Point(4, 20)
        Me.lsvSyahoList.Name = "lsvSyahoList"
        Me.lsvSyahoList.Size = New System.Drawing.Size(376, 96)
        Me.lsvSyahoList.TabIndex = 3
        Me.lsvSyahoList.UseCompatibleStateImageBehavior = False
        Me.lsvSyahoList.View = System.Windows.Forms.View.Details
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(388, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(204, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "国保レセプトファイルリスト"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsvKokuhoList
        '
        Me.lsvKokuhoList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvKokuhoList.FullRowSelect = True
        Me.lsvKokuhoList.GridLines = True
        Me.lsvKokuhoList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvKokuhoList.HideSelection = False
        Me.lsvKokuhoList.Location = New System.Drawing.Point(388, 20)
        Me.lsvKokuhoList.Name = "lsvKokuhoList"
        Me.lsvKokuhoList.Size = New System.Drawing.Size(376, 96)
        Me.lsvKokuhoList.TabIndex = 9
        Me.lsvKokuhoList.UseCompatibleStateImageBehavior = False
        Me.lsvKokuhoList.View = System.Windows.Forms.View.Details
        '
        'btnKokuhoListDelete
        '
        Me.btnKokuhoListDelete.Location = New System.Drawing.Point(664, 116)
        Me.btnKokuhoListDelete.Name = "btnKokuhoListDelete"
        Me.btnKokuhoListDelete.Size = New System.Drawing.Size(100, 24)
        Me.btnKokuhoListDelete.TabIndex = 12
        Me.btnKokuhoListDelete.Text = "リストから削除"
        Me.btnKokuhoListDelete.UseVisualStyleBackColor = True
        '
        'btnKokuhoOrderDown
        '
        Me.btnKokuhoOrderDown.Location = New System.Drawing.Point(636, 116)
        Me.btnKokuhoOrderDown.Name = "btnKokuhoOrderDown"
        Me.btnKokuhoOrderDown.Size = New System.Drawing.Size(24, 24)
        Me.btnKokuhoOrderDown.TabIndex = 11
        Me.btnKokuhoOrderDown.Text = "↓"
        Me.btnKokuhoOrderDown.UseVisualStyleBackColor = True
        '
        'btnSyahoOrderUp
        '
        Me.btnSyahoOrderUp.Location = New System.Drawing.Point(224, 116)
        Me.btnSyahoOrderUp.Name = "btnSyahoOrderUp"
        Me.btnSyahoOrderUp.Size = New System.Drawing.Size(24, 24)
        Me.btnSyahoOrderUp.TabIndex = 5
        Me.btnSyahoOrderUp.Text = "↑"
        Me.btnSyahoOrderUp.UseVisualStyleBackColor = True
        '
        'btnKokuhoOrderUp
        '
        Me.btnKokuhoOrderUp.Location = New System.Drawing.Point(612, 116)
        Me.btnKokuhoOrderUp.Name = "btnKokuhoOrderUp"
        Me.btnKokuhoOrderUp.Size = New System.Drawing.Size(24, 24)
        Me.btnKokuhoOrderUp.TabIndex = 10
        Me.btnKokuhoOrderUp.Text = "↑"
        Me.btnKokuhoOrderUp.UseVisualStyleBackColor = True
        '
        'btnSyahoOrderDown
        '
        Me.btnSyahoOrderDown.Location = New System.Drawing.Point(248, 116)
        Me.btnSyahoOrderDown.Name = "btnSyahoOrderDown"
        Me.btnSyahoOrderDown.Size = New System.Drawing.Size(24, 24)
        Me.btnSyahoOrderDown.TabIndex = 6
        Me.btnSyahoOrderDown.Text = "↓"
        Me.btnSyahoOrderDown.UseVisualStyleBackColor = True
        '
        'btnSyahoListDelete
        '
        Me.btnSyahoListDelete.Location = New System.Drawing.Point(276, 116)
        Me.btnSyahoListDelete.Name = "btnSyahoListDelete"
        Me.btnSyahoListDelete.Size = New System.Drawing.Size(100, 24)
        Me.btnSyahoListDelete.TabIndex = 7
        Me.btnSyahoListDelete.Text = "リストから削除"
        Me.btnSyahoListDelete.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.lsvSyahoDPCList)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.lsvKokuhoDPCList)
        Me.TabPage2.Controls.Add(Me.btnKokuhoDPCListDelete)
        Me.TabPage2.Controls.Add(Me.btnKokuhoDPCOrderDown)
        Me.TabPage2.Controls.Add(Me.btnSyahoDPCOrderUp)
        Me.TabPage2.Controls.Add(Me.btnKokuhoDPCOrderUp)
        Me.TabPage2.Controls.Add(Me.btnSyahoDPCOrderDown)
        Me.TabPage2.Controls.Add(Me.btnSyahoDPCListDelete)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(768, 142)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ＤＰＣコーディングファイル"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(284, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "社保ＤＰＣコーディングファイルリスト"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsvSyahoDPCList
        '
        Me.lsvSyahoDPCList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvSyahoDPCList.FullRowSelect = True
        Me.lsvSyahoDPCList.GridLines = True
        Me.lsvSyahoDPCList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvSyahoDPCList.HideSelection = False
        Me.lsvSyahoDPCList.Location = New System.Drawing.Point(4, 20)
        Me.lsvSyahoDPCList.Name = "lsvSyahoDPCList"
        Me.lsvSyahoDPCList.Size = New System.Drawing.Size(376, 96)
        Me.lsvSyahoDPCList.TabIndex = 14
        Me.lsvSyahoDPCList.UseCompatibleStateImageBehavior = False
        Me.lsvSyahoDPCList.View = System.Windows.Forms.View.Details
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(388, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(280, 16)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "国保ＤＰＣコーディングファイルリスト"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsvKokuhoDPCList
        '
        Me.lsvKokuhoDPCList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvKokuhoDPCList.FullRowSelect = True
        Me.lsvKokuhoDPCList.GridLines = True
        Me.lsvKokuhoDPCList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvKokuhoDPCList.HideSelection = False
        Me.lsvKokuhoDPCList.Location = New System.Drawing.Point(388, 20)
        Me.lsvKokuhoDPCList.Name = "lsvKokuhoDPCList"
        Me.lsvKokuhoDPCList.Size = New System.Drawing.Size(376, 96)
        Me.lsvKokuhoDPCList.TabIndex = 19
        Me.lsvKokuhoDPCList.UseCompatibleStateImageBehavior = False
        Me.lsvKokuhoDPCList.View = System.Windows.Forms.View.Details
        '
        'btnKokuhoDPCListDelete
        '
        Me.btnKokuhoDPCListDelete.Location = New System.Drawing.Point(664, 116)
        Me.btnKokuhoDPCListDelete.Name = "btnKokuhoDPCListDelete"
        Me.btnKokuhoDPCListDelete.Size = New System.Drawing.Size(100, 24)
        Me.btnKokuhoDPCListDelete.TabIndex = 22
        Me.btnKokuhoDPCListDelete.Text = "リストから削除"
        Me.btnKokuhoDPCListDelete.UseVisualStyleBackColor = True
        '
        'btnKokuhoDPCOrderDown
        '
        Me.btnKokuhoDPCOrderDown.Location = New System.Drawing.Point(636, 116)
        Me.btnKokuhoDPCOrderDown.Name = "btnKokuhoDPCOrderDown"
        Me.btnKokuhoDPCOrderDown.Size = New System.Drawing.Size(24, 24)
        Me.btnKokuhoDPCOrderDown.TabIndex = 21
        Me.btnKokuhoDPCOrderDown.Text = "↓"
        Me.btnKokuhoDPCOrderDown.UseVisualStyleBackColor = True
        '
        'btnSyahoDPCOrderUp
        '
        Me.btnSyahoDPCOrderUp.Location = New System.Drawing.Point(224, 116)
        Me.btnSyahoDPCOrderUp.Name = "btnSyahoDPCOrderUp"
        Me.btnSyahoDPCOrderUp.Size = New System.Drawing.Size(24, 24)
        Me.btnSyahoDPCOrderUp.TabIndex = 15
        Me.btnSyahoDPCOrderUp.Text = "↑"
        Me.btnSyahoDPCOrderUp.UseVisualStyleBackColor = True
        '
        'btnKokuhoDPCOrderUp
        '
        Me.btnKokuhoDPCOrderUp.Location = New System.Drawing.Point(612, 116)
        Me.btnKokuhoDPCOrderUp.Name = "btnKokuhoDPCOrderUp"
        Me.btnKokuhoDPCOrderUp.Size = New System.Drawing.Size(24, 24)
        Me.btnKokuhoDPCOrderUp.TabIndex = 20
        Me.btnKokuhoDPCOrderUp.Text = "↑"
        Me.btnKokuhoDPCOrderUp.UseVisualStyleBackColor = True
        '
        'btnSyahoDPCOrderDown
        '
        Me.btnSyahoDPCOrderDown.Location = New System.Drawing.Point(248, 116)
        Me.btnSyahoDPCOrderDown.Name = "btnSyahoDPCOrderDown"
        Me.btnSyahoDPCOrderDown.Size = New System.Drawing.Size(24, 24)
        Me.btnSyahoDPCOrderDown.TabIndex = 16
        Me.btnSyahoDPCOrderDown.Text = "↓"
        Me.btnSyahoDPCOrderDown.UseVisualStyleBackColor = True
        '
        'btnSyahoDPCListDelete
        '
        Me.btnSyahoDPCListDelete.Location = New System.Drawing.Point(276, 116)
        Me.btnSyahoDPCListDelete.Name = "btnSyahoDPCListDelete"
        Me.btnSyahoDPCListDelete.Size = New System.Drawing.Size(100, 24)
        Me.btnSyahoDPCListDelete.TabIndex = 17
        Me.btnSyahoDPCListDelete.Text = "リストから削除"
        Me.btnSyahoDPCListDelete.UseVisualStyleBackColor = True
        '
        'btnRezeptFileClear
        '
        Me.btnRezeptFileClear.Location = New System.Drawing.Point(102, 176)
        Me.btnRezeptFileClear.Name = "btnRezeptFileClear"
        Me.btnRezeptFileClear.Size = New System.Drawing.Size(86, 32)
        Me.btnRezeptFileClear.TabIndex = 15
        Me.btnRezeptFileClear.Text = "リストクリア"
        Me.btnRezeptFileClear.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 236)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(968, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "※登録済のレセプトファイルの削除や登録順の変更を行った場合、保存したメモファイ" & _
            "ルの読み込み時にズレを起こし正しく読み込めなくなります。追加は問題ありません。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(576, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(356, 16)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "※登録・更新時に、ファイルは格納フォルダにコピーされます。"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnRezeptSelect
        '
        Me.btnRezeptSelect.Location = New System.Drawing.Point(632, 188)
        Me.btnRezeptSelect.Name = "btnRezeptSelect"
        Me.btnRezeptSelect.Size = New System.Drawing.Size(344, 24)
        Me.btnRezeptSelect.TabIndex = 4
        Me.btnRezeptSelect.Text = "レセプト・ＤＰＣコーディングファイル選択（社保・国保）"
        Me.btnRezeptSelect.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.nudMonth)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.nudYear)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 80)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(176, 56)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "診療年月（西暦）"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(152, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 20)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "月"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudMonth
        '
        Me.nudMonth.BackColor = System.Drawing.SystemColors.Window
        Me.nudMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudMonth.Location = New System.Drawing.Point(104, 20)
        Me.nudMonth.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.nudMonth.Name = "nudMonth"
        Me.nudMonth.ReadOnly = True
        Me.nudMonth.Size = New System.Drawing.Size(44, 26)
        Me.nudMonth.TabIndex = 2
        Me.nudMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudMonth.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(80, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 20)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "年"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudYear
        '
        Me.nudYear.BackColor = System.Drawing.SystemColors.Window
        Me.nudYear.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudYear.Location = New System.Drawing.Point(12, 20)
        Me.nudYear.Maximum = New Decimal(New Integer() {2028, 0, 0, 0})
        Me.nudYear.Minimum = New Decimal(New Integer() {2006, 0, 0, 0})
        Me.nudYear.Name = "nudYear"
        Me.nudYear.ReadOnly = True
        Me.nudYear.Size = New System.Drawing.Size(64, 26)
        Me.nudYear.TabIndex = 0
        Me.nudYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudYear.Value = New Decimal(New Integer() {2008, 0, 0, 0})
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdiRegistSyubetuSeikyu)
        Me.GroupBox3.Controls.Add(Me.rdiRegistSyubetuTenken)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 24)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(176, 48)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " レセプト "
        '
        'rdiRegistSyubetuSeikyu
        '
        Me.rdiRegistSyubetuSeikyu.AutoSize = True
        Me.rdiRegistSyubetuSeikyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiRegistSyubetuSeikyu.Location = New System.Drawing.Point(96, 20)
        Me.rdiRegistSyubetuSeikyu.Name = "rdiRegistSyubetuSeikyu"
        Me.rdiRegistSyubetuSeikyu.Size = New System.Drawing.Size(70, 17)
        Me.rdiRegistSyubetuSeikyu.TabIndex = 1
        Me.rdiRegistSyubetuSeikyu.TabStop = True
        Me.rdiRegistSyubetuSeikyu.Text = "請求済"
        Me.rdiRegistSyubetuSeikyu.UseVisualStyleBackColor = True
        '
        'rdiRegistSyubetuTenken
        '
        Me.rdiRegistSyubetuTenken.AutoSize = True
        Me.rdiRegistSyubetuTenken.Checked = True
        Me.rdiRegistSyubetuTenken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiRegistSyubetuTenken.Location = New System.Drawing.Point(12, 20)
        Me.rdiRegistSyubetuTenken.Name = "rdiRegistSyubetuTenken"
        Me.rdiRegistSyubetuTenken.Size = New System.Drawing.Size(70, 17)
        Me.rdiRegistSyubetuTenken.TabIndex = 0
        Me.rdiRegistSyubetuTenken.TabStop = True
        Me.rdiRegistSyubetuTenken.Text = "点検用"
        Me.rdiRegistSyubetuTenken.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(12, 216)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(560, 16)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "※レセプトファイルをこのウィンドウにドラッグ＆ドロップすると、社保・国保が自動判" & _
            "別されます。"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnRezeptFileDelete
        '
        Me.btnRezeptFileDelete.Location = New System.Drawing.Point(12, 176)
        Me.btnRezeptFileDelete.Name = "btnRezeptFileDelete"
        Me.btnRezeptFileDelete.Size = New System.Drawing.Size(86, 32)
        Me.btnRezeptFileDelete.TabIndex = 14
        Me.btnRezeptFileDelete.Text = "選択年月削除"
        Me.btnRezeptFileDelete.UseVisualStyleBackColor = True
        '
        'btnRezeptFileRegist
        '
        Me.btnRezeptFileRegist.Location = New System.Drawing.Point(12, 140)
        Me.btnRezeptFileRegist.Name = "btnRezeptFileRegist"
        Me.btnRezeptFileRegist.Size = New System.Drawing.Size(176, 32)
        Me.btnRezeptFileRegist.TabIndex = 13
        Me.btnRezeptFileRegist.Text = "登録・更新"
        Me.btnRezeptFileRegist.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 384)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 24)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "ファイルリスト"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rdiRezeptListSeikyu)
        Me.Panel1.Controls.Add(Me.rdiRezeptListTenken)
        Me.Panel1.Location = New System.Drawing.Point(108, 384)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(132, 25)
        Me.Panel1.TabIndex = 3
        '
        'rdiRezeptListSeikyu
        '
        Me.rdiRezeptListSeikyu.AutoSize = True
        Me.rdiRezeptListSeikyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiRezeptListSeikyu.Location = New System.Drawing.Point(68, 4)
        Me.rdiRezeptListSeikyu.Name = "rdiRezeptListSeikyu"
        Me.rdiRezeptListSeikyu.Size = New System.Drawing.Size(59, 16)
        Me.rdiRezeptListSeikyu.TabIndex = 1
        Me.rdiRezeptListSeikyu.TabStop = True
        Me.rdiRezeptListSeikyu.Text = "請求済"
        Me.rdiRezeptListSeikyu.UseVisualStyleBackColor = True
        '
        'rdiRezeptListTenken
        '
        Me.rdiRezeptListTenken.AutoSize = True
        Me.rdiRezeptListTenken.Checked = True
        Me.rdiRezeptListTenken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiRezeptListTenken.Location = New System.Drawing.Point(4, 4)
        Me.rdiRezeptListTenken.Name = "rdiRezeptListTenken"
        Me.rdiRezeptListTenken.Size = New System.Drawing.Size(59, 16)
        Me.rdiRezeptListTenken.TabIndex = 0
        Me.rdiRezeptListTenken.TabStop = True
        Me.rdiRezeptListTenken.Text = "点検用"
        Me.rdiRezeptListTenken.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rdiRezeptListKokuho)
        Me.Panel2.Controls.Add(Me.rdiRezeptListSyaho)
        Me.Panel2.Location = New System.Drawing.Point(248, 384)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(108, 25)
        Me.Panel2.TabIndex = 4
        '
        'rdiRezeptListKokuho
        '
        Me.rdiRezeptListKokuho.AutoSize = True
        Me.rdiRezeptListKokuho.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiRezeptListKokuho.Location = New System.Drawing.Point(56, 4)
        Me.rdiRezeptListKokuho.Name = "rdiRezeptListKokuho"
        Me.rdiRezeptListKokuho.Size = New System.Drawing.Size(47, 16)
        Me.rdiRezeptListKokuho.TabIndex = 1
        Me.rdiRezeptListKokuho.TabStop = True
        Me.rdiRezeptListKokuho.Text = "国保"
        Me.rdiRezeptListKokuho.UseVisualStyleBackColor = True
        '
        'rdiRezeptListSyaho
        '
        Me.rdiRezeptListSyaho.AutoSize = True
        Me.rdiRezeptListSyaho.Checked = True
        Me.rdiRezeptListSyaho.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiRezeptListSyaho.Location = New System.Drawing.Point(4, 4)
        Me.rdiRezeptListSyaho.Name = "rdiRezeptListSyaho"
        Me.rdiRezeptListSyaho.Size = New System.Drawing.Size(47, 16)
        Me.rdiRezeptListSyaho.TabIndex = 0
        Me.rdiRezeptListSyaho.TabStop = True
        Me.rdiRezeptListSyaho.Text = "社保"
        Me.rdiRezeptListSyaho.UseVisualStyleBackColor = True
        '
        'lsvRezeptList
        '
        Me.lsvRezeptList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvRezeptList.FullRowSelect = True
        Me.lsvRezeptList.GridLines = True
        Me.lsvRezeptList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvRezeptList.HideSelection = False
        Me.lsvRezeptList.Location = New System.Drawing.Point(12, 408)
        Me.lsvRezeptList.MultiSelect = False
        Me.lsvRezeptList.Name = "lsvRezeptList"
        Me.lsvRezeptList.Size = New System.Drawing.Size(984, 192)
        Me.lsvRezeptList.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.lsvRezeptList.TabIndex = 5
        Me.lsvRezeptList.UseCompatibleStateImageBehavior = False
        Me.lsvRezeptList.View = System.Windows.Forms.View.Details
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(884, 604)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(112, 32)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.rdiCoding)
        Me.Panel3.Controls.Add(Me.rdiRezept)
        Me.Panel3.Location = New System.Drawing.Point(364, 384)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(216, 25)
        Me.Panel3.TabIndex = 7
        '
        'rdiCoding
        '
        Me.rdiCoding.AutoSize = True
        Me.rdiCoding.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiCoding.Location = New System.Drawing.Point(80, 4)
        Me.rdiCoding.Name = "rdiCoding"
        Me.rdiCoding.Size = New System.Drawing.Size(131, 16)
        Me.rdiCoding.TabIndex = 1
        Me.rdiCoding.TabStop = True
        Me.rdiCoding.Text = "ＤＰＣコーディング"
        Me.rdiCoding.UseVisualStyleBackColor = True
        '
        'rdiRezept
        '
        Me.rdiRezept.AutoSize = True
        Me.rdiRezept.Checked = True
        Me.rdiRezept.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiRezept.Location = New System.Drawing.Point(4, 4)
        Me.rdiRezept.Name = "rdiRezept"
        Me.rdiRezept.Size = New System.Drawing.Size(71, 16)
        Me.rdiRezept.TabIndex = 0
        Me.rdiRezept.TabStop = True
        Me.rdiRezept.Text = "レセプト"
        Me.rdiRezept.UseVisualStyleBackColor = True
        '
        'Form_RezeptSetup
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1008, 641)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lsvRezeptList)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1024, 680)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 680)
        Me.Name = "Form_RezeptSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "レセプトファイル設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.nudMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
