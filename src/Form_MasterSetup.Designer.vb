<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_MasterSetup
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_MasterSetup))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblMasterFolder = New System.Windows.Forms.Label()
        Me.btnMasterFolderSelect = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnGetMasterSelectK = New System.Windows.Forms.Button()
        Me.lblGetMasterNameK = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnGetMasterSelectMulti = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnMasterFileDelete = New System.Windows.Forms.Button()
        Me.btnMasterFileSelectClear = New System.Windows.Forms.Button()
        Me.btnMasterFileRegist = New System.Windows.Forms.Button()
        Me.btnGetMasterSelectZ = New System.Windows.Forms.Button()
        Me.lblGetMasterNameZ = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnGetMasterSelectB = New System.Windows.Forms.Button()
        Me.lblGetMasterNameB = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnGetMasterSelectC = New System.Windows.Forms.Button()
        Me.lblGetMasterNameC = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnGetMasterSelectT = New System.Windows.Forms.Button()
        Me.lblGetMasterNameT = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnGetMasterSelectY = New System.Windows.Forms.Button()
        Me.lblGetMasterNameY = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnGetMasterSelectS = New System.Windows.Forms.Button()
        Me.lblGetMasterNameS = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudYear = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lnkIryohoken2 = New System.Windows.Forms.LinkLabel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lnkIryohoken = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lsvMasterFileList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rdiMasterUseLatest = New System.Windows.Forms.RadioButton()
        Me.rdiMasterUseMatch = New System.Windows.Forms.RadioButton()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(156, 28)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "基本マスタの格納フォルダ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMasterFolder
        '
        Me.lblMasterFolder.AutoEllipsis = True
        Me.lblMasterFolder.BackColor = System.Drawing.SystemColors.Window
        Me.lblMasterFolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMasterFolder.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMasterFolder.Location = New System.Drawing.Point(168, 12)
        Me.lblMasterFolder.Name = "lblMasterFolder"
        Me.lblMasterFolder.Size = New System.Drawing.Size(768, 28)
        Me.lblMasterFolder.TabIndex = 2
        Me.lblMasterFolder.Text = "C:\"
        Me.lblMasterFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMasterFolderSelect
        '
        Me.btnMasterFolderSelect.Location = New System.Drawing.Point(940, 12)
        Me.btnMasterFolderSelect.Name = "btnMasterFolderSelect"
        Me.btnMasterFolderSelect.Size = New System.Drawing.Size(56, 28)
        Me.btnMasterFolderSelect.TabIndex = 3
        Me.btnMasterFolderSelect.Text = "選択"
        Me.btnMasterFolderSelect.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.btnGetMasterSelectMulti)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.btnMasterFileDelete)
        Me.GroupBox1.Controls.Add(Me.btnMasterFileSelectClear)
        Me.GroupBox1.Controls.Add(Me.btnMasterFileRegist)
        Me.GroupBox1.Controls.Add(Me.btnGetMasterSelectZ)
        Me.GroupBox1.Controls.Add(Me.lblGetMasterNameZ)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.btnGetMasterSelectB)
        Me.GroupBox1.Controls.Add(Me.lblGetMasterNameB)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.btnGetMasterSelectC)
        Me.GroupBox1.Controls.Add(Me.lblGetMasterNameC)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.btnGetMasterSelectT)
        Me.GroupBox1.Controls.Add(Me.lblGetMasterNameT)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.btnGetMasterSelectY)
        Me.GroupBox1.Controls.Add(Me.lblGetMasterNameY)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.btnGetMasterSelectS)
        Me.GroupBox1.Controls.Add(Me.lblGetMasterNameS)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.nudMonth)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.nudYear)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(600, 268)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " 基本マスタファイル "
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.btnGetMasterSelectK)
        Me.Panel1.Controls.Add(Me.lblGetMasterNameK)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Location = New System.Drawing.Point(188, 176)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(408, 48)
        Me.Panel1.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(2, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(402, 16)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "※2016年4月より設定可（入院料を算定しない医療機関は設定不要）"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGetMasterSelectK
        '
        Me.btnGetMasterSelectK.Location = New System.Drawing.Point(354, 4)
        Me.btnGetMasterSelectK.Name = "btnGetMasterSelectK"
        Me.btnGetMasterSelectK.Size = New System.Drawing.Size(48, 24)
        Me.btnGetMasterSelectK.TabIndex = 30
        Me.btnGetMasterSelectK.Text = "選択"
        Me.btnGetMasterSelectK.UseVisualStyleBackColor = True
        '
        'lblGetMasterNameK
        '
        Me.lblGetMasterNameK.BackColor = System.Drawing.SystemColors.Window
        Me.lblGetMasterNameK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGetMasterNameK.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGetMasterNameK.Location = New System.Drawing.Point(118, 4)
        Me.lblGetMasterNameK.Name = "lblGetMasterNameK"
        Me.lblGetMasterNameK.Size = New System.Drawing.Size(232, 24)
        Me.lblGetMasterNameK.TabIndex = 29
        Me.lblGetMasterNameK.Text = "診療行為マスタ (S)"
        Me.lblGetMasterNameK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(2, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 24)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "病棟ｺｰﾄﾞマスタ (K)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGetMasterSelectMulti
        '
        Me.btnGetMasterSelectMulti.Location = New System.Drawing.Point(520, 228)
        Me.btnGetMasterSelectMulti.Name = "btnGetMasterSelectMulti"
        Me.btnGetMasterSelectMulti.Size = New System.Drawing.Size(68, 32)
        Me.btnGetMasterSelectMulti.TabIndex = 33
        Me.btnGetMasterSelectMulti.Text = "複数選択"
        Me.btnGetMasterSelectMulti.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(8, 232)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(512, 16)
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "※ マスタファイルをこのウィンドウにドラッグ＆ドロップすると、自動判別されます。"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(8, 244)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(512, 20)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "※ 前月から変更のないマスタは、選択せず空欄のままで登録してください。"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnMasterFileDelete
        '
        Me.btnMasterFileDelete.Location = New System.Drawing.Point(92, 136)
        Me.btnMasterFileDelete.Name = "btnMasterFileDelete"
        Me.btnMasterFileDelete.Size = New System.Drawing.Size(87, 32)
        Me.btnMasterFileDelete.TabIndex = 30
        Me.btnMasterFileDelete.Text = "指定年月削除"
        Me.btnMasterFileDelete.UseVisualStyleBackColor = True
        '
        'btnMasterFileSelectClear
        '
        Me.btnMasterFileSelectClear.Location = New System.Drawing.Point(12, 136)
        Me.btnMasterFileSelectClear.Name = "btnMasterFileSelectClear"
        Me.btnMasterFileSelectClear.Size = New System.Drawing.Size(76, 32)
        Me.btnMasterFileSelectClear.TabIndex = 29
        Me.btnMasterFileSelectClear.Text = "選択クリア"
        Me.btnMasterFileSelectClear.UseVisualStyleBackColor = True
        '
        'btnMasterFileRegist
        '
        Me.btnMasterFileRegist.Location = New System.Drawing.Point(12, 96)
        Me.btnMasterFileRegist.Name = "btnMasterFileRegist"
        Me.btnMasterFileRegist.Size = New System.Drawing.Size(168, 36)
        Me.btnMasterFileRegist.TabIndex = 28
        Me.btnMasterFileRegist.Text = "登録・更新"
        Me.btnMasterFileRegist.UseVisualStyleBackColor = True
        '
        'btnGetMasterSelectZ
        '
        Me.btnGetMasterSelectZ.Location = New System.Drawing.Point(544, 148)
        Me.btnGetMasterSelectZ.Name = "btnGetMasterSelectZ"
        Me.btnGetMasterSelectZ.Size = New System.Drawing.Size(48, 24)
        Me.btnGetMasterSelectZ.TabIndex = 27
        Me.btnGetMasterSelectZ.Text = "選択"
        Me.btnGetMasterSelectZ.UseVisualStyleBackColor = True
        '
        'lblGetMasterNameZ
        '
        Me.lblGetMasterNameZ.BackColor = System.Drawing.SystemColors.Window
        Me.lblGetMasterNameZ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGetMasterNameZ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGetMasterNameZ.Location = New System.Drawing.Point(308, 148)
        Me.lblGetMasterNameZ.Name = "lblGetMasterNameZ"
        Me.lblGetMasterNameZ.Size = New System.Drawing.Size(232, 24)
        Me.lblGetMasterNameZ.TabIndex = 26
        Me.lblGetMasterNameZ.Text = "診療行為マスタ (S)"
        Me.lblGetMasterNameZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(192, 148)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(115, 24)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "修飾語マスタ (Z)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGetMasterSelectB
        '
        Me.btnGetMasterSelectB.Location = New System.Drawing.Point(544, 124)
        Me.btnGetMasterSelectB.Name = "btnGetMasterSelectB"
        Me.btnGetMasterSelectB.Size = New System.Drawing.Size(48, 24)
        Me.btnGetMasterSelectB.TabIndex = 24
        Me.btnGetMasterSelectB.Text = "選択"
        Me.btnGetMasterSelectB.UseVisualStyleBackColor = True
        '
        'lblGetMasterNameB
        '
        Me.lblGetMasterNameB.BackColor = System.Drawing.SystemColors.Window
        Me.lblGetMasterNameB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGetMasterNameB.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGetMasterNameB.Location = New System.Drawing.Point(308, 124)
        Me.lblGetMasterNameB.Name = "lblGetMasterNameB"
        Me.lblGetMasterNameB.Size = New System.Drawing.Size(232, 24)
        Me.lblGetMasterNameB.TabIndex = 23
        Me.lblGetMasterNameB.Text = "診療行為マスタ (S)"
        Me.lblGetMasterNameB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(192, 124)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(115, 24)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "傷病名マスタ (B)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGetMasterSelectC
        '
        Me.btnGetMasterSelectC.Location = New System.Drawing.Point(544, 100)
        Me.btnGetMasterSelectC.Name = "btnGetMasterSelectC"
        Me.btnGetMasterSelectC.Size = New System.Drawing.Size(48, 24)
        Me.btnGetMasterSelectC.TabIndex = 21
        Me.btnGetMasterSelectC.Text = "選択"
        Me.btnGetMasterSelectC.UseVisualStyleBackColor = True
        '
        'lblGetMasterNameC
        '
        Me.lblGetMasterNameC.BackColor = System.Drawing.SystemColors.Window
        Me.lblGetMasterNameC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGetMasterNameC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGetMasterNameC.Location = New System.Drawing.Point(308, 100)
        Me.lblGetMasterNameC.Name = "lblGetMasterNameC"
        Me.lblGetMasterNameC.Size = New System.Drawing.Size(232, 24)
        Me.lblGetMasterNameC.TabIndex = 20
        Me.lblGetMasterNameC.Text = "診療行為マスタ (S)"
        Me.lblGetMasterNameC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(192, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(115, 24)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "コメントマスタ (C)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGetMasterSelectT
        '
        Me.btnGetMasterSelectT.Location = New System.Drawing.Point(544, 76)
        Me.btnGetMasterSelectT.Name = "btnGetMasterSelectT"
        Me.btnGetMasterSelectT.Size = New System.Drawing.Size(48, 24)
        Me.btnGetMasterSelectT.TabIndex = 18
        Me.btnGetMasterSelectT.Text = "選択"
        Me.btnGetMasterSelectT.UseVisualStyleBackColor = True
        '
        'lblGetMasterNameT
        '
        Me.lblGetMasterNameT.BackColor = System.Drawing.SystemColors.Window
        Me.lblGetMasterNameT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGetMasterNameT.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGetMasterNameT.Location = New System.Drawing.Point(308, 76)
        Me.lblGetMasterNameT.Name = "lblGetMasterNameT"
        Me.lblGetMasterNameT.Size = New System.Drawing.Size(232, 24)
        Me.lblGetMasterNameT.TabIndex = 17
        Me.lblGetMasterNameT.Text = "診療行為マスタ (S)"
        Me.lblGetMasterNameT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(192, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(115, 24)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "特定器材マスタ (T)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGetMasterSelectY
        '
        Me.btnGetMasterSelectY.Location = New System.Drawing.Point(544, 52)
        Me.btnGetMasterSelectY.Name = "btnGetMasterSelectY"
        Me.btnGetMasterSelectY.Size = New System.Drawing.Size(48, 24)
        Me.btnGetMasterSelectY.TabIndex = 15
        Me.btnGetMasterSelectY.Text = "選択"
        Me.btnGetMasterSelectY.UseVisualStyleBackColor = True
        '
        'lblGetMasterNameY
        '
        Me.lblGetMasterNameY.BackColor = System.Drawing.SystemColors.Window
        Me.lblGetMasterNameY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGetMasterNameY.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGetMasterNameY.Location = New System.Drawing.Point(308, 52)
        Me.lblGetMasterNameY.Name = "lblGetMasterNameY"
        Me.lblGetMasterNameY.Size = New System.Drawing.Size(232, 24)
        Me.lblGetMasterNameY.TabIndex = 14
        Me.lblGetMasterNameY.Text = "診療行為マスタ (S)"
        Me.lblGetMasterNameY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(192, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 24)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "医薬品マスタ (Y)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGetMasterSelectS
        '
        Me.btnGetMasterSelectS.Location = New System.Drawing.Point(544, 28)
        Me.btnGetMasterSelectS.Name = "btnGetMasterSelectS"
        Me.btnGetMasterSelectS.Size = New System.Drawing.Size(48, 24)
        Me.btnGetMasterSelectS.TabIndex = 12
        Me.btnGetMasterSelectS.Text = "選択"
        Me.btnGetMasterSelectS.UseVisualStyleBackColor = True
        '
        'lblGetMasterNameS
        '
        Me.lblGetMasterNameS.BackColor = System.Drawing.SystemColors.Window
        Me.lblGetMasterNameS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGetMasterNameS.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGetMasterNameS.Location = New System.Drawing.Point(308, 28)
        Me.lblGetMasterNameS.Name = "lblGetMasterNameS"
        Me.lblGetMasterNameS.Size = New System.Drawing.Size(232, 24)
        Me.lblGetMasterNameS.TabIndex = 11
        Me.lblGetMasterNameS.Text = "診療行為マスタ (S)"
        Me.lblGetMasterNameS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(192, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 24)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "診療行為マスタ (S)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(156, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 20)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "月"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudMonth
        '
        Me.nudMonth.BackColor = System.Drawing.SystemColors.Window
        Me.nudMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudMonth.Location = New System.Drawing.Point(108, 56)
        Me.nudMonth.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.nudMonth.Name = "nudMonth"
        Me.nudMonth.ReadOnly = True
        Me.nudMonth.Size = New System.Drawing.Size(44, 26)
        Me.nudMonth.TabIndex = 8
        Me.nudMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudMonth.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(84, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 20)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "年"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudYear
        '
        Me.nudYear.BackColor = System.Drawing.SystemColors.Window
        Me.nudYear.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudYear.Location = New System.Drawing.Point(16, 56)
        Me.nudYear.Maximum = New Decimal(New Integer() {2028, 0, 0, 0})
        Me.nudYear.Minimum = New Decimal(New Integer() {2006, 0, 0, 0})
        Me.nudYear.Name = "nudYear"
        Me.nudYear.ReadOnly = True
        Me.nudYear.Size = New System.Drawing.Size(64, 26)
        Me.nudYear.TabIndex = 6
        Me.nudYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudYear.Value = New Decimal(New Integer() {2008, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(64, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 20)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "（ 西暦 ）"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 20)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "診療年月"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lnkIryohoken2)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.lnkIryohoken)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(624, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(372, 220)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " 基本マスタファイルについて "
        '
        'lnkIryohoken2
        '
        Me.lnkIryohoken2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lnkIryohoken2.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lnkIryohoken2.Location = New System.Drawing.Point(12, 108)
        Me.lnkIryohoken2.Name = "lnkIryohoken2"
        Me.lnkIryohoken2.Size = New System.Drawing.Size(352, 24)
        Me.lnkIryohoken2.TabIndex = 2
        Me.lnkIryohoken2.TabStop = True
        Me.lnkIryohoken2.Text = "（ https://shinryohoshu.mhlw.go.jp/ ）"
        Me.lnkIryohoken2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(12, 160)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(352, 48)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "※必要なファイルは、診療行為マスタ、医薬品マスタ、特定器材マスタ、コメントマスタ、傷病名マスタ、修飾語マスタの６つです。"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(352, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "＜ 厚生労働省保険局運営ホームページ ＞"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkIryohoken
        '
        Me.lnkIryohoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lnkIryohoken.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkIryohoken.Location = New System.Drawing.Point(12, 84)
        Me.lnkIryohoken.Name = "lnkIryohoken"
        Me.lnkIryohoken.Size = New System.Drawing.Size(352, 24)
        Me.lnkIryohoken.TabIndex = 1
        Me.lnkIryohoken.TabStop = True
        Me.lnkIryohoken.Text = "診療報酬情報提供サービス"
        Me.lnkIryohoken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(352, 56)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "E-Rezept を使用してレセプトを表示するには基本マスタが必要です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "基本マスタは以下のサイトで提供さ" & _
            "れています。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(12, 328)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(184, 20)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "基本マスタファイル登録リスト"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsvMasterFileList
        '
        Me.lsvMasterFileList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lsvMasterFileList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvMasterFileList.FullRowSelect = True
        Me.lsvMasterFileList.GridLines = True
        Me.lsvMasterFileList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvMasterFileList.HideSelection = False
        Me.lsvMasterFileList.Location = New System.Drawing.Point(12, 352)
        Me.lsvMasterFileList.MultiSelect = False
        Me.lsvMasterFileList.Name = "lsvMasterFileList"
        Me.lsvMasterFileList.Size = New System.Drawing.Size(984, 216)
        Me.lsvMasterFileList.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.lsvMasterFileList.TabIndex = 7
        Me.lsvMasterFileList.UseCompatibleStateImageBehavior = False
        Me.lsvMasterFileList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "診療年月"
        Me.ColumnHeader1.Width = 108
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "診療行為マスタ"
        Me.ColumnHeader2.Width = 122
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "医薬品マスタ"
        Me.ColumnHeader3.Width = 122
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "特定器材マスタ"
        Me.ColumnHeader4.Width = 122
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "コメントマスタ"
        Me.ColumnHeader5.Width = 122
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "傷病名マスタ"
        Me.ColumnHeader6.Width = 122
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "修飾語マスタ"
        Me.ColumnHeader7.Width = 122
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "病棟ｺｰﾄﾞマスタ"
        Me.ColumnHeader8.Width = 122
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdiMasterUseLatest)
        Me.GroupBox3.Controls.Add(Me.rdiMasterUseMatch)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 580)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(432, 52)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " 基本マスタの利用方法 "
        '
        'rdiMasterUseLatest
        '
        Me.rdiMasterUseLatest.Location = New System.Drawing.Point(212, 24)
        Me.rdiMasterUseLatest.Name = "rdiMasterUseLatest"
        Me.rdiMasterUseLatest.Size = New System.Drawing.Size(216, 22)
        Me.rdiMasterUseLatest.TabIndex = 1
        Me.rdiMasterUseLatest.TabStop = True
        Me.rdiMasterUseLatest.Text = "登録されている最新のマスタを使用"
        Me.rdiMasterUseLatest.UseVisualStyleBackColor = True
        '
        'rdiMasterUseMatch
        '
        Me.rdiMasterUseMatch.Location = New System.Drawing.Point(12, 24)
        Me.rdiMasterUseMatch.Name = "rdiMasterUseMatch"
        Me.rdiMasterUseMatch.Size = New System.Drawing.Size(192, 22)
        Me.rdiMasterUseMatch.TabIndex = 0
        Me.rdiMasterUseMatch.TabStop = True
        Me.rdiMasterUseMatch.Text = "診療年月に合ったマスタを使用"
        Me.rdiMasterUseMatch.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(868, 596)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(128, 36)
        Me.btnClose.TabIndex = 30
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(476, 572)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(520, 24)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "※ 登録を省略した診療月の基本マスタは、それ以前の一番新しい基本マスタが適用されます。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form_MasterSetup
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1008, 641)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lsvMasterFileList)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnMasterFolderSelect)
        Me.Controls.Add(Me.lblMasterFolder)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1024, 680)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 680)
        Me.Name = "Form_MasterSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "基本マスタファイル設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.nudMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMasterFolder As System.Windows.Forms.Label
    Friend WithEvents btnMasterFolderSelect As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lnkIryohoken As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnGetMasterSelectS As System.Windows.Forms.Button
    Friend WithEvents lblGetMasterNameS As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnGetMasterSelectZ As System.Windows.Forms.Button
    Friend WithEvents lblGetMasterNameZ As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnGetMasterSelectB As System.Windows.Forms.Button
    Friend WithEvents lblGetMasterNameB As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnGetMasterSelectC As System.Windows.Forms.Button
    Friend WithEvents lblGetMasterNameC As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnGetMasterSelectT As System.Windows.Forms.Button
    Friend WithEvents lblGetMasterNameT As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnGetMasterSelectY As System.Windows.Forms.Button
    Friend WithEvents lblGetMasterNameY As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnMasterFileSelectClear As System.Windows.Forms.Button
    Friend WithEvents btnMasterFileRegist As System.Windows.Forms.Button
    Friend WithEvents btnMasterFileDelete As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lnkIryohoken2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lsvMasterFileList As System.Windows.Forms.ListView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdiMasterUseMatch As System.Windows.Forms.RadioButton
    Friend WithEvents rdiMasterUseLatest As System.Windows.Forms.RadioButton
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnGetMasterSelectMulti As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnGetMasterSelectK As System.Windows.Forms.Button
    Friend WithEvents lblGetMasterNameK As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As Label
    Friend WithEvents ColumnHeader8 As ColumnHeader
End Class
