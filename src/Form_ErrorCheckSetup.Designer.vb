<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ErrorCheckSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_ErrorCheckSetup))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkHoken = New System.Windows.Forms.CheckBox
        Me.chkKouhi = New System.Windows.Forms.CheckBox
        Me.chkTatekei = New System.Windows.Forms.CheckBox
        Me.chkCode = New System.Windows.Forms.CheckBox
        Me.chkComment = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkSyobyo = New System.Windows.Forms.CheckBox
        Me.chkSyobyo2 = New System.Windows.Forms.CheckBox
        Me.chkSyobyo3 = New System.Windows.Forms.CheckBox
        Me.chkSyobyo4 = New System.Windows.Forms.CheckBox
        Me.rdiSyobyo4Kanzen = New System.Windows.Forms.RadioButton
        Me.rdiSyobyo4Utagai = New System.Windows.Forms.RadioButton
        Me.chkSyobyo4Tenki = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkSyobyo5 = New System.Windows.Forms.CheckBox
        Me.nudSyobyo5Month = New System.Windows.Forms.NumericUpDown
        Me.lblSyobyo5Month = New System.Windows.Forms.Label
        Me.chkSyobyo5Tenki = New System.Windows.Forms.CheckBox
        Me.chkSyobyo6 = New System.Windows.Forms.CheckBox
        Me.nudSyobyo6Month = New System.Windows.Forms.NumericUpDown
        Me.lblSyobyo6Month = New System.Windows.Forms.Label
        Me.chkSyobyo6Tenki = New System.Windows.Forms.CheckBox
        Me.txtSyobyo6Str = New System.Windows.Forms.TextBox
        Me.txtSyobyo6NotStr = New System.Windows.Forms.TextBox
        Me.chkSyobyo7 = New System.Windows.Forms.CheckBox
        Me.nudSyobyo7Month = New System.Windows.Forms.NumericUpDown
        Me.lblSyobyo7Month = New System.Windows.Forms.Label
        Me.chkSyobyo7Tenki = New System.Windows.Forms.CheckBox
        Me.txtSyobyo7Str = New System.Windows.Forms.TextBox
        Me.txtSyobyo7NotStr = New System.Windows.Forms.TextBox
        Me.chkSyobyo8 = New System.Windows.Forms.CheckBox
        Me.nudSyobyo8Month = New System.Windows.Forms.NumericUpDown
        Me.lblSyobyo8Month = New System.Windows.Forms.Label
        Me.chkSyobyo8Tenki = New System.Windows.Forms.CheckBox
        Me.txtSyobyo8Str = New System.Windows.Forms.TextBox
        Me.txtSyobyo8NotStr = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkSyobyo9 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudSyobyo9Gairai = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudSyobyo9Nyuin = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkSyobyo9SOFlag = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudSyobyo5Month, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSyobyo6Month, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSyobyo7Month, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSyobyo8Month, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSyobyo9Gairai, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSyobyo9Nyuin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkHoken)
        Me.GroupBox1.Controls.Add(Me.chkKouhi)
        Me.GroupBox1.Controls.Add(Me.chkTatekei)
        Me.GroupBox1.Controls.Add(Me.chkCode)
        Me.GroupBox1.Controls.Add(Me.chkComment)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(620, 74)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " 基本チェック "
        '
        'chkHoken
        '
        Me.chkHoken.AutoSize = True
        Me.chkHoken.Location = New System.Drawing.Point(12, 20)
        Me.chkHoken.Name = "chkHoken"
        Me.chkHoken.TabIndex = 0
        Me.chkHoken.Text = "保険者番号・記号番号"
        Me.chkHoken.UseVisualStyleBackColor = True
        '
        'chkKouhi
        '
        Me.chkKouhi.AutoSize = True
        Me.chkKouhi.Location = New System.Drawing.Point(212, 20)
        Me.chkKouhi.Name = "chkKouhi"
        Me.chkKouhi.TabIndex = 1
        Me.chkKouhi.Text = "公費負担者番号・受給者番号"
        Me.chkKouhi.UseVisualStyleBackColor = True
        '
        'chkTatekei
        '
        Me.chkTatekei.AutoSize = True
        Me.chkTatekei.Location = New System.Drawing.Point(430, 20)
        Me.chkTatekei.Name = "chkTatekei"
        Me.chkTatekei.TabIndex = 2
        Me.chkTatekei.Text = "療養給付の縦計"
        Me.chkTatekei.UseVisualStyleBackColor = True
        '
        'chkCode
        '
        Me.chkCode.AutoSize = True
        Me.chkCode.Location = New System.Drawing.Point(12, 46)
        Me.chkCode.Name = "chkCode"
        Me.chkCode.TabIndex = 3
        Me.chkCode.Text = "マスタにないコード"
        Me.chkCode.UseVisualStyleBackColor = True
        '
        'chkComment
        '
        Me.chkComment.AutoSize = True
        Me.chkComment.Location = New System.Drawing.Point(212, 46)
        Me.chkComment.Name = "chkComment"
        Me.chkComment.TabIndex = 4
        Me.chkComment.Text = "コメントの入力規則"
        Me.chkComment.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkSyobyo)
        Me.GroupBox2.Controls.Add(Me.chkSyobyo2)
        Me.GroupBox2.Controls.Add(Me.chkSyobyo3)
        Me.GroupBox2.Controls.Add(Me.chkSyobyo4)
        Me.GroupBox2.Controls.Add(Me.rdiSyobyo4Kanzen)
        Me.GroupBox2.Controls.Add(Me.rdiSyobyo4Utagai)
        Me.GroupBox2.Controls.Add(Me.chkSyobyo4Tenki)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 88)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(620, 100)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " 傷病名・初診料チェック "
        '
        'chkSyobyo
        '
        Me.chkSyobyo.AutoSize = True
        Me.chkSyobyo.Location = New System.Drawing.Point(12, 20)
        Me.chkSyobyo.Name = "chkSyobyo"
        Me.chkSyobyo.TabIndex = 0
        Me.chkSyobyo.Text = "傷病名の記載漏れ・初診料と継続病名"
        Me.chkSyobyo.UseVisualStyleBackColor = True
        '
        'chkSyobyo2
        '
        Me.chkSyobyo2.AutoSize = True
        Me.chkSyobyo2.Location = New System.Drawing.Point(330, 20)
        Me.chkSyobyo2.Name = "chkSyobyo2"
        Me.chkSyobyo2.TabIndex = 1
        Me.chkSyobyo2.Text = "複数初診の算定"
        Me.chkSyobyo2.UseVisualStyleBackColor = True
        '
        'chkSyobyo3
        '
        Me.chkSyobyo3.AutoSize = True
        Me.chkSyobyo3.Location = New System.Drawing.Point(12, 46)
        Me.chkSyobyo3.Name = "chkSyobyo3"
        Me.chkSyobyo3.TabIndex = 2
        Me.chkSyobyo3.Text = "傷病名コードの重複"
        Me.chkSyobyo3.UseVisualStyleBackColor = True
        '
        'chkSyobyo4
        '
        Me.chkSyobyo4.AutoSize = True
        Me.chkSyobyo4.Location = New System.Drawing.Point(12, 72)
        Me.chkSyobyo4.Name = "chkSyobyo4"
        Me.chkSyobyo4.TabIndex = 3
        Me.chkSyobyo4.Text = "傷病名の重複"
        Me.chkSyobyo4.UseVisualStyleBackColor = True
        '
        'rdiSyobyo4Kanzen
        '
        Me.rdiSyobyo4Kanzen.AutoSize = True
        Me.rdiSyobyo4Kanzen.Location = New System.Drawing.Point(120, 72)
        Me.rdiSyobyo4Kanzen.Name = "rdiSyobyo4Kanzen"
        Me.rdiSyobyo4Kanzen.TabIndex = 4
        Me.rdiSyobyo4Kanzen.Text = "完全一致"
        Me.rdiSyobyo4Kanzen.UseVisualStyleBackColor = True
        '
        'rdiSyobyo4Utagai
        '
        Me.rdiSyobyo4Utagai.AutoSize = True
        Me.rdiSyobyo4Utagai.Location = New System.Drawing.Point(230, 72)
        Me.rdiSyobyo4Utagai.Name = "rdiSyobyo4Utagai"
        Me.rdiSyobyo4Utagai.TabIndex = 5
        Me.rdiSyobyo4Utagai.Text = "「疑い」を除いて比較"
        Me.rdiSyobyo4Utagai.UseVisualStyleBackColor = True
        '
        'chkSyobyo4Tenki
        '
        Me.chkSyobyo4Tenki.AutoSize = True
        Me.chkSyobyo4Tenki.Location = New System.Drawing.Point(430, 72)
        Me.chkSyobyo4Tenki.Name = "chkSyobyo4Tenki"
        Me.chkSyobyo4Tenki.TabIndex = 6
        Me.chkSyobyo4Tenki.Text = "転帰なしのみ"
        Me.chkSyobyo4Tenki.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.chkSyobyo5)
        Me.GroupBox3.Controls.Add(Me.nudSyobyo5Month)
        Me.GroupBox3.Controls.Add(Me.lblSyobyo5Month)
        Me.GroupBox3.Controls.Add(Me.chkSyobyo5Tenki)
        Me.GroupBox3.Controls.Add(Me.chkSyobyo6)
        Me.GroupBox3.Controls.Add(Me.nudSyobyo6Month)
        Me.GroupBox3.Controls.Add(Me.lblSyobyo6Month)
        Me.GroupBox3.Controls.Add(Me.chkSyobyo6Tenki)
        Me.GroupBox3.Controls.Add(Me.txtSyobyo6Str)
        Me.GroupBox3.Controls.Add(Me.txtSyobyo6NotStr)
        Me.GroupBox3.Controls.Add(Me.chkSyobyo7)
        Me.GroupBox3.Controls.Add(Me.nudSyobyo7Month)
        Me.GroupBox3.Controls.Add(Me.lblSyobyo7Month)
        Me.GroupBox3.Controls.Add(Me.chkSyobyo7Tenki)
        Me.GroupBox3.Controls.Add(Me.txtSyobyo7Str)
        Me.GroupBox3.Controls.Add(Me.txtSyobyo7NotStr)
        Me.GroupBox3.Controls.Add(Me.chkSyobyo8)
        Me.GroupBox3.Controls.Add(Me.nudSyobyo8Month)
        Me.GroupBox3.Controls.Add(Me.lblSyobyo8Month)
        Me.GroupBox3.Controls.Add(Me.chkSyobyo8Tenki)
        Me.GroupBox3.Controls.Add(Me.txtSyobyo8Str)
        Me.GroupBox3.Controls.Add(Me.txtSyobyo8NotStr)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 194)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(620, 146)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " 病名消し忘れチェック "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(160, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "開始から"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(356, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "含む語（空白区切り）"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(488, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "除く語（空白区切り）"
        '
        'chkSyobyo5
        '
        Me.chkSyobyo5.AutoSize = True
        Me.chkSyobyo5.Location = New System.Drawing.Point(12, 40)
        Me.chkSyobyo5.Name = "chkSyobyo5"
        Me.chkSyobyo5.TabIndex = 3
        Me.chkSyobyo5.Text = "疑い病名"
        Me.chkSyobyo5.UseVisualStyleBackColor = True
        '
        'nudSyobyo5Month
        '
        Me.nudSyobyo5Month.Location = New System.Drawing.Point(106, 38)
        Me.nudSyobyo5Month.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudSyobyo5Month.Name = "nudSyobyo5Month"
        Me.nudSyobyo5Month.Size = New System.Drawing.Size(48, 19)
        Me.nudSyobyo5Month.TabIndex = 4
        '
        'lblSyobyo5Month
        '
        Me.lblSyobyo5Month.AutoSize = True
        Me.lblSyobyo5Month.Location = New System.Drawing.Point(158, 41)
        Me.lblSyobyo5Month.Name = "lblSyobyo5Month"
        Me.lblSyobyo5Month.TabIndex = 5
        Me.lblSyobyo5Month.Text = "ヶ月以上前"
        '
        'chkSyobyo5Tenki
        '
        Me.chkSyobyo5Tenki.AutoSize = True
        Me.chkSyobyo5Tenki.Location = New System.Drawing.Point(240, 40)
        Me.chkSyobyo5Tenki.Name = "chkSyobyo5Tenki"
        Me.chkSyobyo5Tenki.TabIndex = 6
        Me.chkSyobyo5Tenki.Text = "転帰なしのみ"
        Me.chkSyobyo5Tenki.UseVisualStyleBackColor = True
        '
        'chkSyobyo6
        '
        Me.chkSyobyo6.AutoSize = True
        Me.chkSyobyo6.Location = New System.Drawing.Point(12, 66)
        Me.chkSyobyo6.Name = "chkSyobyo6"
        Me.chkSyobyo6.TabIndex = 7
        Me.chkSyobyo6.Text = "指定病名１"
        Me.chkSyobyo6.UseVisualStyleBackColor = True
        '
        'nudSyobyo6Month
        '
        Me.nudSyobyo6Month.Location = New System.Drawing.Point(106, 64)
        Me.nudSyobyo6Month.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudSyobyo6Month.Name = "nudSyobyo6Month"
        Me.nudSyobyo6Month.Size = New System.Drawing.Size(48, 19)
        Me.nudSyobyo6Month.TabIndex = 8
        '
        'lblSyobyo6Month
        '
        Me.lblSyobyo6Month.AutoSize = True
        Me.lblSyobyo6Month.Location = New System.Drawing.Point(158, 67)
        Me.lblSyobyo6Month.Name = "lblSyobyo6Month"
        Me.lblSyobyo6Month.TabIndex = 9
        Me.lblSyobyo6Month.Text = "ヶ月以上前"
        '
        'chkSyobyo6Tenki
        '
        Me.chkSyobyo6Tenki.AutoSize = True
        Me.chkSyobyo6Tenki.Location = New System.Drawing.Point(240, 66)
        Me.chkSyobyo6Tenki.Name = "chkSyobyo6Tenki"
        Me.chkSyobyo6Tenki.TabIndex = 10
        Me.chkSyobyo6Tenki.Text = "転帰なしのみ"
        Me.chkSyobyo6Tenki.UseVisualStyleBackColor = True
        '
        'txtSyobyo6Str
        '
        Me.txtSyobyo6Str.Location = New System.Drawing.Point(356, 63)
        Me.txtSyobyo6Str.Name = "txtSyobyo6Str"
        Me.txtSyobyo6Str.Size = New System.Drawing.Size(126, 19)
        Me.txtSyobyo6Str.TabIndex = 11
        '
        'txtSyobyo6NotStr
        '
        Me.txtSyobyo6NotStr.Location = New System.Drawing.Point(488, 63)
        Me.txtSyobyo6NotStr.Name = "txtSyobyo6NotStr"
        Me.txtSyobyo6NotStr.Size = New System.Drawing.Size(120, 19)
        Me.txtSyobyo6NotStr.TabIndex = 12
        '
        'chkSyobyo7
        '
        Me.chkSyobyo7.AutoSize = True
        Me.chkSyobyo7.Location = New System.Drawing.Point(12, 92)
        Me.chkSyobyo7.Name = "chkSyobyo7"
        Me.chkSyobyo7.TabIndex = 13
        Me.chkSyobyo7.Text = "指定病名２"
        Me.chkSyobyo7.UseVisualStyleBackColor = True
        '
        'nudSyobyo7Month
        '
        Me.nudSyobyo7Month.Location = New System.Drawing.Point(106, 90)
        Me.nudSyobyo7Month.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudSyobyo7Month.Name = "nudSyobyo7Month"
        Me.nudSyobyo7Month.Size = New System.Drawing.Size(48, 19)
        Me.nudSyobyo7Month.TabIndex = 14
        '
        'lblSyobyo7Month
        '
        Me.lblSyobyo7Month.AutoSize = True
        Me.lblSyobyo7Month.Location = New System.Drawing.Point(158, 93)
        Me.lblSyobyo7Month.Name = "lblSyobyo7Month"
        Me.lblSyobyo7Month.TabIndex = 15
        Me.lblSyobyo7Month.Text = "ヶ月以上前"
        '
        'chkSyobyo7Tenki
        '
        Me.chkSyobyo7Tenki.AutoSize = True
        Me.chkSyobyo7Tenki.Location = New System.Drawing.Point(240, 92)
        Me.chkSyobyo7Tenki.Name = "chkSyobyo7Tenki"
        Me.chkSyobyo7Tenki.TabIndex = 16
        Me.chkSyobyo7Tenki.Text = "転帰なしのみ"
        Me.chkSyobyo7Tenki.UseVisualStyleBackColor = True
        '
        'txtSyobyo7Str
        '
        Me.txtSyobyo7Str.Location = New System.Drawing.Point(356, 89)
        Me.txtSyobyo7Str.Name = "txtSyobyo7Str"
        Me.txtSyobyo7Str.Size = New System.Drawing.Size(126, 19)
        Me.txtSyobyo7Str.TabIndex = 17
        '
        'txtSyobyo7NotStr
        '
        Me.txtSyobyo7NotStr.Location = New System.Drawing.Point(488, 89)
        Me.txtSyobyo7NotStr.Name = "txtSyobyo7NotStr"
        Me.txtSyobyo7NotStr.Size = New System.Drawing.Size(120, 19)
        Me.txtSyobyo7NotStr.TabIndex = 18
        '
        'chkSyobyo8
        '
        Me.chkSyobyo8.AutoSize = True
        Me.chkSyobyo8.Location = New System.Drawing.Point(12, 118)
        Me.chkSyobyo8.Name = "chkSyobyo8"
        Me.chkSyobyo8.TabIndex = 19
        Me.chkSyobyo8.Text = "指定病名３"
        Me.chkSyobyo8.UseVisualStyleBackColor = True
        '
        'nudSyobyo8Month
        '
        Me.nudSyobyo8Month.Location = New System.Drawing.Point(106, 116)
        Me.nudSyobyo8Month.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudSyobyo8Month.Name = "nudSyobyo8Month"
        Me.nudSyobyo8Month.Size = New System.Drawing.Size(48, 19)
        Me.nudSyobyo8Month.TabIndex = 20
        '
        'lblSyobyo8Month
        '
        Me.lblSyobyo8Month.AutoSize = True
        Me.lblSyobyo8Month.Location = New System.Drawing.Point(158, 119)
        Me.lblSyobyo8Month.Name = "lblSyobyo8Month"
        Me.lblSyobyo8Month.TabIndex = 21
        Me.lblSyobyo8Month.Text = "ヶ月以上前"
        '
        'chkSyobyo8Tenki
        '
        Me.chkSyobyo8Tenki.AutoSize = True
        Me.chkSyobyo8Tenki.Location = New System.Drawing.Point(240, 118)
        Me.chkSyobyo8Tenki.Name = "chkSyobyo8Tenki"
        Me.chkSyobyo8Tenki.TabIndex = 22
        Me.chkSyobyo8Tenki.Text = "転帰なしのみ"
        Me.chkSyobyo8Tenki.UseVisualStyleBackColor = True
        '
        'txtSyobyo8Str
        '
        Me.txtSyobyo8Str.Location = New System.Drawing.Point(356, 115)
        Me.txtSyobyo8Str.Name = "txtSyobyo8Str"
        Me.txtSyobyo8Str.Size = New System.Drawing.Size(126, 19)
        Me.txtSyobyo8Str.TabIndex = 23
        '
        'txtSyobyo8NotStr
        '
        Me.txtSyobyo8NotStr.Location = New System.Drawing.Point(488, 115)
        Me.txtSyobyo8NotStr.Name = "txtSyobyo8NotStr"
        Me.txtSyobyo8NotStr.Size = New System.Drawing.Size(120, 19)
        Me.txtSyobyo8NotStr.TabIndex = 24
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkSyobyo9)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.nudSyobyo9Gairai)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.nudSyobyo9Nyuin)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.chkSyobyo9SOFlag)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 346)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(620, 50)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " 病名の多いレセプト "
        '
        'chkSyobyo9
        '
        Me.chkSyobyo9.AutoSize = True
        Me.chkSyobyo9.Location = New System.Drawing.Point(12, 20)
        Me.chkSyobyo9.Name = "chkSyobyo9"
        Me.chkSyobyo9.TabIndex = 0
        Me.chkSyobyo9.Text = "病名数"
        Me.chkSyobyo9.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(90, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "外来"
        '
        'nudSyobyo9Gairai
        '
        Me.nudSyobyo9Gairai.Location = New System.Drawing.Point(122, 18)
        Me.nudSyobyo9Gairai.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudSyobyo9Gairai.Name = "nudSyobyo9Gairai"
        Me.nudSyobyo9Gairai.Size = New System.Drawing.Size(50, 19)
        Me.nudSyobyo9Gairai.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(176, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "件以上"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(232, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "入院"
        '
        'nudSyobyo9Nyuin
        '
        Me.nudSyobyo9Nyuin.Location = New System.Drawing.Point(264, 18)
        Me.nudSyobyo9Nyuin.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudSyobyo9Nyuin.Name = "nudSyobyo9Nyuin"
        Me.nudSyobyo9Nyuin.Size = New System.Drawing.Size(50, 19)
        Me.nudSyobyo9Nyuin.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(318, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "件以上（0:対象外）"
        '
        'chkSyobyo9SOFlag
        '
        Me.chkSyobyo9SOFlag.AutoSize = True
        Me.chkSyobyo9SOFlag.Location = New System.Drawing.Point(450, 20)
        Me.chkSyobyo9SOFlag.Name = "chkSyobyo9SOFlag"
        Me.chkSyobyo9SOFlag.TabIndex = 7
        Me.chkSyobyo9SOFlag.Text = "疑い病名も数える"
        Me.chkSyobyo9SOFlag.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(450, 404)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(89, 26)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(541, 404)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 26)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Form_ErrorCheckSetup
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(640, 438)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_ErrorCheckSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "エラーチェック設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudSyobyo5Month, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSyobyo6Month, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSyobyo7Month, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSyobyo8Month, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSyobyo9Gairai, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSyobyo9Nyuin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkHoken As System.Windows.Forms.CheckBox
    Friend WithEvents chkKouhi As System.Windows.Forms.CheckBox
    Friend WithEvents chkTatekei As System.Windows.Forms.CheckBox
    Friend WithEvents chkCode As System.Windows.Forms.CheckBox
    Friend WithEvents chkComment As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSyobyo As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyobyo2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyobyo3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyobyo4 As System.Windows.Forms.CheckBox
    Friend WithEvents rdiSyobyo4Kanzen As System.Windows.Forms.RadioButton
    Friend WithEvents rdiSyobyo4Utagai As System.Windows.Forms.RadioButton
    Friend WithEvents chkSyobyo4Tenki As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSyobyo5 As System.Windows.Forms.CheckBox
    Friend WithEvents nudSyobyo5Month As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSyobyo5Month As System.Windows.Forms.Label
    Friend WithEvents chkSyobyo5Tenki As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyobyo6 As System.Windows.Forms.CheckBox
    Friend WithEvents nudSyobyo6Month As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSyobyo6Month As System.Windows.Forms.Label
    Friend WithEvents chkSyobyo6Tenki As System.Windows.Forms.CheckBox
    Friend WithEvents txtSyobyo6Str As System.Windows.Forms.TextBox
    Friend WithEvents txtSyobyo6NotStr As System.Windows.Forms.TextBox
    Friend WithEvents chkSyobyo7 As System.Windows.Forms.CheckBox
    Friend WithEvents nudSyobyo7Month As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSyobyo7Month As System.Windows.Forms.Label
    Friend WithEvents chkSyobyo7Tenki As System.Windows.Forms.CheckBox
    Friend WithEvents txtSyobyo7Str As System.Windows.Forms.TextBox
    Friend WithEvents txtSyobyo7NotStr As System.Windows.Forms.TextBox
    Friend WithEvents chkSyobyo8 As System.Windows.Forms.CheckBox
    Friend WithEvents nudSyobyo8Month As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSyobyo8Month As System.Windows.Forms.Label
    Friend WithEvents chkSyobyo8Tenki As System.Windows.Forms.CheckBox
    Friend WithEvents txtSyobyo8Str As System.Windows.Forms.TextBox
    Friend WithEvents txtSyobyo8NotStr As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSyobyo9 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudSyobyo9Gairai As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudSyobyo9Nyuin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkSyobyo9SOFlag As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
