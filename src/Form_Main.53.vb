Option Strict Off
Option Explicit On

Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form
		
	
	
	
#Region " Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.lblN230K1.TabIndex = 13
        Me.lblN230K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN220K1.Location = New System.Drawing.Point(0, 14)
        Me.lblN220K1.Name = "lblN220K1"
        Me.lblN220K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN220K1.TabIndex = 12
        Me.lblN220K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN210K1.Location = New System.Drawing.Point(0, 0)
        Me.lblN210K1.Name = "lblN210K1"
        Me.lblN210K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN210K1.TabIndex = 11
        Me.lblN210K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel48.BackColor = System.Drawing.SystemColors.Info
        Me.Panel48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel48.Controls.Add(Me.lblN280HO)
        Me.Panel48.Controls.Add(Me.Label5)
        Me.Panel48.Controls.Add(Me.lblN270HO)
        Me.Panel48.Controls.Add(Me.lblN260HO)
        Me.Panel48.Controls.Add(Me.Label263)
        Me.Panel48.Controls.Add(Me.lblN240HO)
        Me.Panel48.Controls.Add(Me.lblN230HO)
        Me.Panel48.Controls.Add(Me.lblN220HO)
        Me.Panel48.Controls.Add(Me.lblN210HO)
        Me.Panel48.Controls.Add(Me.Label268)
        Me.Panel48.Controls.Add(Me.Label269)
        Me.Panel48.Controls.Add(Me.Label270)
        Me.Panel48.Controls.Add(Me.Label271)
        Me.Panel48.Controls.Add(Me.Label272)
        Me.Panel48.Location = New System.Drawing.Point(18, 51)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(269, 101)
        Me.Panel48.TabIndex = 91
        Me.lblN280HO.Location = New System.Drawing.Point(92, 84)
        Me.lblN280HO.Name = "lblN280HO"
        Me.lblN280HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN280HO.TabIndex = 25
        Me.lblN280HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(0, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 17)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "28 そ　の　他"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblN270HO.Location = New System.Drawing.Point(92, 70)
        Me.lblN270HO.Name = "lblN270HO"
        Me.lblN270HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN270HO.TabIndex = 23
        Me.lblN270HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN260HO.Location = New System.Drawing.Point(92, 56)
        Me.lblN260HO.Name = "lblN260HO"
        Me.lblN260HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN260HO.TabIndex = 20
        Me.lblN260HO.Text = "日        "
        Me.lblN260HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label263.Location = New System.Drawing.Point(0, 70)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(92, 17)
        Me.Label263.TabIndex = 22
        Me.Label263.Text = "27 調　　　基"
        Me.Label263.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblN240HO.Location = New System.Drawing.Point(92, 42)
        Me.lblN240HO.Name = "lblN240HO"
        Me.lblN240HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN240HO.TabIndex = 19
        Me.lblN240HO.Text = "日        "
        Me.lblN240HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN230HO.Location = New System.Drawing.Point(92, 28)
        Me.lblN230HO.Name = "lblN230HO"
        Me.lblN230HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN230HO.TabIndex = 18
        Me.lblN230HO.Text = "単        "
        Me.lblN230HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN220HO.Location = New System.Drawing.Point(92, 14)
        Me.lblN220HO.Name = "lblN220HO"
        Me.lblN220HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN220HO.TabIndex = 17
        Me.lblN220HO.Text = "単        "
        Me.lblN220HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN210HO.Location = New System.Drawing.Point(92, 0)
        Me.lblN210HO.Name = "lblN210HO"
        Me.lblN210HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN210HO.TabIndex = 16
        Me.lblN210HO.Text = "単        "
        Me.lblN210HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label268.Location = New System.Drawing.Point(0, 56)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(92, 17)
        Me.Label268.TabIndex = 15
        Me.Label268.Text = "26 麻　　　毒"
        Me.Label268.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label269.Location = New System.Drawing.Point(0, 42)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(92, 17)
        Me.Label269.TabIndex = 14
        Me.Label269.Text = "24 調　　　剤"
        Me.Label269.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label270.Location = New System.Drawing.Point(0, 28)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(92, 17)
        Me.Label270.TabIndex = 13
        Me.Label270.Text = "23 外　　　用"
        Me.Label270.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label271.Location = New System.Drawing.Point(0, 14)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(92, 17)
        Me.Label271.TabIndex = 12
        Me.Label271.Text = "22 頓　　　服"
        Me.Label271.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label272.Location = New System.Drawing.Point(0, 0)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(92, 17)
        Me.Label272.TabIndex = 11
        Me.Label272.Text = "21 内　　　服"
        Me.Label272.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label273.BackColor = System.Drawing.SystemColors.Info
        Me.Label273.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label273.Location = New System.Drawing.Point(0, 51)
        Me.Label273.Name = "Label273"
        Me.Label273.Size = New System.Drawing.Size(19, 101)
        Me.Label273.TabIndex = 90
        Me.Label273.Text = "20投　　　薬"
        Me.Label273.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblN140K2.BackColor = System.Drawing.SystemColors.Info
        Me.lblN140K2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN140K2.Location = New System.Drawing.Point(336, 34)
        Me.lblN140K2.Name = "lblN140K2"
        Me.lblN140K2.Size = New System.Drawing.Size(51, 18)
        Me.lblN140K2.TabIndex = 89
        Me.lblN140K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN140K1.BackColor = System.Drawing.SystemColors.Info
        Me.lblN140K1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN140K1.Location = New System.Drawing.Point(286, 34)
        Me.lblN140K1.Name = "lblN140K1"
        Me.lblN140K1.Size = New System.Drawing.Size(51, 18)
        Me.lblN140K1.TabIndex = 88
        Me.lblN140K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN140HO.BackColor = System.Drawing.SystemColors.Info
        Me.lblN140HO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN140HO.Location = New System.Drawing.Point(111, 34)
        Me.lblN140HO.Name = "lblN140HO"
        Me.lblN140HO.Size = New System.Drawing.Size(176, 18)
        Me.lblN140HO.TabIndex = 87
        Me.lblN140HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label277.BackColor = System.Drawing.SystemColors.Info
        Me.Label277.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label277.Location = New System.Drawing.Point(0, 34)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(112, 18)
        Me.Label277.TabIndex = 86
        Me.Label277.Text = "14　 在　　宅"
        Me.Label277.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblN130K2.BackColor = System.Drawing.SystemColors.Info
        Me.lblN130K2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN130K2.Location = New System.Drawing.Point(336, 17)
        Me.lblN130K2.Name = "lblN130K2"
        Me.lblN130K2.Size = New System.Drawing.Size(51, 18)
        Me.lblN130K2.TabIndex = 53
        Me.lblN130K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN130K1.BackColor = System.Drawing.SystemColors.Info
        Me.lblN130K1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN130K1.Location = New System.Drawing.Point(286, 17)
        Me.lblN130K1.Name = "lblN130K1"
        Me.lblN130K1.Size = New System.Drawing.Size(51, 18)
        Me.lblN130K1.TabIndex = 52
        Me.lblN130K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN130HO.BackColor = System.Drawing.SystemColors.Info
        Me.lblN130HO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN130HO.Location = New System.Drawing.Point(111, 17)
        Me.lblN130HO.Name = "lblN130HO"
        Me.lblN130HO.Size = New System.Drawing.Size(176, 18)
        Me.lblN130HO.TabIndex = 51
        Me.lblN130HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN130Name.BackColor = System.Drawing.SystemColors.Info
        Me.lblN130Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN130Name.Location = New System.Drawing.Point(0, 17)
        Me.lblN130Name.Name = "lblN130Name"
        Me.lblN130Name.Size = New System.Drawing.Size(112, 18)
        Me.lblN130Name.TabIndex = 50
        Me.lblN130Name.Text = "13　 医学管理"
        Me.lblN130Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblN110K2.BackColor = System.Drawing.SystemColors.Info
        Me.lblN110K2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN110K2.Location = New System.Drawing.Point(336, 0)
        Me.lblN110K2.Name = "lblN110K2"
        Me.lblN110K2.Size = New System.Drawing.Size(51, 18)
        Me.lblN110K2.TabIndex = 7
        Me.lblN110K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN110K1.BackColor = System.Drawing.SystemColors.Info
        Me.lblN110K1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN110K1.Location = New System.Drawing.Point(286, 0)
        Me.lblN110K1.Name = "lblN110K1"
        Me.lblN110K1.Size = New System.Drawing.Size(51, 18)
        Me.lblN110K1.TabIndex = 6
        Me.lblN110K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblN110HO.BackColor = System.Drawing.SystemColors.Info
        Me.lblN110HO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN110HO.Location = New System.Drawing.Point(111, 0)
        Me.lblN110HO.Name = "lblN110HO"
        Me.lblN110HO.Size = New System.Drawing.Size(176, 18)
        Me.lblN110HO.TabIndex = 5
        Me.lblN110HO.Text = "回        "
        Me.lblN110HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSyosinN.BackColor = System.Drawing.SystemColors.Info
        Me.lblSyosinN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSyosinN.Location = New System.Drawing.Point(0, 0)
        Me.lblSyosinN.Name = "lblSyosinN"
        Me.lblSyosinN.Size = New System.Drawing.Size(112, 18)
        Me.lblSyosinN.TabIndex = 4
        Me.lblSyosinN.Text = "11 　初　　診"
        Me.lblSyosinN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlTGairai.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTGairai.Controls.Add(Me.lblGGenmen)
        Me.pnlTGairai.Controls.Add(Me.Panel27)
        Me.pnlTGairai.Controls.Add(Me.Panel26)
        Me.pnlTGairai.Controls.Add(Me.Panel25)
        Me.pnlTGairai.Controls.Add(Me.Label138)
        Me.pnlTGairai.Controls.Add(Me.Panel22)
        Me.pnlTGairai.Controls.Add(Me.Panel23)
        Me.pnlTGairai.Controls.Add(Me.Panel24)
        Me.pnlTGairai.Controls.Add(Me.Label137)
        Me.pnlTGairai.Controls.Add(Me.Panel19)
        Me.pnlTGairai.Controls.Add(Me.Panel20)
        Me.pnlTGairai.Controls.Add(Me.Panel21)
        Me.pnlTGairai.Controls.Add(Me.Label128)
        Me.pnlTGairai.Controls.Add(Me.Panel16)
        Me.pnlTGairai.Controls.Add(Me.Panel17)
        Me.pnlTGairai.Controls.Add(Me.Panel18)
        Me.pnlTGairai.Controls.Add(Me.Label119)
        Me.pnlTGairai.Controls.Add(Me.Panel13)
        Me.pnlTGairai.Controls.Add(Me.Panel14)
        Me.pnlTGairai.Controls.Add(Me.Panel15)
        Me.pnlTGairai.Controls.Add(Me.Label114)
        Me.pnlTGairai.Controls.Add(Me.Panel12)
        Me.pnlTGairai.Controls.Add(Me.Panel11)
        Me.pnlTGairai.Controls.Add(Me.Panel10)
        Me.pnlTGairai.Controls.Add(Me.Label89)
        Me.pnlTGairai.Controls.Add(Me.Panel9)
        Me.pnlTGairai.Controls.Add(Me.Panel8)
        Me.pnlTGairai.Controls.Add(Me.Panel7)
        Me.pnlTGairai.Controls.Add(Me.Label56)
        Me.pnlTGairai.Controls.Add(Me.Panel6)
        Me.pnlTGairai.Controls.Add(Me.Panel5)
        Me.pnlTGairai.Controls.Add(Me.Panel4)
        Me.pnlTGairai.Controls.Add(Me.Label31)
        Me.pnlTGairai.Controls.Add(Me.lblG130K2)
        Me.pnlTGairai.Controls.Add(Me.lblG130K1)
        Me.pnlTGairai.Controls.Add(Me.lblG130HO)
        Me.pnlTGairai.Controls.Add(Me.Label30)
        Me.pnlTGairai.Controls.Add(Me.Panel3)
        Me.pnlTGairai.Controls.Add(Me.Panel28)
        Me.pnlTGairai.Controls.Add(Me.Panel60)
        Me.pnlTGairai.Controls.Add(Me.Label6)
        Me.pnlTGairai.Controls.Add(Me.lblG110K2)
        Me.pnlTGairai.Controls.Add(Me.lblG110K1)
        Me.pnlTGairai.Controls.Add(Me.lblG110HO)
        Me.pnlTGairai.Controls.Add(Me.lblSyosinG)
        Me.pnlTGairai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTGairai.Location = New System.Drawing.Point(0, 0)
        Me.pnlTGairai.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTGairai.Name = "pnlTGairai"
        Me.pnlTGairai.Size = New System.Drawing.Size(387, 570)
        Me.pnlTGairai.TabIndex = 13
        Me.lblGGenmen.BackColor = System.Drawing.SystemColors.Info
        Me.lblGGenmen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGGenmen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGGenmen.Location = New System.Drawing.Point(0, 544)
        Me.lblGGenmen.Name = "lblGGenmen"
        Me.lblGGenmen.Size = New System.Drawing.Size(387, 24)
        Me.lblGGenmen.TabIndex = 50
        Me.lblGGenmen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel27.BackColor = System.Drawing.SystemColors.Info
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Controls.Add(Me.lblG800YK2)
        Me.Panel27.Controls.Add(Me.lblG800K2)
        Me.Panel27.Controls.Add(Me.lblG800SK2)
        Me.Panel27.Location = New System.Drawing.Point(336, 498)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(51, 47)
        Me.Panel27.TabIndex = 49
        Me.lblG800YK2.Location = New System.Drawing.Point(0, 30)
        Me.lblG800YK2.Name = "lblG800YK2"
        Me.lblG800YK2.Size = New System.Drawing.Size(49, 18)
        Me.lblG800YK2.TabIndex = 13
        Me.lblG800YK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG800K2.Location = New System.Drawing.Point(0, 15)
        Me.lblG800K2.Name = "lblG800K2"
        Me.lblG800K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG800K2.TabIndex = 12
        Me.lblG800K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG800SK2.Location = New System.Drawing.Point(0, 0)
        Me.lblG800SK2.Name = "lblG800SK2"
        Me.lblG800SK2.Size = New System.Drawing.Size(49, 18)
        Me.lblG800SK2.TabIndex = 11
        Me.lblG800SK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel26.BackColor = System.Drawing.SystemColors.Info
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Controls.Add(Me.lblG800YK1)
        Me.Panel26.Controls.Add(Me.lblG800K1)
        Me.Panel26.Controls.Add(Me.lblG800SK1)
        Me.Panel26.Location = New System.Drawing.Point(286, 498)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(51, 47)
        Me.Panel26.TabIndex = 48
        Me.lblG800YK1.Location = New System.Drawing.Point(0, 30)
        Me.lblG800YK1.Name = "lblG800YK1"
        Me.lblG800YK1.Size = New System.Drawing.Size(49, 18)
        Me.lblG800YK1.TabIndex = 13
        Me.lblG800YK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG800K1.Location = New System.Drawing.Point(0, 15)
        Me.lblG800K1.Name = "lblG800K1"
        Me.lblG800K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG800K1.TabIndex = 12
        Me.lblG800K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG800SK1.Location = New System.Drawing.Point(0, 0)
        Me.lblG800SK1.Name = "lblG800SK1"
        Me.lblG800SK1.Size = New System.Drawing.Size(49, 18)
        Me.lblG800SK1.TabIndex = 11
        Me.lblG800SK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel25.BackColor = System.Drawing.SystemColors.Info
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.lblG800YHO)
        Me.Panel25.Controls.Add(Me.lblG800HO)
        Me.Panel25.Controls.Add(Me.lblG800SHO)
        Me.Panel25.Controls.Add(Me.Label142)
        Me.Panel25.Controls.Add(Me.Label143)
        Me.Panel25.Controls.Add(Me.Label144)
        Me.Panel25.Location = New System.Drawing.Point(18, 498)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(269, 47)
        Me.Panel25.TabIndex = 47
        Me.lblG800YHO.Location = New System.Drawing.Point(92, 30)
        Me.lblG800YHO.Name = "lblG800YHO"
        Me.lblG800YHO.Size = New System.Drawing.Size(175, 18)
        Me.lblG800YHO.TabIndex = 18
        Me.lblG800YHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG800HO.Location = New System.Drawing.Point(92, 15)
        Me.lblG800HO.Name = "lblG800HO"
        Me.lblG800HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG800HO.TabIndex = 17
        Me.lblG800HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG800SHO.Location = New System.Drawing.Point(92, 0)
        Me.lblG800SHO.Name = "lblG800SHO"
        Me.lblG800SHO.Size = New System.Drawing.Size(175, 18)
        Me.lblG800SHO.TabIndex = 16
        Me.lblG800SHO.Text = "回        "
        Me.lblG800SHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label142.Location = New System.Drawing.Point(0, 30)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(92, 18)
        Me.Label142.TabIndex = 13
        Me.Label142.Text = "　薬　　　　剤"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label143.Location = New System.Drawing.Point(0, 15)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(92, 18)
        Me.Label143.TabIndex = 12
        Me.Label143.Text = "　そ　 の　 他"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label144.Location = New System.Drawing.Point(0, 0)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(92, 18)
        Me.Label144.TabIndex = 11
        Me.Label144.Text = "　処 方 せ ん"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label138.BackColor = System.Drawing.SystemColors.Info
        Me.Label138.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label138.Location = New System.Drawing.Point(0, 498)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(19, 47)
        Me.Label138.TabIndex = 46
        Me.Label138.Text = "80　他"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel22.BackColor = System.Drawing.SystemColors.Info
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.lblG700YK2)
        Me.Panel22.Controls.Add(Me.lblG700K2)
        Me.Panel22.Location = New System.Drawing.Point(336, 466)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(51, 33)
        Me.Panel22.TabIndex = 45
        Me.lblG700YK2.Location = New System.Drawing.Point(0, 15)
        Me.lblG700YK2.Name = "lblG700YK2"
        Me.lblG700YK2.Size = New System.Drawing.Size(49, 18)
        Me.lblG700YK2.TabIndex = 12
        Me.lblG700YK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG700K2.Location = New System.Drawing.Point(0, 0)
        Me.lblG700K2.Name = "lblG700K2"
        Me.lblG700K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG700K2.TabIndex = 11
        Me.lblG700K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel23.BackColor = System.Drawing.SystemColors.Info
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.lblG700YK1)
        Me.Panel23.Controls.Add(Me.lblG700K1)
        Me.Panel23.Location = New System.Drawing.Point(286, 466)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(51, 33)
        Me.Panel23.TabIndex = 44
        Me.lblG700YK1.Location = New System.Drawing.Point(0, 15)
        Me.lblG700YK1.Name = "lblG700YK1"
        Me.lblG700YK1.Size = New System.Drawing.Size(49, 18)
        Me.lblG700YK1.TabIndex = 12
        Me.lblG700YK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG700K1.Location = New System.Drawing.Point(0, 0)
        Me.lblG700K1.Name = "lblG700K1"
        Me.lblG700K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG700K1.TabIndex = 11
        Me.lblG700K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel24.BackColor = System.Drawing.SystemColors.Info
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.lblG700YHO)
        Me.Panel24.Controls.Add(Me.lblG700HO)
        Me.Panel24.Controls.Add(Me.Label135)
        Me.Panel24.Controls.Add(Me.Label136)
        Me.Panel24.Location = New System.Drawing.Point(18, 466)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(269, 33)
        Me.Panel24.TabIndex = 43
        Me.lblG700YHO.Location = New System.Drawing.Point(92, 15)
        Me.lblG700YHO.Name = "lblG700YHO"
        Me.lblG700YHO.Size = New System.Drawing.Size(175, 18)
        Me.lblG700YHO.TabIndex = 17
        Me.lblG700YHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG700HO.Location = New System.Drawing.Point(92, 0)
        Me.lblG700HO.Name = "lblG700HO"
        Me.lblG700HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG700HO.TabIndex = 16
        Me.lblG700HO.Text = "回        "
        Me.lblG700HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label135.Location = New System.Drawing.Point(0, 15)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(92, 18)
        Me.Label135.TabIndex = 12
        Me.Label135.Text = "　薬　　　　剤"
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label136.Location = New System.Drawing.Point(0, 0)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(92, 18)
        Me.Label136.TabIndex = 11
        Me.Label136.Text = "　画 像  診 断"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label137.BackColor = System.Drawing.SystemColors.Info
        Me.Label137.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label137.Location = New System.Drawing.Point(0, 466)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(19, 33)
        Me.Label137.TabIndex = 42
        Me.Label137.Text = "70画"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel19.BackColor = System.Drawing.SystemColors.Info
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.lblG600YK2)
        Me.Panel19.Controls.Add(Me.lblG600K2)
        Me.Panel19.Location = New System.Drawing.Point(336, 434)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(51, 33)
        Me.Panel19.TabIndex = 41
        Me.lblG600YK2.Location = New System.Drawing.Point(0, 15)
        Me.lblG600YK2.Name = "lblG600YK2"
        Me.lblG600YK2.Size = New System.Drawing.Size(49, 18)
        Me.lblG600YK2.TabIndex = 12
        Me.lblG600YK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG600K2.Location = New System.Drawing.Point(0, 0)
        Me.lblG600K2.Name = "lblG600K2"
        Me.lblG600K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG600K2.TabIndex = 11
        Me.lblG600K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel20.BackColor = System.Drawing.SystemColors.Info
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.lblG600YK1)
        Me.Panel20.Controls.Add(Me.lblG600K1)
        Me.Panel20.Location = New System.Drawing.Point(286, 434)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(51, 33)
        Me.Panel20.TabIndex = 40
        Me.lblG600YK1.Location = New System.Drawing.Point(0, 15)
        Me.lblG600YK1.Name = "lblG600YK1"
        Me.lblG600YK1.Size = New System.Drawing.Size(49, 18)
        Me.lblG600YK1.TabIndex = 12
        Me.lblG600YK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG600K1.Location = New System.Drawing.Point(0, 0)
        Me.lblG600K1.Name = "lblG600K1"
        Me.lblG600K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG600K1.TabIndex = 11
        Me.lblG600K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel21.BackColor = System.Drawing.SystemColors.Info
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.lblG600YHO)
        Me.Panel21.Controls.Add(Me.lblG600HO)
        Me.Panel21.Controls.Add(Me.Label126)
        Me.Panel21.Controls.Add(Me.lblG600Name)
        Me.Panel21.Location = New System.Drawing.Point(18, 434)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(269, 33)
        Me.Panel21.TabIndex = 39
        Me.lblG600YHO.Location = New System.Drawing.Point(92, 15)
        Me.lblG600YHO.Name = "lblG600YHO"
        Me.lblG600YHO.Size = New System.Drawing.Size(175, 18)
        Me.lblG600YHO.TabIndex = 17
        Me.lblG600YHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG600HO.Location = New System.Drawing.Point(92, 0)
        Me.lblG600HO.Name = "lblG600HO"
        Me.lblG600HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG600HO.TabIndex = 16
        Me.lblG600HO.Text = "回        "
        Me.lblG600HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label126.Location = New System.Drawing.Point(0, 15)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(92, 18)
        Me.Label126.TabIndex = 12
        Me.Label126.Text = "　薬　　　　剤"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblG600Name.Location = New System.Drawing.Point(0, 0)
        Me.lblG600Name.Name = "lblG600Name"
        Me.lblG600Name.Size = New System.Drawing.Size(92, 18)
        Me.lblG600Name.TabIndex = 11
        Me.lblG600Name.Text = "　検査 ・ 病理"
        Me.lblG600Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label128.BackColor = System.Drawing.SystemColors.Info
        Me.Label128.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label128.Location = New System.Drawing.Point(0, 434)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(19, 33)
        Me.Label128.TabIndex = 38
        Me.Label128.Text = "60検"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel16.BackColor = System.Drawing.SystemColors.Info
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.lblG500YK2)
        Me.Panel16.Controls.Add(Me.lblG500K2)
        Me.Panel16.Location = New System.Drawing.Point(336, 402)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(51, 33)
        Me.Panel16.TabIndex = 37
        Me.lblG500YK2.Location = New System.Drawing.Point(0, 15)
        Me.lblG500YK2.Name = "lblG500YK2"
        Me.lblG500YK2.Size = New System.Drawing.Size(49, 18)
        Me.lblG500YK2.TabIndex = 12
        Me.lblG500YK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG500K2.Location = New System.Drawing.Point(0, 0)
        Me.lblG500K2.Name = "lblG500K2"
        Me.lblG500K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG500K2.TabIndex = 11
        Me.lblG500K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel17.BackColor = System.Drawing.SystemColors.Info
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.lblG500YK1)
        Me.Panel17.Controls.Add(Me.lblG500K1)
        Me.Panel17.Location = New System.Drawing.Point(286, 402)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(51, 33)
        Me.Panel17.TabIndex = 36
        Me.lblG500YK1.Location = New System.Drawing.Point(0, 15)
        Me.lblG500YK1.Name = "lblG500YK1"
        Me.lblG500YK1.Size = New System.Drawing.Size(49, 18)
        Me.lblG500YK1.TabIndex = 12
        Me.lblG500YK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG500K1.Location = New System.Drawing.Point(0, 0)
        Me.lblG500K1.Name = "lblG500K1"
        Me.lblG500K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG500K1.TabIndex = 11
        Me.lblG500K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel18.BackColor = System.Drawing.SystemColors.Info
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.lblG500YHO)
        Me.Panel18.Controls.Add(Me.lblG500HO)
        Me.Panel18.Controls.Add(Me.Label117)
        Me.Panel18.Controls.Add(Me.Label118)
        Me.Panel18.Location = New System.Drawing.Point(18, 402)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(269, 33)
        Me.Panel18.TabIndex = 35
        Me.lblG500YHO.Location = New System.Drawing.Point(92, 15)
        Me.lblG500YHO.Name = "lblG500YHO"
        Me.lblG500YHO.Size = New System.Drawing.Size(175, 18)
        Me.lblG500YHO.TabIndex = 17
        Me.lblG500YHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG500HO.Location = New System.Drawing.Point(92, 0)
        Me.lblG500HO.Name = "lblG500HO"
        Me.lblG500HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG500HO.TabIndex = 16
        Me.lblG500HO.Text = "回        "
        Me.lblG500HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label117.Location = New System.Drawing.Point(0, 15)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(92, 18)
        Me.Label117.TabIndex = 12
        Me.Label117.Text = "　薬　　　　剤"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label118.Location = New System.Drawing.Point(0, 0)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(92, 18)
        Me.Label118.TabIndex = 11
        Me.Label118.Text = "　手術 ・ 麻酔"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label119.BackColor = System.Drawing.SystemColors.Info
        Me.Label119.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label119.Location = New System.Drawing.Point(0, 402)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(19, 33)
        Me.Label119.TabIndex = 34
        Me.Label119.Text = "50手"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel13.BackColor = System.Drawing.SystemColors.Info
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.lblG400YK2)
        Me.Panel13.Controls.Add(Me.lblG400K2)
        Me.Panel13.Location = New System.Drawing.Point(336, 370)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(51, 33)
        Me.Panel13.TabIndex = 33
        Me.lblG400YK2.Location = New System.Drawing.Point(0, 15)
        Me.lblG400YK2.Name = "lblG400YK2"
        Me.lblG400YK2.Size = New System.Drawing.Size(49, 18)
        Me.lblG400YK2.TabIndex = 12
        Me.lblG400YK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG400K2.Location = New System.Drawing.Point(0, 0)
        Me.lblG400K2.Name = "lblG400K2"
        Me.lblG400K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG400K2.TabIndex = 11
        Me.lblG400K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel14.BackColor = System.Drawing.SystemColors.Info
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.lblG400YK1)
        Me.Panel14.Controls.Add(Me.lblG400K1)
        Me.Panel14.Location = New System.Drawing.Point(286, 370)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(51, 33)
        Me.Panel14.TabIndex = 32
        Me.lblG400YK1.Location = New System.Drawing.Point(0, 15)
        Me.lblG400YK1.Name = "lblG400YK1"
        Me.lblG400YK1.Size = New System.Drawing.Size(49, 18)
        Me.lblG400YK1.TabIndex = 12
        Me.lblG400YK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG400K1.Location = New System.Drawing.Point(0, 0)
        Me.lblG400K1.Name = "lblG400K1"
        Me.lblG400K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG400K1.TabIndex = 11
        Me.lblG400K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel15.BackColor = System.Drawing.SystemColors.Info
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.lblG400YHO)
        Me.Panel15.Controls.Add(Me.lblG400HO)
        Me.Panel15.Controls.Add(Me.Label112)
        Me.Panel15.Controls.Add(Me.Label113)
        Me.Panel15.Location = New System.Drawing.Point(18, 370)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(269, 33)
        Me.Panel15.TabIndex = 31
        Me.lblG400YHO.Location = New System.Drawing.Point(92, 15)
        Me.lblG400YHO.Name = "lblG400YHO"
        Me.lblG400YHO.Size = New System.Drawing.Size(175, 18)
        Me.lblG400YHO.TabIndex = 17
        Me.lblG400YHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG400HO.Location = New System.Drawing.Point(92, 0)
        Me.lblG400HO.Name = "lblG400HO"
        Me.lblG400HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG400HO.TabIndex = 16
        Me.lblG400HO.Text = "回        "
        Me.lblG400HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label112.Location = New System.Drawing.Point(0, 15)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(92, 18)
        Me.Label112.TabIndex = 12
        Me.Label112.Text = "　薬　　　　剤"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label113.Location = New System.Drawing.Point(0, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(92, 18)
        Me.Label113.TabIndex = 11
        Me.Label113.Text = "　処　　　　置"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label114.BackColor = System.Drawing.SystemColors.Info
        Me.Label114.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label114.Location = New System.Drawing.Point(0, 370)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(19, 33)
        Me.Label114.TabIndex = 30
        Me.Label114.Text = "40処"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel12.BackColor = System.Drawing.SystemColors.Info
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.lblG331K2)
        Me.Panel12.Controls.Add(Me.lblG321K2)
        Me.Panel12.Controls.Add(Me.lblG311K2)
        Me.Panel12.Location = New System.Drawing.Point(336, 324)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(51, 47)
        Me.Panel12.TabIndex = 29
        Me.lblG331K2.Location = New System.Drawing.Point(0, 30)
        Me.lblG331K2.Name = "lblG331K2"
        Me.lblG331K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG331K2.TabIndex = 13
        Me.lblG331K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG321K2.Location = New System.Drawing.Point(0, 15)
        Me.lblG321K2.Name = "lblG321K2"
        Me.lblG321K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG321K2.TabIndex = 12
        Me.lblG321K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG311K2.Location = New System.Drawing.Point(0, 0)
        Me.lblG311K2.Name = "lblG311K2"
        Me.lblG311K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG311K2.TabIndex = 11
        Me.lblG311K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel11.BackColor = System.Drawing.SystemColors.Info
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.lblG331K1)
        Me.Panel11.Controls.Add(Me.lblG321K1)
        Me.Panel11.Controls.Add(Me.lblG311K1)
        Me.Panel11.Location = New System.Drawing.Point(286, 324)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(51, 47)
        Me.Panel11.TabIndex = 28
        Me.lblG331K1.Location = New System.Drawing.Point(0, 30)
        Me.lblG331K1.Name = "lblG331K1"
        Me.lblG331K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG331K1.TabIndex = 13
        Me.lblG331K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG321K1.Location = New System.Drawing.Point(0, 15)
        Me.lblG321K1.Name = "lblG321K1"
        Me.lblG321K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG321K1.TabIndex = 12
        Me.lblG321K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG311K1.Location = New System.Drawing.Point(0, 0)
        Me.lblG311K1.Name = "lblG311K1"
        Me.lblG311K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG311K1.TabIndex = 11
        Me.lblG311K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel10.BackColor = System.Drawing.SystemColors.Info
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.lblG331HO)
        Me.Panel10.Controls.Add(Me.lblG321HO)
        Me.Panel10.Controls.Add(Me.lblG311HO)
        Me.Panel10.Controls.Add(Me.Label103)
        Me.Panel10.Controls.Add(Me.Label104)
        Me.Panel10.Controls.Add(Me.Label105)
        Me.Panel10.Location = New System.Drawing.Point(18, 324)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(269, 47)
        Me.Panel10.TabIndex = 27
        Me.lblG331HO.Location = New System.Drawing.Point(92, 30)
        Me.lblG331HO.Name = "lblG331HO"
        Me.lblG331HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG331HO.TabIndex = 18
        Me.lblG331HO.Text = "回        "
        Me.lblG331HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG321HO.Location = New System.Drawing.Point(92, 15)
        Me.lblG321HO.Name = "lblG321HO"
        Me.lblG321HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG321HO.TabIndex = 17
        Me.lblG321HO.Text = "回        "
        Me.lblG321HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG311HO.Location = New System.Drawing.Point(92, 0)
        Me.lblG311HO.Name = "lblG311HO"
        Me.lblG311HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG311HO.TabIndex = 16
        Me.lblG311HO.Text = "回        "
        Me.lblG311HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label103.Location = New System.Drawing.Point(0, 30)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(92, 18)
        Me.Label103.TabIndex = 13
        Me.Label103.Text = "33そ　 の 　他"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label104.Location = New System.Drawing.Point(0, 15)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(92, 18)
        Me.Label104.TabIndex = 12
        Me.Label104.Text = "32静　 脈 　内"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label105.Location = New System.Drawing.Point(0, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(92, 18)
        Me.Label105.TabIndex = 11
        Me.Label105.Text = "31皮下・筋肉内"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label89.BackColor = System.Drawing.SystemColors.Info
        Me.Label89.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label89.Location = New System.Drawing.Point(0, 324)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(19, 47)
        Me.Label89.TabIndex = 26
        Me.Label89.Text = "30注射"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel9.BackColor = System.Drawing.SystemColors.Info
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.lblG270K2)
        Me.Panel9.Controls.Add(Me.lblG260K2)
        Me.Panel9.Controls.Add(Me.lblG250K2)
        Me.Panel9.Controls.Add(Me.lblG230CK2)
        Me.Panel9.Controls.Add(Me.lblG230K2)
        Me.Panel9.Controls.Add(Me.lblG220K2)
        Me.Panel9.Controls.Add(Me.lblG210CK2)
        Me.Panel9.Controls.Add(Me.lblG210K2)
        Me.Panel9.Location = New System.Drawing.Point(336, 203)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(51, 122)
        Me.Panel9.TabIndex = 25
        Me.lblG270K2.Location = New System.Drawing.Point(0, 105)
        Me.lblG270K2.Name = "lblG270K2"
        Me.lblG270K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG270K2.TabIndex = 18
        Me.lblG270K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG260K2.Location = New System.Drawing.Point(0, 90)
        Me.lblG260K2.Name = "lblG260K2"
        Me.lblG260K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG260K2.TabIndex = 17
        Me.lblG260K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG250K2.Location = New System.Drawing.Point(0, 75)
        Me.lblG250K2.Name = "lblG250K2"
        Me.lblG250K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG250K2.TabIndex = 16
        Me.lblG250K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG230CK2.Location = New System.Drawing.Point(0, 60)
        Me.lblG230CK2.Name = "lblG230CK2"
        Me.lblG230CK2.Size = New System.Drawing.Size(49, 18)
        Me.lblG230CK2.TabIndex = 15
        Me.lblG230CK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG230K2.Location = New System.Drawing.Point(0, 45)
        Me.lblG230K2.Name = "lblG230K2"
        Me.lblG230K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG230K2.TabIndex = 14
        Me.lblG230K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG220K2.Location = New System.Drawing.Point(0, 30)
        Me.lblG220K2.Name = "lblG220K2"
        Me.lblG220K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG220K2.TabIndex = 13
        Me.lblG220K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG210CK2.Location = New System.Drawing.Point(0, 15)
        Me.lblG210CK2.Name = "lblG210CK2"
        Me.lblG210CK2.Size = New System.Drawing.Size(49, 18)
        Me.lblG210CK2.TabIndex = 12
        Me.lblG210CK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG210K2.Location = New System.Drawing.Point(0, 0)
        Me.lblG210K2.Name = "lblG210K2"
        Me.lblG210K2.Size = New System.Drawing.Size(49, 18)
        Me.lblG210K2.TabIndex = 11
        Me.lblG210K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel8.BackColor = System.Drawing.SystemColors.Info
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.lblG270K1)
        Me.Panel8.Controls.Add(Me.lblG260K1)
        Me.Panel8.Controls.Add(Me.lblG250K1)
        Me.Panel8.Controls.Add(Me.lblG230CK1)
        Me.Panel8.Controls.Add(Me.lblG230K1)
        Me.Panel8.Controls.Add(Me.lblG220K1)
        Me.Panel8.Controls.Add(Me.lblG210CK1)
        Me.Panel8.Controls.Add(Me.lblG210K1)
        Me.Panel8.Location = New System.Drawing.Point(286, 203)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(51, 122)
        Me.Panel8.TabIndex = 24
        Me.lblG270K1.Location = New System.Drawing.Point(0, 105)
        Me.lblG270K1.Name = "lblG270K1"
        Me.lblG270K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG270K1.TabIndex = 18
        Me.lblG270K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG260K1.Location = New System.Drawing.Point(0, 90)
        Me.lblG260K1.Name = "lblG260K1"
        Me.lblG260K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG260K1.TabIndex = 17
        Me.lblG260K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG250K1.Location = New System.Drawing.Point(0, 75)
        Me.lblG250K1.Name = "lblG250K1"
        Me.lblG250K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG250K1.TabIndex = 16
        Me.lblG250K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG230CK1.Location = New System.Drawing.Point(0, 60)
        Me.lblG230CK1.Name = "lblG230CK1"
        Me.lblG230CK1.Size = New System.Drawing.Size(49, 18)
        Me.lblG230CK1.TabIndex = 15
        Me.lblG230CK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG230K1.Location = New System.Drawing.Point(0, 45)
        Me.lblG230K1.Name = "lblG230K1"
        Me.lblG230K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG230K1.TabIndex = 14
        Me.lblG230K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG220K1.Location = New System.Drawing.Point(0, 30)
        Me.lblG220K1.Name = "lblG220K1"
        Me.lblG220K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG220K1.TabIndex = 13
        Me.lblG220K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG210CK1.Location = New System.Drawing.Point(0, 15)
        Me.lblG210CK1.Name = "lblG210CK1"
        Me.lblG210CK1.Size = New System.Drawing.Size(49, 18)
        Me.lblG210CK1.TabIndex = 12
        Me.lblG210CK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG210K1.Location = New System.Drawing.Point(0, 0)
        Me.lblG210K1.Name = "lblG210K1"
        Me.lblG210K1.Size = New System.Drawing.Size(49, 18)
        Me.lblG210K1.TabIndex = 11
        Me.lblG210K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Panel7.BackColor = System.Drawing.SystemColors.Info
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.lblG270HO)
        Me.Panel7.Controls.Add(Me.Label84)
        Me.Panel7.Controls.Add(Me.lblG260HO)
        Me.Panel7.Controls.Add(Me.Label82)
        Me.Panel7.Controls.Add(Me.lblG250HO)
        Me.Panel7.Controls.Add(Me.lblG230CHO)
        Me.Panel7.Controls.Add(Me.Label59)
        Me.Panel7.Controls.Add(Me.lblG230HO)
        Me.Panel7.Controls.Add(Me.lblG220HO)
        Me.Panel7.Controls.Add(Me.lblG210CHO)
        Me.Panel7.Controls.Add(Me.lblG210HO)
        Me.Panel7.Controls.Add(Me.Label64)
        Me.Panel7.Controls.Add(Me.Label65)
        Me.Panel7.Controls.Add(Me.Label66)
        Me.Panel7.Controls.Add(Me.Label67)
        Me.Panel7.Controls.Add(Me.Label68)
        Me.Panel7.Location = New System.Drawing.Point(18, 203)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(269, 122)
        Me.Panel7.TabIndex = 23
        Me.lblG270HO.Location = New System.Drawing.Point(92, 105)
        Me.lblG270HO.Name = "lblG270HO"
        Me.lblG270HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG270HO.TabIndex = 27
        Me.lblG270HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label84.Location = New System.Drawing.Point(0, 105)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(92, 18)
        Me.Label84.TabIndex = 26
        Me.Label84.Text = "27 調　　　 基"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblG260HO.Location = New System.Drawing.Point(92, 90)
        Me.lblG260HO.Name = "lblG260HO"
        Me.lblG260HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG260HO.TabIndex = 25
        Me.lblG260HO.Text = "回        "
        Me.lblG260HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label82.Location = New System.Drawing.Point(0, 90)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(92, 18)
        Me.Label82.TabIndex = 24
        Me.Label82.Text = "26 麻　　　 毒"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblG250HO.Location = New System.Drawing.Point(92, 75)
        Me.lblG250HO.Name = "lblG250HO"
        Me.lblG250HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG250HO.TabIndex = 23
        Me.lblG250HO.Text = "×      回        "
        Me.lblG250HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG230CHO.Location = New System.Drawing.Point(92, 60)
        Me.lblG230CHO.Name = "lblG230CHO"
        Me.lblG230CHO.Size = New System.Drawing.Size(175, 18)
        Me.lblG230CHO.TabIndex = 20
        Me.lblG230CHO.Text = "×      回        "
        Me.lblG230CHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label59.Location = New System.Drawing.Point(0, 75)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(92, 18)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "25 処　　　 方"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblG230HO.Location = New System.Drawing.Point(112, 45)
        Me.lblG230HO.Name = "lblG230HO"
        Me.lblG230HO.Size = New System.Drawing.Size(155, 18)
        Me.lblG230HO.TabIndex = 19
        Me.lblG230HO.Text = "単        "
        Me.lblG230HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG220HO.Location = New System.Drawing.Point(92, 30)
        Me.lblG220HO.Name = "lblG220HO"
        Me.lblG220HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG220HO.TabIndex = 18
        Me.lblG220HO.Text = "単        "
        Me.lblG220HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG210CHO.Location = New System.Drawing.Point(92, 15)
        Me.lblG210CHO.Name = "lblG210CHO"
        Me.lblG210CHO.Size = New System.Drawing.Size(175, 18)
        Me.lblG210CHO.TabIndex = 17
        Me.lblG210CHO.Text = "×      回        "
        Me.lblG210CHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblG210HO.Location = New System.Drawing.Point(92, 0)
        Me.lblG210HO.Name = "lblG210HO"
        Me.lblG210HO.Size = New System.Drawing.Size(175, 18)
        Me.lblG210HO.TabIndex = 16
        Me.lblG210HO.Text = "単        "
        Me.lblG210HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label64.Location = New System.Drawing.Point(0, 60)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(92, 18)
        Me.Label64.TabIndex = 15
        Me.Label64.Text = "   外 用 調 剤"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label65.Location = New System.Drawing.Point(0, 45)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(115, 18)
        Me.Label65.TabIndex = 14
        Me.Label65.Text = "23 外 用 薬 剤"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label66.Location = New System.Drawing.Point(0, 30)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(92, 18)
        Me.Label66.TabIndex = 13
        Me.Label66.Text = "22 頓 服 薬 剤"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label67.Location = New System.Drawing.Point(0, 15)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(92, 18)
        Me.Label67.TabIndex = 12
        Me.Label67.Text = "   内 服 調 剤"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label68.Location = New System.Drawing.Point(0, 0)
        Me.Label68.Name = "Label68"
    End Sub
#End Region
	
End Class
