<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_HutanKubunGuide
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_HutanKubunGuide))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbNendo = New System.Windows.Forms.ComboBox()
        Me.cmbKubun = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblKouhi4 = New System.Windows.Forms.Label()
        Me.lblKouhi3 = New System.Windows.Forms.Label()
        Me.lblKouhi2 = New System.Windows.Forms.Label()
        Me.lblKouhi1 = New System.Windows.Forms.Label()
        Me.lblHoken = New System.Windows.Forms.Label()
        Me.lblKubun = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "改定年度"
        '
        'cmbNendo
        '
        Me.cmbNendo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNendo.FormattingEnabled = True
        Me.cmbNendo.Items.AddRange(New Object() {"20年度以降", "18年度"})
        Me.cmbNendo.Location = New System.Drawing.Point(64, 6)
        Me.cmbNendo.Name = "cmbNendo"
        Me.cmbNendo.Size = New System.Drawing.Size(100, 20)
        Me.cmbNendo.TabIndex = 1
        '
        'cmbKubun
        '
        Me.cmbKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKubun.FormattingEnabled = True
        Me.cmbKubun.Location = New System.Drawing.Point(260, 6)
        Me.cmbKubun.MaxDropDownItems = 50
        Me.cmbKubun.Name = "cmbKubun"
        Me.cmbKubun.Size = New System.Drawing.Size(36, 20)
        Me.cmbKubun.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(168, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "負担区分コード"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "負担区分コード"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName.Location = New System.Drawing.Point(104, 32)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(52, 20)
        Me.lblName.TabIndex = 6
        Me.lblName.Text = "医保"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(156, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "公費①"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(208, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 20)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "公費②"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(260, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 20)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "公費③"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(312, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 20)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "公費④"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKouhi4
        '
        Me.lblKouhi4.BackColor = System.Drawing.SystemColors.Window
        Me.lblKouhi4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKouhi4.Location = New System.Drawing.Point(312, 52)
        Me.lblKouhi4.Name = "lblKouhi4"
        Me.lblKouhi4.Size = New System.Drawing.Size(52, 20)
        Me.lblKouhi4.TabIndex = 16
        Me.lblKouhi4.Text = "公費⑤"
        Me.lblKouhi4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKouhi3
        '
        Me.lblKouhi3.BackColor = System.Drawing.SystemColors.Window
        Me.lblKouhi3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKouhi3.Location = New System.Drawing.Point(260, 52)
        Me.lblKouhi3.Name = "lblKouhi3"
        Me.lblKouhi3.Size = New System.Drawing.Size(52, 20)
        Me.lblKouhi3.TabIndex = 15
        Me.lblKouhi3.Text = "公費④"
        Me.lblKouhi3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKouhi2
        '
        Me.lblKouhi2.BackColor = System.Drawing.SystemColors.Window
        Me.lblKouhi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKouhi2.Location = New System.Drawing.Point(208, 52)
        Me.lblKouhi2.Name = "lblKouhi2"
        Me.lblKouhi2.Size = New System.Drawing.Size(52, 20)
        Me.lblKouhi2.TabIndex = 14
        Me.lblKouhi2.Text = "公費②"
        Me.lblKouhi2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKouhi1
        '
        Me.lblKouhi1.BackColor = System.Drawing.SystemColors.Window
        Me.lblKouhi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKouhi1.Location = New System.Drawing.Point(156, 52)
        Me.lblKouhi1.Name = "lblKouhi1"
        Me.lblKouhi1.Size = New System.Drawing.Size(52, 20)
        Me.lblKouhi1.TabIndex = 13
        Me.lblKouhi1.Text = "公費①"
        Me.lblKouhi1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHoken
        '
        Me.lblHoken.BackColor = System.Drawing.SystemColors.Window
        Me.lblHoken.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHoken.Location = New System.Drawing.Point(104, 52)
        Me.lblHoken.Name = "lblHoken"
        Me.lblHoken.Size = New System.Drawing.Size(52, 20)
        Me.lblHoken.TabIndex = 12
        Me.lblHoken.Text = "保険"
        Me.lblHoken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKubun
        '
        Me.lblKubun.BackColor = System.Drawing.SystemColors.Window
        Me.lblKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKubun.Location = New System.Drawing.Point(8, 52)
        Me.lblKubun.Name = "lblKubun"
        Me.lblKubun.Size = New System.Drawing.Size(96, 20)
        Me.lblKubun.TabIndex = 11
        Me.lblKubun.Text = "負担区分コード"
        Me.lblKubun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMessage
        '
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessage.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(8, 80)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Padding = New System.Windows.Forms.Padding(3)
        Me.lblMessage.Size = New System.Drawing.Size(356, 76)
        Me.lblMessage.TabIndex = 17
        Me.lblMessage.Text = "注1 国民健康保険、退職者医療又は３種の公費負担医療の併用における生活保護は、医療保険を国民健康保険、退職者医療又は生活保護と読み替える。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "注2 老人医療単独のみで負担する場合はコード１を、老人医療と１種の公費負担医療で負担する場合はコード３を、老人医療と２種の公費負担医療で負担する場合はコードＡを使用する。"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(304, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(60, 24)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Form_HutanKubunGuide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 161)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblHoken)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblKouhi4)
        Me.Controls.Add(Me.lblKouhi3)
        Me.Controls.Add(Me.lblKouhi2)
        Me.Controls.Add(Me.lblKouhi1)
        Me.Controls.Add(Me.lblKubun)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbKubun)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbNendo)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_HutanKubunGuide"
        Me.Text = "負担区分ガイド"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNendo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbKubun As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblKouhi4 As System.Windows.Forms.Label
    Friend WithEvents lblKouhi3 As System.Windows.Forms.Label
    Friend WithEvents lblKouhi2 As System.Windows.Forms.Label
    Friend WithEvents lblKouhi1 As System.Windows.Forms.Label
    Friend WithEvents lblHoken As System.Windows.Forms.Label
    Friend WithEvents lblKubun As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
