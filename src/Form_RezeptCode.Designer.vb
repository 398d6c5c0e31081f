<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_RezeptCode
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
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_RezeptCode))
        Me.Panel49 = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rdiContentsRezept = New System.Windows.Forms.RadioButton
        Me.rdiContentsCoding = New System.Windows.Forms.RadioButton
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdiRezeptCodeRezept = New System.Windows.Forms.RadioButton
        Me.rdiRezeptCodeMeisai = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdiRezeptCodeDisp = New System.Windows.Forms.RadioButton
        Me.rdiRezeptCodeUnDisp = New System.Windows.Forms.RadioButton
        Me.btnRezeptCodeSave = New System.Windows.Forms.Button
        Me.rtbRezeptCode = New System.Windows.Forms.RichTextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Panel49.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel49
        '
        Me.Panel49.BackColor = System.Drawing.SystemColors.Control
        Me.Panel49.Controls.Add(Me.GroupBox3)
        Me.Panel49.Controls.Add(Me.btnClose)
        Me.Panel49.Controls.Add(Me.Label34)
        Me.Panel49.Controls.Add(Me.GroupBox2)
        Me.Panel49.Controls.Add(Me.GroupBox1)
        Me.Panel49.Controls.Add(Me.btnRezeptCodeSave)
        Me.Panel49.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel49.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel49.Location = New System.Drawing.Point(0, 0)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(784, 72)
        Me.Panel49.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdiContentsRezept)
        Me.GroupBox3.Controls.Add(Me.rdiContentsCoding)
        Me.GroupBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(272, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(148, 56)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "表示内容"
        '
        'rdiContentsRezept
        '
        Me.rdiContentsRezept.AutoSize = True
        Me.rdiContentsRezept.Checked = True
        Me.rdiContentsRezept.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiContentsRezept.Location = New System.Drawing.Point(12, 16)
        Me.rdiContentsRezept.Name = "rdiContentsRezept"
        Me.rdiContentsRezept.Size = New System.Drawing.Size(71, 16)
        Me.rdiContentsRezept.TabIndex = 0
        Me.rdiContentsRezept.TabStop = True
        Me.rdiContentsRezept.Text = "レセプト"
        Me.rdiContentsRezept.UseVisualStyleBackColor = True
        '
        'rdiContentsCoding
        '
        Me.rdiContentsCoding.AutoSize = True
        Me.rdiContentsCoding.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiContentsCoding.Location = New System.Drawing.Point(12, 36)
        Me.rdiContentsCoding.Name = "rdiContentsCoding"
        Me.rdiContentsCoding.Size = New System.Drawing.Size(131, 16)
        Me.rdiContentsCoding.TabIndex = 1
        Me.rdiContentsCoding.Text = "ＤＰＣコーディング"
        Me.rdiContentsCoding.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(712, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 30)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(440, 12)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(156, 32)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "※ 個人情報の取り扱いには" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 十分ご注意ください。"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdiRezeptCodeRezept)
        Me.GroupBox2.Controls.Add(Me.rdiRezeptCodeMeisai)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(116, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(148, 56)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "表示単位"
        '
        'rdiRezeptCodeRezept
        '
        Me.rdiRezeptCodeRezept.AutoSize = True
        Me.rdiRezeptCodeRezept.Checked = True
        Me.rdiRezeptCodeRezept.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiRezeptCodeRezept.Location = New System.Drawing.Point(12, 16)
        Me.rdiRezeptCodeRezept.Name = "rdiRezeptCodeRezept"
        Me.rdiRezeptCodeRezept.Size = New System.Drawing.Size(95, 16)
        Me.rdiRezeptCodeRezept.TabIndex = 0
        Me.rdiRezeptCodeRezept.TabStop = True
        Me.rdiRezeptCodeRezept.Text = "レセプト単位"
        Me.rdiRezeptCodeRezept.UseVisualStyleBackColor = True
        '
        'rdiRezeptCodeMeisai
        '
        Me.rdiRezeptCodeMeisai.AutoSize = True
        Me.rdiRezeptCodeMeisai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiRezeptCodeMeisai.Location = New System.Drawing.Point(12, 36)
        Me.rdiRezeptCodeMeisai.Name = "rdiRezeptCodeMeisai"
        Me.rdiRezeptCodeMeisai.Size = New System.Drawing.Size(131, 16)
        Me.rdiRezeptCodeMeisai.TabIndex = 1
        Me.rdiRezeptCodeMeisai.Text = "明細単位（ＤＰＣ）"
        Me.rdiRezeptCodeMeisai.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdiRezeptCodeDisp)
        Me.GroupBox1.Controls.Add(Me.rdiRezeptCodeUnDisp)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(100, 56)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "個人情報"
        '
        'rdiRezeptCodeDisp
        '
        Me.rdiRezeptCodeDisp.AutoSize = True
        Me.rdiRezeptCodeDisp.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiRezeptCodeDisp.Location = New System.Drawing.Point(12, 36)
        Me.rdiRezeptCodeDisp.Name = "rdiRezeptCodeDisp"
        Me.rdiRezeptCodeDisp.Size = New System.Drawing.Size(71, 16)
        Me.rdiRezeptCodeDisp.TabIndex = 1
        Me.rdiRezeptCodeDisp.Text = "表示する"
        Me.rdiRezeptCodeDisp.UseVisualStyleBackColor = True
        '
        'rdiRezeptCodeUnDisp
        '
        Me.rdiRezeptCodeUnDisp.AutoSize = True
        Me.rdiRezeptCodeUnDisp.Checked = True
        Me.rdiRezeptCodeUnDisp.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdiRezeptCodeUnDisp.Location = New System.Drawing.Point(12, 16)
        Me.rdiRezeptCodeUnDisp.Name = "rdiRezeptCodeUnDisp"
        Me.rdiRezeptCodeUnDisp.Size = New System.Drawing.Size(83, 16)
        Me.rdiRezeptCodeUnDisp.TabIndex = 0
        Me.rdiRezeptCodeUnDisp.TabStop = True
        Me.rdiRezeptCodeUnDisp.Text = "表示しない"
        Me.rdiRezeptCodeUnDisp.UseVisualStyleBackColor = True
        '
        'btnRezeptCodeSave
        '
        Me.btnRezeptCodeSave.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRezeptCodeSave.Location = New System.Drawing.Point(604, 12)
        Me.btnRezeptCodeSave.Name = "btnRezeptCodeSave"
        Me.btnRezeptCodeSave.Size = New System.Drawing.Size(104, 30)
        Me.btnRezeptCodeSave.TabIndex = 3
        Me.btnRezeptCodeSave.Text = "ファイルへ保存"
        Me.btnRezeptCodeSave.UseVisualStyleBackColor = True
        '
        'rtbRezeptCode
        '
        Me.rtbRezeptCode.BackColor = System.Drawing.SystemColors.Info
        Me.rtbRezeptCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbRezeptCode.Location = New System.Drawing.Point(0, 72)
        Me.rtbRezeptCode.Name = "rtbRezeptCode"
        Me.rtbRezeptCode.Size = New System.Drawing.Size(784, 512)
        Me.rtbRezeptCode.TabIndex = 3
        Me.rtbRezeptCode.Text = ""
        '
        'Form_RezeptCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 584)
        Me.ControlBox = False
        Me.Controls.Add(Me.rtbRezeptCode)
        Me.Controls.Add(Me.Panel49)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "Form_RezeptCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "表示中患者のレセ電コード"
        Me.Panel49.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel49 As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdiRezeptCodeRezept As System.Windows.Forms.RadioButton
    Friend WithEvents rdiRezeptCodeMeisai As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdiRezeptCodeDisp As System.Windows.Forms.RadioButton
    Friend WithEvents rdiRezeptCodeUnDisp As System.Windows.Forms.RadioButton
    Friend WithEvents btnRezeptCodeSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents rtbRezeptCode As System.Windows.Forms.RichTextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdiContentsRezept As System.Windows.Forms.RadioButton
    Friend WithEvents rdiContentsCoding As System.Windows.Forms.RadioButton
End Class
