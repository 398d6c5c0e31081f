<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_RezeptSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_RezeptSelect))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnTenkenRead = New System.Windows.Forms.Button()
        Me.lsvTenkenList = New System.Windows.Forms.ListView()
        Me.grpTenkenJyun = New System.Windows.Forms.GroupBox()
        Me.rdiTenkenReadOrderSK = New System.Windows.Forms.RadioButton()
        Me.rdiTenkenReadOrderNo = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdiTenkenSyubetuK = New System.Windows.Forms.RadioButton()
        Me.rdiTenkenSyubetuS = New System.Windows.Forms.RadioButton()
        Me.rdiTenkenSyubetuSK = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnSeikyuRead = New System.Windows.Forms.Button()
        Me.lsvSeikyuList = New System.Windows.Forms.ListView()
        Me.grpSeikyuJyun = New System.Windows.Forms.GroupBox()
        Me.rdiSeikyuReadOrderSK = New System.Windows.Forms.RadioButton()
        Me.rdiSeikyuReadOrderNo = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rdiSeikyuSyubetuK = New System.Windows.Forms.RadioButton()
        Me.rdiSeikyuSyubetuS = New System.Windows.Forms.RadioButton()
        Me.rdiSeikyuSyubetuSK = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.btnSeikyuSKRelease = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSeikyuSKRead = New System.Windows.Forms.Button()
        Me.lsvSeikyuKList = New System.Windows.Forms.ListView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lsvSeikyuSList = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnRezeptOpen = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmbJyuranKikan = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.grpTenkenJyun.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grpSeikyuJyun.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.btnTenkenRead)
        Me.GroupBox1.Controls.Add(Me.lsvTenkenList)
        Me.GroupBox1.Controls.Add(Me.grpTenkenJyun)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 140)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " 点検用レセプト "
        '
        'btnTenkenRead
        '
        Me.btnTenkenRead.Location = New System.Drawing.Point(668, 74)
        Me.btnTenkenRead.Name = "btnTenkenRead"
        Me.btnTenkenRead.Size = New System.Drawing.Size(84, 32)
        Me.btnTenkenRead.TabIndex = 3
        Me.btnTenkenRead.Text = "読み込み"
        Me.btnTenkenRead.UseVisualStyleBackColor = True
        '
        'lsvTenkenList
        '
        Me.lsvTenkenList.FullRowSelect = True
        Me.lsvTenkenList.GridLines = True
        Me.lsvTenkenList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvTenkenList.HideSelection = False
        Me.lsvTenkenList.Location = New System.Drawing.Point(12, 26)
        Me.lsvTenkenList.MultiSelect = False
        Me.lsvTenkenList.Name = "lsvTenkenList"
        Me.lsvTenkenList.Size = New System.Drawing.Size(360, 106)
        Me.lsvTenkenList.TabIndex = 0
        Me.lsvTenkenList.UseCompatibleStateImageBehavior = False
        Me.lsvTenkenList.View = System.Windows.Forms.View.Details
        '
        'grpTenkenJyun
        '
        Me.grpTenkenJyun.Controls.Add(Me.rdiTenkenReadOrderSK)
        Me.grpTenkenJyun.Controls.Add(Me.rdiTenkenReadOrderNo)
        Me.grpTenkenJyun.Location = New System.Drawing.Point(380, 68)
        Me.grpTenkenJyun.Name = "grpTenkenJyun"
        Me.grpTenkenJyun.Size = New System.Drawing.Size(280, 64)
        Me.grpTenkenJyun.TabIndex = 2
        Me.grpTenkenJyun.TabStop = False
        Me.grpTenkenJyun.Text = " 読み込み順 "
        '
        'rdiTenkenReadOrderSK
        '
        Me.rdiTenkenReadOrderSK.AutoSize = True
        Me.rdiTenkenReadOrderSK.Location = New System.Drawing.Point(12, 40)
        Me.rdiTenkenReadOrderSK.Name = "rdiTenkenReadOrderSK"
        Me.rdiTenkenReadOrderSK.Size = New System.Drawing.Size(263, 16)
        Me.rdiTenkenReadOrderSK.TabIndex = 1
        Me.rdiTenkenReadOrderSK.Text = "社保１, 社保２, ･･･, 国保１, 国保２, ･･･"
        Me.rdiTenkenReadOrderSK.UseVisualStyleBackColor = True
        '
        'rdiTenkenReadOrderNo
        '
        Me.rdiTenkenReadOrderNo.AutoSize = True
        Me.rdiTenkenReadOrderNo.Checked = True
        Me.rdiTenkenReadOrderNo.Location = New System.Drawing.Point(12, 20)
        Me.rdiTenkenReadOrderNo.Name = "rdiTenkenReadOrderNo"
        Me.rdiTenkenReadOrderNo.Size = New System.Drawing.Size(233, 16)
        Me.rdiTenkenReadOrderNo.TabIndex = 0
        Me.rdiTenkenReadOrderNo.TabStop = True
        Me.rdiTenkenReadOrderNo.Text = "社保１, 国保１, 社保２, 国保２, ･･･"
        Me.rdiTenkenReadOrderNo.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdiTenkenSyubetuK)
        Me.GroupBox2.Controls.Add(Me.rdiTenkenSyubetuS)
        Me.GroupBox2.Controls.Add(Me.rdiTenkenSyubetuSK)
        Me.GroupBox2.Location = New System.Drawing.Point(380, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(280, 44)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " 種別 "
        '
        'rdiTenkenSyubetuK
        '
        Me.rdiTenkenSyubetuK.AutoSize = True
        Me.rdiTenkenSyubetuK.Location = New System.Drawing.Point(192, 20)
        Me.rdiTenkenSyubetuK.Name = "rdiTenkenSyubetuK"
        Me.rdiTenkenSyubetuK.Size = New System.Drawing.Size(71, 16)
        Me.rdiTenkenSyubetuK.TabIndex = 2
        Me.rdiTenkenSyubetuK.Text = "国保のみ"
        Me.rdiTenkenSyubetuK.UseVisualStyleBackColor = True
        '
        'rdiTenkenSyubetuS
        '
        Me.rdiTenkenSyubetuS.AutoSize = True
        Me.rdiTenkenSyubetuS.Location = New System.Drawing.Point(108, 20)
        Me.rdiTenkenSyubetuS.Name = "rdiTenkenSyubetuS"
        Me.rdiTenkenSyubetuS.Size = New System.Drawing.Size(71, 16)
        Me.rdiTenkenSyubetuS.TabIndex = 1
        Me.rdiTenkenSyubetuS.Text = "社保のみ"
        Me.rdiTenkenSyubetuS.UseVisualStyleBackColor = True
        '
        'rdiTenkenSyubetuSK
        '
        Me.rdiTenkenSyubetuSK.AutoSize = True
        Me.rdiTenkenSyubetuSK.Checked = True
        Me.rdiTenkenSyubetuSK.Location = New System.Drawing.Point(12, 20)
        Me.rdiTenkenSyubetuSK.Name = "rdiTenkenSyubetuSK"
        Me.rdiTenkenSyubetuSK.Size = New System.Drawing.Size(83, 16)
        Me.rdiTenkenSyubetuSK.TabIndex = 0
        Me.rdiTenkenSyubetuSK.TabStop = True
        Me.rdiTenkenSyubetuSK.Text = "社保と国保"
        Me.rdiTenkenSyubetuSK.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnSeikyuRead)
        Me.GroupBox4.Controls.Add(Me.lsvSeikyuList)
        Me.GroupBox4.Controls.Add(Me.grpSeikyuJyun)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 164)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(760, 140)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " 請求済レセプト（ 診療月選択、複数可 ） "
        '
        'btnSeikyuRead
        '
        Me.btnSeikyuRead.Location = New System.Drawing.Point(664, 28)
        Me.btnSeikyuRead.Name = "btnSeikyuRead"
        Me.btnSeikyuRead.Size = New System.Drawing.Size(84, 32)
        Me.btnSeikyuRead.TabIndex = 3
        Me.btnSeikyuRead.Text = "読み込み"
        Me.btnSeikyuRead.UseVisualStyleBackColor = True
        '
        'lsvSeikyuList
        '
        Me.lsvSeikyuList.FullRowSelect = True
        Me.lsvSeikyuList.GridLines = True
        Me.lsvSeikyuList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvSeikyuList.HideSelection = False
        Me.lsvSeikyuList.Location = New System.Drawing.Point(12, 26)
        Me.lsvSeikyuList.Name = "lsvSeikyuList"
        Me.lsvSeikyuList.Size = New System.Drawing.Size(360, 106)
        Me.lsvSeikyuList.TabIndex = 0
        Me.lsvSeikyuList.UseCompatibleStateImageBehavior = False
        Me.lsvSeikyuList.View = System.Windows.Forms.View.Details
        '
        'grpSeikyuJyun
        '
        Me.grpSeikyuJyun.Controls.Add(Me.rdiSeikyuReadOrderSK)
        Me.grpSeikyuJyun.Controls.Add(Me.rdiSeikyuReadOrderNo)
        Me.grpSeikyuJyun.Location = New System.Drawing.Point(380, 68)
        Me.grpSeikyuJyun.Name = "grpSeikyuJyun"
        Me.grpSeikyuJyun.Size = New System.Drawing.Size(280, 64)
        Me.grpSeikyuJyun.TabIndex = 2
        Me.grpSeikyuJyun.TabStop = False
        Me.grpSeikyuJyun.Text = " 読み込み順 "
        '
        'rdiSeikyuReadOrderSK
        '
        Me.rdiSeikyuReadOrderSK.AutoSize = True
        Me.rdiSeikyuReadOrderSK.Checked = True
        Me.rdiSeikyuReadOrderSK.Location = New System.Drawing.Point(12, 40)
        Me.rdiSeikyuReadOrderSK.Name = "rdiSeikyuReadOrderSK"
        Me.rdiSeikyuReadOrderSK.Size = New System.Drawing.Size(263, 16)
        Me.rdiSeikyuReadOrderSK.TabIndex = 1
        Me.rdiSeikyuReadOrderSK.TabStop = True
        Me.rdiSeikyuReadOrderSK.Text = "社保１, 社保２, ･･･, 国保１, 国保２, ･･･"
        Me.rdiSeikyuReadOrderSK.UseVisualStyleBackColor = True
        '
        'rdiSeikyuReadOrderNo
        '
        Me.rdiSeikyuReadOrderNo.AutoSize = True
        Me.rdiSeikyuReadOrderNo.Location = New System.Drawing.Point(12, 20)
        Me.rdiSeikyuReadOrderNo.Name = "rdiSeikyuReadOrderNo"
        Me.rdiSeikyuReadOrderNo.Size = New System.Drawing.Size(233, 16)
        Me.rdiSeikyuReadOrderNo.TabIndex = 0
        Me.rdiSeikyuReadOrderNo.Text = "社保１, 国保１, 社保２, 国保２, ･･･"
        Me.rdiSeikyuReadOrderNo.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rdiSeikyuSyubetuK)
        Me.GroupBox6.Controls.Add(Me.rdiSeikyuSyubetuS)
        Me.GroupBox6.Controls.Add(Me.rdiSeikyuSyubetuSK)
        Me.GroupBox6.Location = New System.Drawing.Point(380, 20)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(280, 44)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " 種別 "
        '
        'rdiSeikyuSyubetuK
        '
        Me.rdiSeikyuSyubetuK.AutoSize = True
        Me.rdiSeikyuSyubetuK.Location = New System.Drawing.Point(192, 20)
        Me.rdiSeikyuSyubetuK.Name = "rdiSeikyuSyubetuK"
        Me.rdiSeikyuSyubetuK.Size = New System.Drawing.Size(71, 16)
        Me.rdiSeikyuSyubetuK.TabIndex = 2
        Me.rdiSeikyuSyubetuK.Text = "国保のみ"
        Me.rdiSeikyuSyubetuK.UseVisualStyleBackColor = True
        '
        'rdiSeikyuSyubetuS
        '
        Me.rdiSeikyuSyubetuS.AutoSize = True
        Me.rdiSeikyuSyubetuS.Location = New System.Drawing.Point(108, 20)
        Me.rdiSeikyuSyubetuS.Name = "rdiSeikyuSyubetuS"
        Me.rdiSeikyuSyubetuS.Size = New System.Drawing.Size(71, 16)
        Me.rdiSeikyuSyubetuS.TabIndex = 1
        Me.rdiSeikyuSyubetuS.Text = "社保のみ"
        Me.rdiSeikyuSyubetuS.UseVisualStyleBackColor = True
        '
        'rdiSeikyuSyubetuSK
        '
        Me.rdiSeikyuSyubetuSK.AutoSize = True
        Me.rdiSeikyuSyubetuSK.Checked = True
        Me.rdiSeikyuSyubetuSK.Location = New System.Drawing.Point(12, 20)
        Me.rdiSeikyuSyubetuSK.Name = "rdiSeikyuSyubetuSK"
        Me.rdiSeikyuSyubetuSK.Size = New System.Drawing.Size(83, 16)
        Me.rdiSeikyuSyubetuSK.TabIndex = 0
        Me.rdiSeikyuSyubetuSK.TabStop = True
        Me.rdiSeikyuSyubetuSK.Text = "社保と国保"
        Me.rdiSeikyuSyubetuSK.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnSeikyuSKRelease)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.btnSeikyuSKRead)
        Me.GroupBox7.Controls.Add(Me.lsvSeikyuKList)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.lsvSeikyuSList)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 316)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(760, 200)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = " 請求済レセプト（ 個別選択、複数可 ） "
        '
        'btnSeikyuSKRelease
        '
        Me.btnSeikyuSKRelease.Location = New System.Drawing.Point(664, 68)
        Me.btnSeikyuSKRelease.Name = "btnSeikyuSKRelease"
        Me.btnSeikyuSKRelease.Size = New System.Drawing.Size(84, 32)
        Me.btnSeikyuSKRelease.TabIndex = 6
        Me.btnSeikyuSKRelease.Text = "選択解除"
        Me.btnSeikyuSKRelease.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(443, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "※ 個別選択の場合の読み込み順は、診療月毎に社保，国保の順で読み込みます。"
        '
        'btnSeikyuSKRead
        '
        Me.btnSeikyuSKRead.Location = New System.Drawing.Point(664, 32)
        Me.btnSeikyuSKRead.Name = "btnSeikyuSKRead"
        Me.btnSeikyuSKRead.Size = New System.Drawing.Size(84, 32)
        Me.btnSeikyuSKRead.TabIndex = 5
        Me.btnSeikyuSKRead.Text = "読み込み"
        Me.btnSeikyuSKRead.UseVisualStyleBackColor = True
        '
        'lsvSeikyuKList
        '
        Me.lsvSeikyuKList.FullRowSelect = True
        Me.lsvSeikyuKList.GridLines = True
        Me.lsvSeikyuKList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvSeikyuKList.HideSelection = False
        Me.lsvSeikyuKList.Location = New System.Drawing.Point(340, 32)
        Me.lsvSeikyuKList.Name = "lsvSeikyuKList"
        Me.lsvSeikyuKList.Size = New System.Drawing.Size(320, 144)
        Me.lsvSeikyuKList.TabIndex = 3
        Me.lsvSeikyuKList.UseCompatibleStateImageBehavior = False
        Me.lsvSeikyuKList.View = System.Windows.Forms.View.Details
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(340, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "国保"
        '
        'lsvSeikyuSList
        '
        Me.lsvSeikyuSList.FullRowSelect = True
        Me.lsvSeikyuSList.GridLines = True
        Me.lsvSeikyuSList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvSeikyuSList.HideSelection = False
        Me.lsvSeikyuSList.Location = New System.Drawing.Point(12, 32)
        Me.lsvSeikyuSList.Name = "lsvSeikyuSList"
        Me.lsvSeikyuSList.Size = New System.Drawing.Size(320, 144)
        Me.lsvSeikyuSList.TabIndex = 1
        Me.lsvSeikyuSList.UseCompatibleStateImageBehavior = False
        Me.lsvSeikyuSList.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "社保"
        '
        'btnRezeptOpen
        '
        Me.btnRezeptOpen.Location = New System.Drawing.Point(12, 524)
        Me.btnRezeptOpen.Name = "btnRezeptOpen"
        Me.btnRezeptOpen.Size = New System.Drawing.Size(176, 32)
        Me.btnRezeptOpen.TabIndex = 3
        Me.btnRezeptOpen.Text = "レセプトファイルを直接開く"
        Me.btnRezeptOpen.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(688, 524)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(84, 32)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbJyuranKikan)
        Me.GroupBox3.Location = New System.Drawing.Point(664, 20)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(88, 44)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " 縦覧点検 "
        '
        'cmbJyuranKikan
        '
        Me.cmbJyuranKikan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJyuranKikan.FormattingEnabled = True
        Me.cmbJyuranKikan.Items.AddRange(New Object() {"なし", "１ヶ月分", "２ヶ月分", "３ヶ月分", "４ヶ月分", "５ヶ月分", "６ヶ月分"})
        Me.cmbJyuranKikan.Location = New System.Drawing.Point(8, 18)
        Me.cmbJyuranKikan.Name = "cmbJyuranKikan"
        Me.cmbJyuranKikan.Size = New System.Drawing.Size(72, 20)
        Me.cmbJyuranKikan.TabIndex = 0
        '
        'Form_RezeptSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 563)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnRezeptOpen)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "Form_RezeptSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "読み込むレセプトを選択してください"
        Me.GroupBox1.ResumeLayout(False)
        Me.grpTenkenJyun.ResumeLayout(False)
        Me.grpTenkenJyun.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.grpSeikyuJyun.ResumeLayout(False)
        Me.grpSeikyuJyun.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdiTenkenSyubetuK As System.Windows.Forms.RadioButton
    Friend WithEvents rdiTenkenSyubetuS As System.Windows.Forms.RadioButton
    Friend WithEvents rdiTenkenSyubetuSK As System.Windows.Forms.RadioButton
    Friend WithEvents grpTenkenJyun As System.Windows.Forms.GroupBox
    Friend WithEvents rdiTenkenReadOrderSK As System.Windows.Forms.RadioButton
    Friend WithEvents rdiTenkenReadOrderNo As System.Windows.Forms.RadioButton
    Friend WithEvents lsvTenkenList As System.Windows.Forms.ListView
    Friend WithEvents btnTenkenRead As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSeikyuRead As System.Windows.Forms.Button
    Friend WithEvents lsvSeikyuList As System.Windows.Forms.ListView
    Friend WithEvents grpSeikyuJyun As System.Windows.Forms.GroupBox
    Friend WithEvents rdiSeikyuReadOrderSK As System.Windows.Forms.RadioButton
    Friend WithEvents rdiSeikyuReadOrderNo As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents rdiSeikyuSyubetuK As System.Windows.Forms.RadioButton
    Friend WithEvents rdiSeikyuSyubetuS As System.Windows.Forms.RadioButton
    Friend WithEvents rdiSeikyuSyubetuSK As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSeikyuSKRead As System.Windows.Forms.Button
    Friend WithEvents lsvSeikyuKList As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lsvSeikyuSList As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRezeptOpen As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSeikyuSKRelease As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbJyuranKikan As System.Windows.Forms.ComboBox
End Class
