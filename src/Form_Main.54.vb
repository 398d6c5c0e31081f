Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    'メモ：以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更してください。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.Label68.Size = New System.Drawing.Size(92, 18)
        Me.Label68.TabIndex = 11
        Me.Label68.Text = "21 内 服 薬 剤"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.SystemColors.Info
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label56.Location = New System.Drawing.Point(0, 203)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(19, 122)
        Me.Label56.TabIndex = 22
        Me.Label56.Text = "20投　　　薬"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Info
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.lblG146K2)
        Me.Panel6.Controls.Add(Me.lblG145K2)
        Me.Panel6.Controls.Add(Me.lblG144K2)
        Me.Panel6.Controls.Add(Me.lblG143K2)
        Me.Panel6.Controls.Add(Me.lblG142K2)
        Me.Panel6.Controls.Add(Me.lblG140K2)
        Me.Panel6.Location = New System.Drawing.Point(336, 111)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(51, 93)
        Me.Panel6.TabIndex = 21
        '
        'lblG146K2
        '
        Me.lblG146K2.Location = New System.Drawing.Point(0, 75)
        Me.lblG146K2.Name = "lblG146K2"
        Me.lblG146K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG146K2.TabIndex = 16
        Me.lblG146K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG145K2
        '
        Me.lblG145K2.Location = New System.Drawing.Point(0, 60)
        Me.lblG145K2.Name = "lblG145K2"
        Me.lblG145K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG145K2.TabIndex = 15
        Me.lblG145K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG144K2
        '
        Me.lblG144K2.Location = New System.Drawing.Point(0, 45)
        Me.lblG144K2.Name = "lblG144K2"
        Me.lblG144K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG144K2.TabIndex = 14
        Me.lblG144K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG143K2
        '
        Me.lblG143K2.Location = New System.Drawing.Point(0, 30)
        Me.lblG143K2.Name = "lblG143K2"
        Me.lblG143K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG143K2.TabIndex = 13
        Me.lblG143K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG142K2
        '
        Me.lblG142K2.Location = New System.Drawing.Point(0, 15)
        Me.lblG142K2.Name = "lblG142K2"
        Me.lblG142K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG142K2.TabIndex = 12
        Me.lblG142K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG140K2
        '
        Me.lblG140K2.Location = New System.Drawing.Point(0, 0)
        Me.lblG140K2.Name = "lblG140K2"
        Me.lblG140K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG140K2.TabIndex = 11
        Me.lblG140K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Info
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.lblG146K1)
        Me.Panel5.Controls.Add(Me.lblG145K1)
        Me.Panel5.Controls.Add(Me.lblG144K1)
        Me.Panel5.Controls.Add(Me.lblG143K1)
        Me.Panel5.Controls.Add(Me.lblG142K1)
        Me.Panel5.Controls.Add(Me.lblG140K1)
        Me.Panel5.Location = New System.Drawing.Point(286, 111)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(51, 93)
        Me.Panel5.TabIndex = 20
        '
        'lblG146K1
        '
        Me.lblG146K1.Location = New System.Drawing.Point(0, 75)
        Me.lblG146K1.Name = "lblG146K1"
        Me.lblG146K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG146K1.TabIndex = 16
        Me.lblG146K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG145K1
        '
        Me.lblG145K1.Location = New System.Drawing.Point(0, 60)
        Me.lblG145K1.Name = "lblG145K1"
        Me.lblG145K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG145K1.TabIndex = 15
        Me.lblG145K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG144K1
        '
        Me.lblG144K1.Location = New System.Drawing.Point(0, 45)
        Me.lblG144K1.Name = "lblG144K1"
        Me.lblG144K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG144K1.TabIndex = 14
        Me.lblG144K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG143K1
        '
        Me.lblG143K1.Location = New System.Drawing.Point(0, 30)
        Me.lblG143K1.Name = "lblG143K1"
        Me.lblG143K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG143K1.TabIndex = 13
        Me.lblG143K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG142K1
        '
        Me.lblG142K1.Location = New System.Drawing.Point(0, 15)
        Me.lblG142K1.Name = "lblG142K1"
        Me.lblG142K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG142K1.TabIndex = 12
        Me.lblG142K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG140K1
        '
        Me.lblG140K1.Location = New System.Drawing.Point(0, 0)
        Me.lblG140K1.Name = "lblG140K1"
        Me.lblG140K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG140K1.TabIndex = 11
        Me.lblG140K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Info
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.lblG146HO)
        Me.Panel4.Controls.Add(Me.lblG145HO)
        Me.Panel4.Controls.Add(Me.Label53)
        Me.Panel4.Controls.Add(Me.lblG144HO)
        Me.Panel4.Controls.Add(Me.lblG143HO)
        Me.Panel4.Controls.Add(Me.lblG142HO)
        Me.Panel4.Controls.Add(Me.lblG140HO)
        Me.Panel4.Controls.Add(Me.Label37)
        Me.Panel4.Controls.Add(Me.Label38)
        Me.Panel4.Controls.Add(Me.Label39)
        Me.Panel4.Controls.Add(Me.Label40)
        Me.Panel4.Controls.Add(Me.Label41)
        Me.Panel4.Location = New System.Drawing.Point(18, 111)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(269, 93)
        Me.Panel4.TabIndex = 19
        '
        'lblG146HO
        '
        Me.lblG146HO.Location = New System.Drawing.Point(92, 75)
        Me.lblG146HO.Name = "lblG146HO"
        Me.lblG146HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG146HO.TabIndex = 23
        Me.lblG146HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG145HO
        '
        Me.lblG145HO.Location = New System.Drawing.Point(92, 60)
        Me.lblG145HO.Name = "lblG145HO"
        Me.lblG145HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG145HO.TabIndex = 20
        Me.lblG145HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(0, 75)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(92, 18)
        Me.Label53.TabIndex = 22
        Me.Label53.Text = "　薬　　　　剤"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblG144HO
        '
        Me.lblG144HO.Location = New System.Drawing.Point(112, 45)
        Me.lblG144HO.Name = "lblG144HO"
        Me.lblG144HO.Size = New System.Drawing.Size(155, 18)
        Me.lblG144HO.TabIndex = 19
        Me.lblG144HO.Text = "×      回        "
        Me.lblG144HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG143HO
        '
        Me.lblG143HO.Location = New System.Drawing.Point(92, 30)
        Me.lblG143HO.Name = "lblG143HO"
        Me.lblG143HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG143HO.TabIndex = 18
        Me.lblG143HO.Text = "×      回        "
        Me.lblG143HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG142HO
        '
        Me.lblG142HO.Location = New System.Drawing.Point(92, 15)
        Me.lblG142HO.Name = "lblG142HO"
        Me.lblG142HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG142HO.TabIndex = 17
        Me.lblG142HO.Text = "×      回        "
        Me.lblG142HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG140HO
        '
        Me.lblG140HO.Location = New System.Drawing.Point(92, 0)
        Me.lblG140HO.Name = "lblG140HO"
        Me.lblG140HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG140HO.TabIndex = 16
        Me.lblG140HO.Text = "×      回        "
        Me.lblG140HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(0, 60)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(92, 18)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "　そ   の   他"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(0, 45)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(115, 18)
        Me.Label38.TabIndex = 14
        Me.Label38.Text = "　在宅患者訪問診療"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(0, 30)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(92, 18)
        Me.Label39.TabIndex = 13
        Me.Label39.Text = "　深夜 ・ 緊急"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(0, 15)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(92, 18)
        Me.Label40.TabIndex = 12
        Me.Label40.Text = "　夜　　　　間"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(92, 18)
        Me.Label41.TabIndex = 11
        Me.Label41.Text = "　往　　　　診"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Info
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label31.Location = New System.Drawing.Point(0, 111)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(19, 93)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "14在　　宅"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblG130K2
        '
        Me.lblG130K2.BackColor = System.Drawing.SystemColors.Info
        Me.lblG130K2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblG130K2.Location = New System.Drawing.Point(336, 94)
        Me.lblG130K2.Name = "lblG130K2"
        Me.lblG130K2.Size = New System.Drawing.Size(51, 18)
        Me.lblG130K2.TabIndex = 17
        Me.lblG130K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG130K1
        '
        Me.lblG130K1.BackColor = System.Drawing.SystemColors.Info
        Me.lblG130K1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblG130K1.Location = New System.Drawing.Point(286, 94)
        Me.lblG130K1.Name = "lblG130K1"
        Me.lblG130K1.Size = New System.Drawing.Size(51, 18)
        Me.lblG130K1.TabIndex = 16
        Me.lblG130K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG130HO
        '
        Me.lblG130HO.BackColor = System.Drawing.SystemColors.Info
        Me.lblG130HO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblG130HO.Location = New System.Drawing.Point(111, 94)
        Me.lblG130HO.Name = "lblG130HO"
        Me.lblG130HO.Size = New System.Drawing.Size(176, 18)
        Me.lblG130HO.TabIndex = 15
        Me.lblG130HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Info
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Location = New System.Drawing.Point(0, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(112, 18)
        Me.Label30.TabIndex = 14
        Me.Label30.Text = "13　 医学管理"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Info
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblG125K2)
        Me.Panel3.Controls.Add(Me.lblG124K2)
        Me.Panel3.Controls.Add(Me.lblG123K2)
        Me.Panel3.Controls.Add(Me.lblG122K2)
        Me.Panel3.Controls.Add(Me.lblG120K2)
        Me.Panel3.Location = New System.Drawing.Point(336, 17)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(51, 78)
        Me.Panel3.TabIndex = 13
        '
        'lblG125K2
        '
        Me.lblG125K2.Location = New System.Drawing.Point(0, 60)
        Me.lblG125K2.Name = "lblG125K2"
        Me.lblG125K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG125K2.TabIndex = 15
        Me.lblG125K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG124K2
        '
        Me.lblG124K2.Location = New System.Drawing.Point(0, 45)
        Me.lblG124K2.Name = "lblG124K2"
        Me.lblG124K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG124K2.TabIndex = 14
        Me.lblG124K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG123K2
        '
        Me.lblG123K2.Location = New System.Drawing.Point(0, 30)
        Me.lblG123K2.Name = "lblG123K2"
        Me.lblG123K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG123K2.TabIndex = 13
        Me.lblG123K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG122K2
        '
        Me.lblG122K2.Location = New System.Drawing.Point(0, 15)
        Me.lblG122K2.Name = "lblG122K2"
        Me.lblG122K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG122K2.TabIndex = 12
        Me.lblG122K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG120K2
        '
        Me.lblG120K2.Location = New System.Drawing.Point(0, 0)
        Me.lblG120K2.Name = "lblG120K2"
        Me.lblG120K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG120K2.TabIndex = 11
        Me.lblG120K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.SystemColors.Info
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.lblG125K1)
        Me.Panel28.Controls.Add(Me.lblG124K1)
        Me.Panel28.Controls.Add(Me.lblG123K1)
        Me.Panel28.Controls.Add(Me.lblG122K1)
        Me.Panel28.Controls.Add(Me.lblG120K1)
        Me.Panel28.Location = New System.Drawing.Point(286, 17)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(51, 78)
        Me.Panel28.TabIndex = 12
        '
        'lblG125K1
        '
        Me.lblG125K1.Location = New System.Drawing.Point(0, 60)
        Me.lblG125K1.Name = "lblG125K1"
        Me.lblG125K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG125K1.TabIndex = 15
        Me.lblG125K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG124K1
        '
        Me.lblG124K1.Location = New System.Drawing.Point(0, 45)
        Me.lblG124K1.Name = "lblG124K1"
        Me.lblG124K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG124K1.TabIndex = 14
        Me.lblG124K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG123K1
        '
        Me.lblG123K1.Location = New System.Drawing.Point(0, 30)
        Me.lblG123K1.Name = "lblG123K1"
        Me.lblG123K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG123K1.TabIndex = 13
        Me.lblG123K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG122K1
        '
        Me.lblG122K1.Location = New System.Drawing.Point(0, 15)
        Me.lblG122K1.Name = "lblG122K1"
        Me.lblG122K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG122K1.TabIndex = 12
        Me.lblG122K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG120K1
        '
        Me.lblG120K1.Location = New System.Drawing.Point(0, 0)
        Me.lblG120K1.Name = "lblG120K1"
        Me.lblG120K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG120K1.TabIndex = 11
        Me.lblG120K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel60
        '
        Me.Panel60.BackColor = System.Drawing.SystemColors.Info
        Me.Panel60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel60.Controls.Add(Me.lblG125HO)
        Me.Panel60.Controls.Add(Me.lblG124HO)
        Me.Panel60.Controls.Add(Me.lblG123HO)
        Me.Panel60.Controls.Add(Me.lblG122HO)
        Me.Panel60.Controls.Add(Me.lblG120HO)
        Me.Panel60.Controls.Add(Me.Label12)
        Me.Panel60.Controls.Add(Me.Label11)
        Me.Panel60.Controls.Add(Me.Label10)
        Me.Panel60.Controls.Add(Me.Label9)
        Me.Panel60.Controls.Add(Me.lblGSaisin)
        Me.Panel60.Location = New System.Drawing.Point(18, 17)
        Me.Panel60.Name = "Panel60"
        Me.Panel60.Size = New System.Drawing.Size(269, 78)
        Me.Panel60.TabIndex = 11
        '
        'lblG125HO
        '
        Me.lblG125HO.Location = New System.Drawing.Point(92, 60)
        Me.lblG125HO.Name = "lblG125HO"
        Me.lblG125HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG125HO.TabIndex = 20
        Me.lblG125HO.Text = "×      回        "
        Me.lblG125HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG124HO
        '
        Me.lblG124HO.Location = New System.Drawing.Point(92, 45)
        Me.lblG124HO.Name = "lblG124HO"
        Me.lblG124HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG124HO.TabIndex = 19
        Me.lblG124HO.Text = "×      回        "
        Me.lblG124HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG123HO
        '
        Me.lblG123HO.Location = New System.Drawing.Point(92, 30)
        Me.lblG123HO.Name = "lblG123HO"
        Me.lblG123HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG123HO.TabIndex = 18
        Me.lblG123HO.Text = "×      回        "
        Me.lblG123HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG122HO
        '
        Me.lblG122HO.Location = New System.Drawing.Point(92, 15)
        Me.lblG122HO.Name = "lblG122HO"
        Me.lblG122HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG122HO.TabIndex = 17
        Me.lblG122HO.Text = "×      回        "
        Me.lblG122HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG120HO
        '
        Me.lblG120HO.Location = New System.Drawing.Point(92, 0)
        Me.lblG120HO.Name = "lblG120HO"
        Me.lblG120HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG120HO.TabIndex = 16
        Me.lblG120HO.Text = "×      回        "
        Me.lblG120HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(0, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 18)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "　深　　　　夜"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(0, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 18)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "　休　　　　日"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(0, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 18)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "　時　 間　 外"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(0, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 18)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "　外来管理加算"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGSaisin
        '
        Me.lblGSaisin.Location = New System.Drawing.Point(0, 0)
        Me.lblGSaisin.Name = "lblGSaisin"
        Me.lblGSaisin.Size = New System.Drawing.Size(92, 18)
        Me.lblGSaisin.TabIndex = 11
        Me.lblGSaisin.Text = "　再　　　　診"
        Me.lblGSaisin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Info
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(0, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 78)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "12再診"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblG110K2
        '
        Me.lblG110K2.BackColor = System.Drawing.SystemColors.Info
        Me.lblG110K2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblG110K2.Location = New System.Drawing.Point(336, 0)
        Me.lblG110K2.Name = "lblG110K2"
        Me.lblG110K2.Size = New System.Drawing.Size(51, 18)
        Me.lblG110K2.TabIndex = 3
        Me.lblG110K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG110K1
        '
        Me.lblG110K1.BackColor = System.Drawing.SystemColors.Info
        Me.lblG110K1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblG110K1.Location = New System.Drawing.Point(286, 0)
        Me.lblG110K1.Name = "lblG110K1"
        Me.lblG110K1.Size = New System.Drawing.Size(51, 18)
        Me.lblG110K1.TabIndex = 2
        Me.lblG110K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblG110HO
        '
        Me.lblG110HO.BackColor = System.Drawing.SystemColors.Info
        Me.lblG110HO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblG110HO.Location = New System.Drawing.Point(111, 0)
        Me.lblG110HO.Name = "lblG110HO"
        Me.lblG110HO.Size = New System.Drawing.Size(176, 18)
        Me.lblG110HO.TabIndex = 1
        Me.lblG110HO.Text = "回        "
        Me.lblG110HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSyosinG
        '
        Me.lblSyosinG.BackColor = System.Drawing.SystemColors.Info
        Me.lblSyosinG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSyosinG.Location = New System.Drawing.Point(0, 0)
        Me.lblSyosinG.Name = "lblSyosinG"
        Me.lblSyosinG.Size = New System.Drawing.Size(112, 18)
        Me.lblSyosinG.TabIndex = 0
        Me.lblSyosinG.Text = "11 　初　　診"
        Me.lblSyosinG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTDPCKiso
        '
        Me.pnlTDPCKiso.Controls.Add(Me.lsvDPCKiso)
        Me.pnlTDPCKiso.Controls.Add(Me.Label323)
        Me.pnlTDPCKiso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTDPCKiso.Location = New System.Drawing.Point(0, 0)
        Me.pnlTDPCKiso.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTDPCKiso.Name = "pnlTDPCKiso"
        Me.pnlTDPCKiso.Size = New System.Drawing.Size(387, 570)
        Me.pnlTDPCKiso.TabIndex = 11
        '
        'lsvDPCKiso
        '
        Me.lsvDPCKiso.BackColor = System.Drawing.SystemColors.Info
        Me.lsvDPCKiso.ContextMenuStrip = Me.cmnuDPCKiso
        Me.lsvDPCKiso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvDPCKiso.FullRowSelect = True
        Me.lsvDPCKiso.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvDPCKiso.HideSelection = False
        Me.lsvDPCKiso.Location = New System.Drawing.Point(19, 0)
        Me.lsvDPCKiso.Name = "lsvDPCKiso"
        Me.lsvDPCKiso.Size = New System.Drawing.Size(368, 570)
        Me.lsvDPCKiso.TabIndex = 24
        Me.lsvDPCKiso.UseCompatibleStateImageBehavior = False
        Me.lsvDPCKiso.View = System.Windows.Forms.View.Details
        '
        'cmnuDPCKiso
        '
        Me.cmnuDPCKiso.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDPCKisoCopy})
        Me.cmnuDPCKiso.Name = "cmnuDPCKiso"
        Me.cmnuDPCKiso.Size = New System.Drawing.Size(100, 26)
        '
        'mnuDPCKisoCopy
        '
        Me.mnuDPCKisoCopy.Name = "mnuDPCKisoCopy"
        Me.mnuDPCKisoCopy.Size = New System.Drawing.Size(99, 22)
        Me.mnuDPCKisoCopy.Text = "コピー"
        '
        'Label323
        '
        Me.Label323.BackColor = System.Drawing.SystemColors.Control
        Me.Label323.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label323.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label323.Location = New System.Drawing.Point(0, 0)
        Me.Label323.Name = "Label323"
        Me.Label323.Size = New System.Drawing.Size(19, 570)
        Me.Label323.TabIndex = 23
        Me.Label323.Text = "患　者　基　礎　情　報"
        Me.Label323.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTSyobyo
        '
        Me.pnlTSyobyo.Controls.Add(Me.lsvTSyobyo)
        Me.pnlTSyobyo.Controls.Add(Me.pnlTSNyuinInfo)
        Me.pnlTSyobyo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTSyobyo.Location = New System.Drawing.Point(0, 0)
        Me.pnlTSyobyo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTSyobyo.Name = "pnlTSyobyo"
        Me.pnlTSyobyo.Size = New System.Drawing.Size(387, 570)
        Me.pnlTSyobyo.TabIndex = 15
        '
        'lsvTSyobyo
        '
        Me.lsvTSyobyo.BackColor = System.Drawing.SystemColors.Info
        Me.lsvTSyobyo.ContextMenuStrip = Me.cmnuTSyobyo
        Me.lsvTSyobyo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvTSyobyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvTSyobyo.FullRowSelect = True
        Me.lsvTSyobyo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvTSyobyo.HideSelection = False
        Me.lsvTSyobyo.Location = New System.Drawing.Point(0, 0)
        Me.lsvTSyobyo.Name = "lsvTSyobyo"
        Me.lsvTSyobyo.Size = New System.Drawing.Size(387, 546)
        Me.lsvTSyobyo.TabIndex = 2
        Me.lsvTSyobyo.UseCompatibleStateImageBehavior = False
        Me.lsvTSyobyo.View = System.Windows.Forms.View.Details
        '
        'pnlTSNyuinInfo
        '
        Me.pnlTSNyuinInfo.BackColor = System.Drawing.SystemColors.Info
        Me.pnlTSNyuinInfo.Controls.Add(Me.lblSNyuinDate)
        Me.pnlTSNyuinInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTSNyuinInfo.Location = New System.Drawing.Point(0, 546)
        Me.pnlTSNyuinInfo.Name = "pnlTSNyuinInfo"
        Me.pnlTSNyuinInfo.Size = New System.Drawing.Size(387, 24)
        Me.pnlTSNyuinInfo.TabIndex = 0
        '
        'lblSNyuinDate
        '
        Me.lblSNyuinDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSNyuinDate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSNyuinDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSNyuinDate.Location = New System.Drawing.Point(0, 2)
        Me.lblSNyuinDate.Name = "lblSNyuinDate"
        Me.lblSNyuinDate.Size = New System.Drawing.Size(387, 22)
        Me.lblSNyuinDate.TabIndex = 1
        Me.lblSNyuinDate.Text = "入院年月日　２０年１０月３０日"
        Me.lblSNyuinDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTenranChange
        '
        Me.pnlTenranChange.Controls.Add(Me.btnCalc)
        Me.pnlTenranChange.Controls.Add(Me.Panel66)
        Me.pnlTenranChange.Controls.Add(Me.rdiTChangeDPCKiso)
        Me.pnlTenranChange.Controls.Add(Me.rdiTChangeSyobyo)
        Me.pnlTenranChange.Controls.Add(Me.rdiTChangeTensu)
        Me.pnlTenranChange.Controls.Add(Me.Label1)
        Me.pnlTenranChange.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTenranChange.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlTenranChange.Location = New System.Drawing.Point(0, 0)
        Me.pnlTenranChange.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTenranChange.Name = "pnlTenranChange"
        Me.pnlTenranChange.Size = New System.Drawing.Size(387, 22)
        Me.pnlTenranChange.TabIndex = 2
        '
        'btnCalc
        '
        Me.btnCalc.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCalc.Image = CType(resources.GetObject("btnCalc.Image"), System.Drawing.Image)
        Me.btnCalc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalc.Location = New System.Drawing.Point(264, 0)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(56, 22)
        Me.btnCalc.TabIndex = 8
        Me.btnCalc.Text = "電卓"
        Me.btnCalc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'Panel66
        '
        Me.Panel66.Controls.Add(Me.chkTenken)
        Me.Panel66.Controls.Add(Me.Panel67)
        Me.Panel66.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel66.Location = New System.Drawing.Point(320, 0)
        Me.Panel66.Name = "Panel66"
        Me.Panel66.Size = New System.Drawing.Size(67, 22)
        Me.Panel66.TabIndex = 4
        '
        'chkTenken
        '
        Me.chkTenken.AutoSize = True
        Me.chkTenken.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkTenken.Location = New System.Drawing.Point(4, 7)
        Me.chkTenken.Name = "chkTenken"
        Me.chkTenken.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.chkTenken.Size = New System.Drawing.Size(63, 15)
        Me.chkTenken.TabIndex = 8
        Me.chkTenken.Text = "点検済"
        Me.chkTenken.UseVisualStyleBackColor = True
        '
        'Panel67
        '
        Me.Panel67.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel67.Location = New System.Drawing.Point(0, 0)
        Me.Panel67.Name = "Panel67"
        Me.Panel67.Size = New System.Drawing.Size(67, 7)
        Me.Panel67.TabIndex = 0
        '
        'rdiTChangeDPCKiso
        '
        Me.rdiTChangeDPCKiso.AutoSize = True
        Me.rdiTChangeDPCKiso.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdiTChangeDPCKiso.Location = New System.Drawing.Point(198, 0)
        Me.rdiTChangeDPCKiso.Name = "rdiTChangeDPCKiso"
        Me.rdiTChangeDPCKiso.Size = New System.Drawing.Size(95, 22)
        Me.rdiTChangeDPCKiso.TabIndex = 3
        Me.rdiTChangeDPCKiso.TabStop = True
        Me.rdiTChangeDPCKiso.Text = "患者基礎情報"
        Me.rdiTChangeDPCKiso.UseVisualStyleBackColor = True
        '
        'rdiTChangeSyobyo
        '
        Me.rdiTChangeSyobyo.AutoSize = True
        Me.rdiTChangeSyobyo.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdiTChangeSyobyo.Location = New System.Drawing.Point(139, 0)
        Me.rdiTChangeSyobyo.Name = "rdiTChangeSyobyo"
        Me.rdiTChangeSyobyo.Size = New System.Drawing.Size(59, 22)
        Me.rdiTChangeSyobyo.TabIndex = 2
        Me.rdiTChangeSyobyo.TabStop = True
        Me.rdiTChangeSyobyo.Text = "傷病名"
        Me.rdiTChangeSyobyo.UseVisualStyleBackColor = True
        '
        'rdiTChangeTensu
        '
        Me.rdiTChangeTensu.AutoSize = True
        Me.rdiTChangeTensu.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdiTChangeTensu.Location = New System.Drawing.Point(92, 0)
        Me.rdiTChangeTensu.Name = "rdiTChangeTensu"
        Me.rdiTChangeTensu.Size = New System.Drawing.Size(47, 22)
        Me.rdiTChangeTensu.TabIndex = 1
        Me.rdiTChangeTensu.TabStop = True
        Me.rdiTChangeTensu.Text = "点数"
        Me.rdiTChangeTensu.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "点数欄表示切替"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(387, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(3, 592)
        Me.Panel1.TabIndex = 15
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.lsvTekiyo)
        Me.pnlMain.Controls.Add(Me.splMemoErrorTate)
        Me.pnlMain.Controls.Add(Me.pnlRyoyoKyuhu)
        Me.pnlMain.Controls.Add(Me.pnlMemoError)
        Me.pnlMain.Controls.Add(Me.pnlRightC)
        Me.pnlMain.Controls.Add(Me.pnlRightB)
        Me.pnlMain.Controls.Add(Me.pnlRightA)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(390, 50)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(618, 592)
        Me.pnlMain.TabIndex = 16
        '
        'lsvTekiyo
        '
        Me.lsvTekiyo.BackColor = System.Drawing.SystemColors.Info
        Me.lsvTekiyo.ContextMenuStrip = Me.cmnuTekiyo
        Me.lsvTekiyo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvTekiyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvTekiyo.FullRowSelect = True
        Me.lsvTekiyo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvTekiyo.HideSelection = False
        Me.lsvTekiyo.Location = New System.Drawing.Point(0, 306)
        Me.lsvTekiyo.Name = "lsvTekiyo"
        Me.lsvTekiyo.Size = New System.Drawing.Size(618, 192)
        Me.lsvTekiyo.TabIndex = 10
        Me.lsvTekiyo.UseCompatibleStateImageBehavior = False
        Me.lsvTekiyo.View = System.Windows.Forms.View.Details
        '
        'splMemoErrorTate
        '
        Me.splMemoErrorTate.Dock = System.Windows.Forms.DockStyle.Top
        Me.splMemoErrorTate.Location = New System.Drawing.Point(0, 303)
        Me.splMemoErrorTate.Name = "splMemoErrorTate"
        Me.splMemoErrorTate.Size = New System.Drawing.Size(618, 3)
        Me.splMemoErrorTate.TabIndex = 9
        Me.splMemoErrorTate.TabStop = False
        '
        'pnlRyoyoKyuhu
        '
        Me.pnlRyoyoKyuhu.Controls.Add(Me.Panel65)
        Me.pnlRyoyoKyuhu.Controls.Add(Me.Label101)
        Me.pnlRyoyoKyuhu.Controls.Add(Me.Panel64)
        Me.pnlRyoyoKyuhu.Controls.Add(Me.Label87)
        Me.pnlRyoyoKyuhu.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlRyoyoKyuhu.Location = New System.Drawing.Point(0, 498)
        Me.pnlRyoyoKyuhu.Name = "pnlRyoyoKyuhu"
        Me.pnlRyoyoKyuhu.Size = New System.Drawing.Size(618, 94)
        Me.pnlRyoyoKyuhu.TabIndex = 8
        '
        'Panel65
        '
        Me.Panel65.Controls.Add(Me.lblK4SyokujiHyojyun)
        Me.Panel65.Controls.Add(Me.lblK3SyokujiHyojyun)
        Me.Panel65.Controls.Add(Me.lblK4SyokujiSeikyuKin)
        Me.Panel65.Controls.Add(Me.lblK3SyokujiSeikyuKin)
        Me.Panel65.Controls.Add(Me.lblK4SyokujiKai)
        Me.Panel65.Controls.Add(Me.lblK3SyokujiKai)
        Me.Panel65.Controls.Add(Me.Label28)
        Me.Panel65.Controls.Add(Me.Label32)
        Me.Panel65.Controls.Add(Me.Label131)
        Me.Panel65.Controls.Add(Me.Label132)
        Me.Panel65.Controls.Add(Me.Label129)
        Me.Panel65.Controls.Add(Me.Label130)
        Me.Panel65.Controls.Add(Me.Label125)
        Me.Panel65.Controls.Add(Me.lblK2SyokujiHyojyun)
        Me.Panel65.Controls.Add(Me.lblK1SyokujiHyojyun)
        Me.Panel65.Controls.Add(Me.lblHOSyokujiHyojyun)
        Me.Panel65.Controls.Add(Me.lblK2SyokujiSeikyuKin)
        Me.Panel65.Controls.Add(Me.lblK1SyokujiSeikyuKin)
        Me.Panel65.Controls.Add(Me.lblHOSyokujiSeikyuKin)
        Me.Panel65.Controls.Add(Me.lblK2SyokujiKai)
        Me.Panel65.Controls.Add(Me.lblK1SyokujiKai)
        Me.Panel65.Controls.Add(Me.lblHOSyokujiKai)
        Me.Panel65.Controls.Add(Me.Label98)
        Me.Panel65.Controls.Add(Me.Label99)
        Me.Panel65.Controls.Add(Me.Label100)
        Me.Panel65.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel65.Location = New System.Drawing.Point(316, 0)
        Me.Panel65.Name = "Panel65"
        Me.Panel65.Size = New System.Drawing.Size(301, 94)
        Me.Panel65.TabIndex = 42
        '
        'lblK4SyokujiHyojyun
        '
        Me.lblK4SyokujiHyojyun.BackColor = System.Drawing.SystemColors.Info
        Me.lblK4SyokujiHyojyun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK4SyokujiHyojyun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK4SyokujiHyojyun.Location = New System.Drawing.Point(196, 120)
        Me.lblK4SyokujiHyojyun.Name = "lblK4SyokujiHyojyun"
        Me.lblK4SyokujiHyojyun.Size = New System.Drawing.Size(105, 28)
        Me.lblK4SyokujiHyojyun.TabIndex = 63
        Me.lblK4SyokujiHyojyun.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK3SyokujiHyojyun
        '
        Me.lblK3SyokujiHyojyun.BackColor = System.Drawing.SystemColors.Info
        Me.lblK3SyokujiHyojyun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK3SyokujiHyojyun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK3SyokujiHyojyun.Location = New System.Drawing.Point(196, 93)
        Me.lblK3SyokujiHyojyun.Name = "lblK3SyokujiHyojyun"
        Me.lblK3SyokujiHyojyun.Size = New System.Drawing.Size(105, 28)
        Me.lblK3SyokujiHyojyun.TabIndex = 62
        Me.lblK3SyokujiHyojyun.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK4SyokujiSeikyuKin
        '
        Me.lblK4SyokujiSeikyuKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK4SyokujiSeikyuKin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK4SyokujiSeikyuKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK4SyokujiSeikyuKin.Location = New System.Drawing.Point(77, 120)
        Me.lblK4SyokujiSeikyuKin.Name = "lblK4SyokujiSeikyuKin"
        Me.lblK4SyokujiSeikyuKin.Size = New System.Drawing.Size(120, 28)
        Me.lblK4SyokujiSeikyuKin.TabIndex = 61
        Me.lblK4SyokujiSeikyuKin.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK3SyokujiSeikyuKin
        '
        Me.lblK3SyokujiSeikyuKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK3SyokujiSeikyuKin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK3SyokujiSeikyuKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK3SyokujiSeikyuKin.Location = New System.Drawing.Point(77, 93)
        Me.lblK3SyokujiSeikyuKin.Name = "lblK3SyokujiSeikyuKin"
        Me.lblK3SyokujiSeikyuKin.Size = New System.Drawing.Size(120, 28)
        Me.lblK3SyokujiSeikyuKin.TabIndex = 60
        Me.lblK3SyokujiSeikyuKin.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK4SyokujiKai
        '
        Me.lblK4SyokujiKai.BackColor = System.Drawing.SystemColors.Info
        Me.lblK4SyokujiKai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK4SyokujiKai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK4SyokujiKai.Location = New System.Drawing.Point(21, 120)
        Me.lblK4SyokujiKai.Name = "lblK4SyokujiKai"
        Me.lblK4SyokujiKai.Size = New System.Drawing.Size(57, 28)
        Me.lblK4SyokujiKai.TabIndex = 59
        Me.lblK4SyokujiKai.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK3SyokujiKai
        '
        Me.lblK3SyokujiKai.BackColor = System.Drawing.SystemColors.Info
        Me.lblK3SyokujiKai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK3SyokujiKai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK3SyokujiKai.Location = New System.Drawing.Point(21, 93)
        Me.lblK3SyokujiKai.Name = "lblK3SyokujiKai"
        Me.lblK3SyokujiKai.Size = New System.Drawing.Size(57, 28)
        Me.lblK3SyokujiKai.TabIndex = 58
        Me.lblK3SyokujiKai.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Info
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Location = New System.Drawing.Point(0, 120)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 28)
        Me.Label28.TabIndex = 57
        Me.Label28.Text = "④"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Info
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.Location = New System.Drawing.Point(0, 93)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(22, 28)
        Me.Label32.TabIndex = 56
        Me.Label32.Text = "③"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label131
        '
        Me.Label131.BackColor = System.Drawing.SystemColors.Info
        Me.Label131.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label131.Location = New System.Drawing.Point(286, 1)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(13, 14)
        Me.Label131.TabIndex = 55
        Me.Label131.Text = "円"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label132
        '
        Me.Label132.BackColor = System.Drawing.SystemColors.Info
        Me.Label132.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label132.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label132.Location = New System.Drawing.Point(223, 1)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(56, 14)
        Me.Label132.TabIndex = 54
        Me.Label132.Text = "標準負担額"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label129
        '
        Me.Label129.BackColor = System.Drawing.SystemColors.Info
        Me.Label129.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label129.Location = New System.Drawing.Point(178, 1)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(16, 14)
        Me.Label129.TabIndex = 53
        Me.Label129.Text = "円"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label130
        '
        Me.Label130.BackColor = System.Drawing.SystemColors.Info
        Me.Label130.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label130.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label130.Location = New System.Drawing.Point(93, 1)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(87, 14)
        Me.Label130.TabIndex = 52
        Me.Label130.Text = "請　　　　求"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label125
        '
        Me.Label125.BackColor = System.Drawing.SystemColors.Info
        Me.Label125.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label125.Location = New System.Drawing.Point(61, 1)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(16, 14)
        Me.Label125.TabIndex = 51
        Me.Label125.Text = "回"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblK2SyokujiHyojyun
        '
        Me.lblK2SyokujiHyojyun.BackColor = System.Drawing.SystemColors.Info
        Me.lblK2SyokujiHyojyun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK2SyokujiHyojyun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK2SyokujiHyojyun.Location = New System.Drawing.Point(196, 66)
        Me.lblK2SyokujiHyojyun.Name = "lblK2SyokujiHyojyun"
        Me.lblK2SyokujiHyojyun.Size = New System.Drawing.Size(105, 28)
        Me.lblK2SyokujiHyojyun.TabIndex = 50
        Me.lblK2SyokujiHyojyun.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK1SyokujiHyojyun
        '
        Me.lblK1SyokujiHyojyun.BackColor = System.Drawing.SystemColors.Info
        Me.lblK1SyokujiHyojyun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK1SyokujiHyojyun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK1SyokujiHyojyun.Location = New System.Drawing.Point(196, 39)
        Me.lblK1SyokujiHyojyun.Name = "lblK1SyokujiHyojyun"
        Me.lblK1SyokujiHyojyun.Size = New System.Drawing.Size(105, 28)
        Me.lblK1SyokujiHyojyun.TabIndex = 49
        Me.lblK1SyokujiHyojyun.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblHOSyokujiHyojyun
        '
        Me.lblHOSyokujiHyojyun.BackColor = System.Drawing.SystemColors.Info
        Me.lblHOSyokujiHyojyun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHOSyokujiHyojyun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHOSyokujiHyojyun.Location = New System.Drawing.Point(196, 0)
        Me.lblHOSyokujiHyojyun.Name = "lblHOSyokujiHyojyun"
        Me.lblHOSyokujiHyojyun.Size = New System.Drawing.Size(105, 40)
        Me.lblHOSyokujiHyojyun.TabIndex = 48
        Me.lblHOSyokujiHyojyun.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK2SyokujiSeikyuKin
        '
        Me.lblK2SyokujiSeikyuKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK2SyokujiSeikyuKin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK2SyokujiSeikyuKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK2SyokujiSeikyuKin.Location = New System.Drawing.Point(77, 66)
        Me.lblK2SyokujiSeikyuKin.Name = "lblK2SyokujiSeikyuKin"
        Me.lblK2SyokujiSeikyuKin.Size = New System.Drawing.Size(120, 28)
        Me.lblK2SyokujiSeikyuKin.TabIndex = 47
        Me.lblK2SyokujiSeikyuKin.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK1SyokujiSeikyuKin
        '
        Me.lblK1SyokujiSeikyuKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK1SyokujiSeikyuKin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK1SyokujiSeikyuKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK1SyokujiSeikyuKin.Location = New System.Drawing.Point(77, 39)
        Me.lblK1SyokujiSeikyuKin.Name = "lblK1SyokujiSeikyuKin"
        Me.lblK1SyokujiSeikyuKin.Size = New System.Drawing.Size(120, 28)
        Me.lblK1SyokujiSeikyuKin.TabIndex = 46
        Me.lblK1SyokujiSeikyuKin.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblHOSyokujiSeikyuKin
        '
        Me.lblHOSyokujiSeikyuKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblHOSyokujiSeikyuKin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHOSyokujiSeikyuKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHOSyokujiSeikyuKin.Location = New System.Drawing.Point(77, 0)
        Me.lblHOSyokujiSeikyuKin.Name = "lblHOSyokujiSeikyuKin"
        Me.lblHOSyokujiSeikyuKin.Size = New System.Drawing.Size(120, 40)
        Me.lblHOSyokujiSeikyuKin.TabIndex = 45
        Me.lblHOSyokujiSeikyuKin.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK2SyokujiKai
        '
        Me.lblK2SyokujiKai.BackColor = System.Drawing.SystemColors.Info
        Me.lblK2SyokujiKai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK2SyokujiKai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK2SyokujiKai.Location = New System.Drawing.Point(21, 66)
        Me.lblK2SyokujiKai.Name = "lblK2SyokujiKai"
        Me.lblK2SyokujiKai.Size = New System.Drawing.Size(57, 28)
        Me.lblK2SyokujiKai.TabIndex = 44
        Me.lblK2SyokujiKai.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK1SyokujiKai
        '
        Me.lblK1SyokujiKai.BackColor = System.Drawing.SystemColors.Info
        Me.lblK1SyokujiKai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK1SyokujiKai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK1SyokujiKai.Location = New System.Drawing.Point(21, 39)
        Me.lblK1SyokujiKai.Name = "lblK1SyokujiKai"
        Me.lblK1SyokujiKai.Size = New System.Drawing.Size(57, 28)
        Me.lblK1SyokujiKai.TabIndex = 43
        Me.lblK1SyokujiKai.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblHOSyokujiKai
        '
        Me.lblHOSyokujiKai.BackColor = System.Drawing.SystemColors.Info
        Me.lblHOSyokujiKai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHOSyokujiKai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHOSyokujiKai.Location = New System.Drawing.Point(21, 0)
        Me.lblHOSyokujiKai.Name = "lblHOSyokujiKai"
        Me.lblHOSyokujiKai.Size = New System.Drawing.Size(57, 40)
        Me.lblHOSyokujiKai.TabIndex = 42
        Me.lblHOSyokujiKai.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.SystemColors.Info
        Me.Label98.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label98.Location = New System.Drawing.Point(0, 66)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(22, 28)
        Me.Label98.TabIndex = 41
        Me.Label98.Text = "②"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.SystemColors.Info
        Me.Label99.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label99.Location = New System.Drawing.Point(0, 39)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(22, 28)
        Me.Label99.TabIndex = 40
        Me.Label99.Text = "①"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.SystemColors.Info
        Me.Label100.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label100.Location = New System.Drawing.Point(0, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(22, 40)
        Me.Label100.TabIndex = 39
        Me.Label100.Text = "保険"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.SystemColors.Info
        Me.Label101.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label101.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label101.Location = New System.Drawing.Point(294, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(22, 94)
        Me.Label101.TabIndex = 41
        Me.Label101.Text = "食事・生活療養"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel64
        '
        Me.Panel64.Controls.Add(Me.lblK4KouhiKakkoKin)
        Me.Panel64.Controls.Add(Me.lblK3KouhiKakkoKin)
        Me.Panel64.Controls.Add(Me.lblK2KouhiKakkoKin)
        Me.Panel64.Controls.Add(Me.lblK1KouhiKakkoKin)
        Me.Panel64.Controls.Add(Me.lblGenMenYuuyo)
        Me.Panel64.Controls.Add(Me.lblK4HutanKin)
        Me.Panel64.Controls.Add(Me.lblK3HutanKin)
        Me.Panel64.Controls.Add(Me.lblK4SeikyuTen)
        Me.Panel64.Controls.Add(Me.lblK3SeikyuTen)
        Me.Panel64.Controls.Add(Me.Label16)
        Me.Panel64.Controls.Add(Me.Label19)
        Me.Panel64.Controls.Add(Me.lblHOKouhiKakkoKin)
        Me.Panel64.Controls.Add(Me.Label122)
        Me.Panel64.Controls.Add(Me.lblHutanLabel)
        Me.Panel64.Controls.Add(Me.Label121)
        Me.Panel64.Controls.Add(Me.Label120)
        Me.Panel64.Controls.Add(Me.lblK2HutanKin)
        Me.Panel64.Controls.Add(Me.lblK1HutanKin)
        Me.Panel64.Controls.Add(Me.lblHOHutanKin)
        Me.Panel64.Controls.Add(Me.lblK2SeikyuTen)
        Me.Panel64.Controls.Add(Me.lblK1SeikyuTen)
        Me.Panel64.Controls.Add(Me.lblHOSeikyuTen)
        Me.Panel64.Controls.Add(Me.Label88)
        Me.Panel64.Controls.Add(Me.Label90)
        Me.Panel64.Controls.Add(Me.Label91)
        Me.Panel64.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel64.Location = New System.Drawing.Point(22, 0)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Size = New System.Drawing.Size(272, 94)
        Me.Panel64.TabIndex = 39
        '
        'lblK4KouhiKakkoKin
        '
        Me.lblK4KouhiKakkoKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK4KouhiKakkoKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK4KouhiKakkoKin.Location = New System.Drawing.Point(156, 124)
        Me.lblK4KouhiKakkoKin.Name = "lblK4KouhiKakkoKin"
        Me.lblK4KouhiKakkoKin.Size = New System.Drawing.Size(115, 12)
        Me.lblK4KouhiKakkoKin.TabIndex = 58
        Me.lblK4KouhiKakkoKin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblK3KouhiKakkoKin
        '
        Me.lblK3KouhiKakkoKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK3KouhiKakkoKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK3KouhiKakkoKin.Location = New System.Drawing.Point(156, 97)
        Me.lblK3KouhiKakkoKin.Name = "lblK3KouhiKakkoKin"
        Me.lblK3KouhiKakkoKin.Size = New System.Drawing.Size(115, 12)
        Me.lblK3KouhiKakkoKin.TabIndex = 57
        Me.lblK3KouhiKakkoKin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblK2KouhiKakkoKin
        '
        Me.lblK2KouhiKakkoKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK2KouhiKakkoKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK2KouhiKakkoKin.Location = New System.Drawing.Point(156, 70)
        Me.lblK2KouhiKakkoKin.Name = "lblK2KouhiKakkoKin"
        Me.lblK2KouhiKakkoKin.Size = New System.Drawing.Size(115, 12)
        Me.lblK2KouhiKakkoKin.TabIndex = 56
        Me.lblK2KouhiKakkoKin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblK1KouhiKakkoKin
        '
        Me.lblK1KouhiKakkoKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK1KouhiKakkoKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK1KouhiKakkoKin.Location = New System.Drawing.Point(156, 43)
        Me.lblK1KouhiKakkoKin.Name = "lblK1KouhiKakkoKin"
        Me.lblK1KouhiKakkoKin.Size = New System.Drawing.Size(115, 12)
        Me.lblK1KouhiKakkoKin.TabIndex = 55
        Me.lblK1KouhiKakkoKin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGenMenYuuyo
        '
        Me.lblGenMenYuuyo.BackColor = System.Drawing.SystemColors.Info
        Me.lblGenMenYuuyo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGenMenYuuyo.Location = New System.Drawing.Point(154, 25)
        Me.lblGenMenYuuyo.Name = "lblGenMenYuuyo"
        Me.lblGenMenYuuyo.Size = New System.Drawing.Size(28, 14)
        Me.lblGenMenYuuyo.TabIndex = 54
        Me.lblGenMenYuuyo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblK4HutanKin
        '
        Me.lblK4HutanKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK4HutanKin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK4HutanKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK4HutanKin.Location = New System.Drawing.Point(152, 120)
        Me.lblK4HutanKin.Name = "lblK4HutanKin"
        Me.lblK4HutanKin.Size = New System.Drawing.Size(120, 28)
        Me.lblK4HutanKin.TabIndex = 53
        Me.lblK4HutanKin.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK3HutanKin
        '
        Me.lblK3HutanKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK3HutanKin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK3HutanKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    End Sub

#End Region

End Class
