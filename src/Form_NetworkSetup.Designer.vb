<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_NetworkSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_NetworkSetup))
        Me.lblNetworkFolder = New System.Windows.Forms.Label
        Me.btnNetworkFolderSelect = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnNetworkFolderClear = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.btnSeikyuRezeptFolderClear = New System.Windows.Forms.Button
        Me.btnSeikyuRezeptFolderSelect = New System.Windows.Forms.Button
        Me.lblSeikyuRezeptFolder = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnTenkenRezeptFolderClear = New System.Windows.Forms.Button
        Me.btnTenkenRezeptFolderSeletct = New System.Windows.Forms.Button
        Me.lblTenkenRezeptFolder = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnMasterFolderClear = New System.Windows.Forms.Button
        Me.btnMasterFolderSelect = New System.Windows.Forms.Button
        Me.lblMasterFolder = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSet = New System.Windows.Forms.Button
        Me.btnAllClear = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNetworkFolder
        '
        Me.lblNetworkFolder.AutoEllipsis = True
        Me.lblNetworkFolder.BackColor = System.Drawing.SystemColors.Window
        Me.lblNetworkFolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNetworkFolder.Location = New System.Drawing.Point(10, 22)
        Me.lblNetworkFolder.Name = "lblNetworkFolder"
        Me.lblNetworkFolder.Size = New System.Drawing.Size(665, 22)
        Me.lblNetworkFolder.TabIndex = 0
        Me.lblNetworkFolder.Text = "Label2"
        Me.lblNetworkFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNetworkFolderSelect
        '
        Me.btnNetworkFolderSelect.Location = New System.Drawing.Point(675, 22)
        Me.btnNetworkFolderSelect.Name = "btnNetworkFolderSelect"
        Me.btnNetworkFolderSelect.Size = New System.Drawing.Size(51, 22)
        Me.btnNetworkFolderSelect.TabIndex = 1
        Me.btnNetworkFolderSelect.Text = "選択"
        Me.btnNetworkFolderSelect.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnNetworkFolderClear)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.lblNetworkFolder)
        Me.GroupBox1.Controls.Add(Me.btnNetworkFolderSelect)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(789, 129)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " E-Rezept2 ネットワークフォルダ "
        '
        'btnNetworkFolderClear
        '
        Me.btnNetworkFolderClear.Location = New System.Drawing.Point(727, 22)
        Me.btnNetworkFolderClear.Name = "btnNetworkFolderClear"
        Me.btnNetworkFolderClear.Size = New System.Drawing.Size(51, 22)
        Me.btnNetworkFolderClear.TabIndex = 2
        Me.btnNetworkFolderClear.Text = "クリア"
        Me.btnNetworkFolderClear.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(10, 55)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(768, 63)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " ネットワークフォルダについて "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(623, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "※ 最新のE-Rezept2をこのフォルダへ入れると、全ユーザーのE-Rezept2を次回起動時に更新する" & _
            "ことが出来ます。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(611, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "※ 管理者の設定した基本マスタやレセプトファイル設定情報は、このフォルダの設定ファイルへ記録され" & _
            "ます。"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 151)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(789, 251)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " フォルダ個別設定 "
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnSeikyuRezeptFolderClear)
        Me.GroupBox6.Controls.Add(Me.btnSeikyuRezeptFolderSelect)
        Me.GroupBox6.Controls.Add(Me.lblSeikyuRezeptFolder)
        Me.GroupBox6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(10, 185)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(768, 55)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " 請求済レセプトファイルの格納フォルダ "
        '
        'btnSeikyuRezeptFolderClear
        '
        Me.btnSeikyuRezeptFolderClear.Location = New System.Drawing.Point(706, 22)
        Me.btnSeikyuRezeptFolderClear.Name = "btnSeikyuRezeptFolderClear"
        Me.btnSeikyuRezeptFolderClear.Size = New System.Drawing.Size(51, 22)
        Me.btnSeikyuRezeptFolderClear.TabIndex = 2
        Me.btnSeikyuRezeptFolderClear.Text = "クリア"
        Me.btnSeikyuRezeptFolderClear.UseVisualStyleBackColor = True
        '
        'btnSeikyuRezeptFolderSelect
        '
        Me.btnSeikyuRezeptFolderSelect.Location = New System.Drawing.Point(655, 22)
        Me.btnSeikyuRezeptFolderSelect.Name = "btnSeikyuRezeptFolderSelect"
        Me.btnSeikyuRezeptFolderSelect.Size = New System.Drawing.Size(51, 22)
        Me.btnSeikyuRezeptFolderSelect.TabIndex = 1
        Me.btnSeikyuRezeptFolderSelect.Text = "選択"
        Me.btnSeikyuRezeptFolderSelect.UseVisualStyleBackColor = True
        '
        'lblSeikyuRezeptFolder
        '
        Me.lblSeikyuRezeptFolder.AutoEllipsis = True
        Me.lblSeikyuRezeptFolder.BackColor = System.Drawing.SystemColors.Window
        Me.lblSeikyuRezeptFolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSeikyuRezeptFolder.Location = New System.Drawing.Point(10, 22)
        Me.lblSeikyuRezeptFolder.Name = "lblSeikyuRezeptFolder"
        Me.lblSeikyuRezeptFolder.Size = New System.Drawing.Size(645, 22)
        Me.lblSeikyuRezeptFolder.TabIndex = 0
        Me.lblSeikyuRezeptFolder.Text = "Label7"
        Me.lblSeikyuRezeptFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnTenkenRezeptFolderClear)
        Me.GroupBox5.Controls.Add(Me.btnTenkenRezeptFolderSeletct)
        Me.GroupBox5.Controls.Add(Me.lblTenkenRezeptFolder)
        Me.GroupBox5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(10, 122)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(768, 55)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " 点検用レセプトファイルの格納フォルダ "
        '
        'btnTenkenRezeptFolderClear
        '
        Me.btnTenkenRezeptFolderClear.Location = New System.Drawing.Point(706, 22)
        Me.btnTenkenRezeptFolderClear.Name = "btnTenkenRezeptFolderClear"
        Me.btnTenkenRezeptFolderClear.Size = New System.Drawing.Size(51, 22)
        Me.btnTenkenRezeptFolderClear.TabIndex = 2
        Me.btnTenkenRezeptFolderClear.Text = "クリア"
        Me.btnTenkenRezeptFolderClear.UseVisualStyleBackColor = True
        '
        'btnTenkenRezeptFolderSeletct
        '
        Me.btnTenkenRezeptFolderSeletct.Location = New System.Drawing.Point(655, 22)
        Me.btnTenkenRezeptFolderSeletct.Name = "btnTenkenRezeptFolderSeletct"
        Me.btnTenkenRezeptFolderSeletct.Size = New System.Drawing.Size(51, 22)
        Me.btnTenkenRezeptFolderSeletct.TabIndex = 1
        Me.btnTenkenRezeptFolderSeletct.Text = "選択"
        Me.btnTenkenRezeptFolderSeletct.UseVisualStyleBackColor = True
        '
        'lblTenkenRezeptFolder
        '
        Me.lblTenkenRezeptFolder.AutoEllipsis = True
        Me.lblTenkenRezeptFolder.BackColor = System.Drawing.SystemColors.Window
        Me.lblTenkenRezeptFolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenkenRezeptFolder.Location = New System.Drawing.Point(10, 22)
        Me.lblTenkenRezeptFolder.Name = "lblTenkenRezeptFolder"
        Me.lblTenkenRezeptFolder.Size = New System.Drawing.Size(645, 22)
        Me.lblTenkenRezeptFolder.TabIndex = 0
        Me.lblTenkenRezeptFolder.Text = "Label6"
        Me.lblTenkenRezeptFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnMasterFolderClear)
        Me.GroupBox4.Controls.Add(Me.btnMasterFolderSelect)
        Me.GroupBox4.Controls.Add(Me.lblMasterFolder)
        Me.GroupBox4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(10, 59)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(768, 55)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " 基本マスタの格納フォルダ "
        '
        'btnMasterFolderClear
        '
        Me.btnMasterFolderClear.Location = New System.Drawing.Point(706, 22)
        Me.btnMasterFolderClear.Name = "btnMasterFolderClear"
        Me.btnMasterFolderClear.Size = New System.Drawing.Size(51, 22)
        Me.btnMasterFolderClear.TabIndex = 2
        Me.btnMasterFolderClear.Text = "クリア"
        Me.btnMasterFolderClear.UseVisualStyleBackColor = True
        '
        'btnMasterFolderSelect
        '
        Me.btnMasterFolderSelect.Location = New System.Drawing.Point(655, 22)
        Me.btnMasterFolderSelect.Name = "btnMasterFolderSelect"
        Me.btnMasterFolderSelect.Size = New System.Drawing.Size(51, 22)
        Me.btnMasterFolderSelect.TabIndex = 1
        Me.btnMasterFolderSelect.Text = "選択"
        Me.btnMasterFolderSelect.UseVisualStyleBackColor = True
        '
        'lblMasterFolder
        '
        Me.lblMasterFolder.AutoEllipsis = True
        Me.lblMasterFolder.BackColor = System.Drawing.SystemColors.Window
        Me.lblMasterFolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMasterFolder.Location = New System.Drawing.Point(10, 22)
        Me.lblMasterFolder.Name = "lblMasterFolder"
        Me.lblMasterFolder.Size = New System.Drawing.Size(645, 22)
        Me.lblMasterFolder.TabIndex = 0
        Me.lblMasterFolder.Text = "Label8"
        Me.lblMasterFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(497, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "ネットワークフォルダの指定のみで正常に動作する場合は、個別設定の必要はありません。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(617, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "ご利用環境により、基本マスタやレセプトファイルを端末ごとに指定が必要な場合は、個別設定を行っ" & _
            "て下さい。"
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(535, 410)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(89, 26)
        Me.btnSet.TabIndex = 2
        Me.btnSet.Text = "設定"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'btnAllClear
        '
        Me.btnAllClear.Location = New System.Drawing.Point(624, 410)
        Me.btnAllClear.Name = "btnAllClear"
        Me.btnAllClear.Size = New System.Drawing.Size(89, 26)
        Me.btnAllClear.TabIndex = 3
        Me.btnAllClear.Text = "全設定クリア"
        Me.btnAllClear.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(713, 410)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 26)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Form_NetworkSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(809, 442)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAllClear)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(825, 479)
        Me.MinimumSize = New System.Drawing.Size(825, 479)
        Me.Name = "Form_NetworkSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ネットワークフォルダ設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblNetworkFolder As System.Windows.Forms.Label
    Friend WithEvents btnNetworkFolderSelect As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnNetworkFolderClear As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMasterFolder As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSeikyuRezeptFolderClear As System.Windows.Forms.Button
    Friend WithEvents btnSeikyuRezeptFolderSelect As System.Windows.Forms.Button
    Friend WithEvents lblSeikyuRezeptFolder As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnTenkenRezeptFolderClear As System.Windows.Forms.Button
    Friend WithEvents btnTenkenRezeptFolderSeletct As System.Windows.Forms.Button
    Friend WithEvents lblTenkenRezeptFolder As System.Windows.Forms.Label
    Friend WithEvents btnMasterFolderClear As System.Windows.Forms.Button
    Friend WithEvents btnMasterFolderSelect As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents btnAllClear As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
