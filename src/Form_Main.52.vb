Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    '''************************************************************************************************
    ''' <summary>
    '''     Windows フォームデザイナで必要です。
    ''' </summary>
    '''************************************************************************************************
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'pnlTLeftMain
        '
        Me.pnlTLeftMain.Location = New System.Drawing.Point(0, 22)
        Me.pnlTLeftMain.Name = "pnlTLeftMain"
        Me.pnlTLeftMain.Size = New System.Drawing.Size(387, 570)
        Me.pnlTLeftMain.TabIndex = 16
        '
        'pnlTNyuin
        '
        Me.pnlTNyuin.Controls.Add(Me.Panel59)
        Me.pnlTNyuin.Controls.Add(Me.Panel58)
        Me.pnlTNyuin.Controls.Add(Me.Panel57)
        Me.pnlTNyuin.Controls.Add(Me.Label308)
        Me.pnlTNyuin.Controls.Add(Me.Panel56)
        Me.pnlTNyuin.Controls.Add(Me.Panel55)
        Me.pnlTNyuin.Controls.Add(Me.Panel54)
        Me.pnlTNyuin.Controls.Add(Me.Panel53)
        Me.pnlTNyuin.Controls.Add(Me.Panel52)
        Me.pnlTNyuin.Controls.Add(Me.Panel51)
        Me.pnlTNyuin.Controls.Add(Me.pnlNKijyun)
        Me.pnlTNyuin.Controls.Add(Me.lblNSinryojyo)
        Me.pnlTNyuin.Controls.Add(Me.lblNByoin)
        Me.pnlTNyuin.Controls.Add(Me.Panel49)
        Me.pnlTNyuin.Controls.Add(Me.Label179)
        Me.pnlTNyuin.Controls.Add(Me.Panel2)
        Me.pnlTNyuin.Controls.Add(Me.Panel29)
        Me.pnlTNyuin.Controls.Add(Me.Panel30)
        Me.pnlTNyuin.Controls.Add(Me.Label191)
        Me.pnlTNyuin.Controls.Add(Me.Panel31)
        Me.pnlTNyuin.Controls.Add(Me.Panel32)
        Me.pnlTNyuin.Controls.Add(Me.Panel33)
        Me.pnlTNyuin.Controls.Add(Me.Label200)
        Me.pnlTNyuin.Controls.Add(Me.Panel34)
        Me.pnlTNyuin.Controls.Add(Me.Panel35)
        Me.pnlTNyuin.Controls.Add(Me.Panel36)
        Me.pnlTNyuin.Controls.Add(Me.Label209)
        Me.pnlTNyuin.Controls.Add(Me.Panel37)
        Me.pnlTNyuin.Controls.Add(Me.Panel38)
        Me.pnlTNyuin.Controls.Add(Me.Panel39)
        Me.pnlTNyuin.Controls.Add(Me.Label218)
        Me.pnlTNyuin.Controls.Add(Me.Panel40)
        Me.pnlTNyuin.Controls.Add(Me.Panel41)
        Me.pnlTNyuin.Controls.Add(Me.Panel42)
        Me.pnlTNyuin.Controls.Add(Me.Label227)
        Me.pnlTNyuin.Controls.Add(Me.Panel43)
        Me.pnlTNyuin.Controls.Add(Me.Panel44)
        Me.pnlTNyuin.Controls.Add(Me.Panel45)
        Me.pnlTNyuin.Controls.Add(Me.Label240)
        Me.pnlTNyuin.Controls.Add(Me.Panel46)
        Me.pnlTNyuin.Controls.Add(Me.Panel47)
        Me.pnlTNyuin.Controls.Add(Me.Panel48)
        Me.pnlTNyuin.Controls.Add(Me.Label273)
        Me.pnlTNyuin.Controls.Add(Me.lblN140K2)
        Me.pnlTNyuin.Controls.Add(Me.lblN140K1)
        Me.pnlTNyuin.Controls.Add(Me.lblN140HO)
        Me.pnlTNyuin.Controls.Add(Me.Label277)
        Me.pnlTNyuin.Controls.Add(Me.lblN130K2)
        Me.pnlTNyuin.Controls.Add(Me.lblN130K1)
        Me.pnlTNyuin.Controls.Add(Me.lblN130HO)
        Me.pnlTNyuin.Controls.Add(Me.lblN130Name)
        Me.pnlTNyuin.Controls.Add(Me.lblN110K2)
        Me.pnlTNyuin.Controls.Add(Me.lblN110K1)
        Me.pnlTNyuin.Controls.Add(Me.lblN110HO)
        Me.pnlTNyuin.Controls.Add(Me.lblSyosinN)
        Me.pnlTNyuin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTNyuin.Location = New System.Drawing.Point(0, 0)
        Me.pnlTNyuin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTNyuin.Name = "pnlTNyuin"
        Me.pnlTNyuin.Size = New System.Drawing.Size(387, 570)
        Me.pnlTNyuin.TabIndex = 14
        '
        'Panel59
        '
        Me.Panel59.BackColor = System.Drawing.SystemColors.Info
        Me.Panel59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel59.Controls.Add(Me.lblNGenmen)
        Me.Panel59.Controls.Add(Me.lblN970B2)
        Me.Panel59.Controls.Add(Me.lblN970B1)
        Me.Panel59.Controls.Add(Me.Label320)
        Me.Panel59.Controls.Add(Me.lblNSeikatuKijyun)
        Me.Panel59.Location = New System.Drawing.Point(191, 535)
        Me.Panel59.Name = "Panel59"
        Me.Panel59.Size = New System.Drawing.Size(196, 59)
        Me.Panel59.TabIndex = 132
        '
        'lblNGenmen
        '
        Me.lblNGenmen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNGenmen.Location = New System.Drawing.Point(0, 36)
        Me.lblNGenmen.Name = "lblNGenmen"
        Me.lblNGenmen.Size = New System.Drawing.Size(196, 16)
        Me.lblNGenmen.TabIndex = 18
        Me.lblNGenmen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN970B2
        '
        Me.lblN970B2.Location = New System.Drawing.Point(68, 14)
        Me.lblN970B2.Name = "lblN970B2"
        Me.lblN970B2.Size = New System.Drawing.Size(128, 16)
        Me.lblN970B2.TabIndex = 17
        Me.lblN970B2.Text = "円×     回"
        Me.lblN970B2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN970B1
        '
        Me.lblN970B1.Location = New System.Drawing.Point(68, 0)
        Me.lblN970B1.Name = "lblN970B1"
        Me.lblN970B1.Size = New System.Drawing.Size(128, 16)
        Me.lblN970B1.TabIndex = 16
        Me.lblN970B1.Text = "円×     回"
        Me.lblN970B1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label320
        '
        Me.Label320.Location = New System.Drawing.Point(0, 14)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(56, 16)
        Me.Label320.TabIndex = 12
        Me.Label320.Text = "特別(生)"
        Me.Label320.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNSeikatuKijyun
        '
        Me.lblNSeikatuKijyun.Location = New System.Drawing.Point(0, 0)
        Me.lblNSeikatuKijyun.Name = "lblNSeikatuKijyun"
        Me.lblNSeikatuKijyun.Size = New System.Drawing.Size(72, 16)
        Me.lblNSeikatuKijyun.TabIndex = 11
        Me.lblNSeikatuKijyun.Text = "基準(生)"
        Me.lblNSeikatuKijyun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel58
        '
        Me.Panel58.BackColor = System.Drawing.SystemColors.Info
        Me.Panel58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel58.Controls.Add(Me.lblN970A4)
        Me.Panel58.Controls.Add(Me.lblN970A3)
        Me.Panel58.Controls.Add(Me.lblN970A2)
        Me.Panel58.Controls.Add(Me.lblN970A1)
        Me.Panel58.Location = New System.Drawing.Point(59, 535)
        Me.Panel58.Name = "Panel58"
        Me.Panel58.Size = New System.Drawing.Size(133, 59)
        Me.Panel58.TabIndex = 131
        '
        'lblN970A4
        '
        Me.lblN970A4.Location = New System.Drawing.Point(0, 42)
        Me.lblN970A4.Name = "lblN970A4"
        Me.lblN970A4.Size = New System.Drawing.Size(132, 16)
        Me.lblN970A4.TabIndex = 21
        Me.lblN970A4.Text = "円×     日"
        Me.lblN970A4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN970A3
        '
        Me.lblN970A3.Location = New System.Drawing.Point(0, 28)
        Me.lblN970A3.Name = "lblN970A3"
        Me.lblN970A3.Size = New System.Drawing.Size(132, 16)
        Me.lblN970A3.TabIndex = 20
        Me.lblN970A3.Text = "円×     日"
        Me.lblN970A3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN970A2
        '
        Me.lblN970A2.Location = New System.Drawing.Point(0, 14)
        Me.lblN970A2.Name = "lblN970A2"
        Me.lblN970A2.Size = New System.Drawing.Size(132, 16)
        Me.lblN970A2.TabIndex = 19
        Me.lblN970A2.Text = "円×     回"
        Me.lblN970A2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN970A1
        '
        Me.lblN970A1.Location = New System.Drawing.Point(0, 0)
        Me.lblN970A1.Name = "lblN970A1"
        Me.lblN970A1.Size = New System.Drawing.Size(132, 16)
        Me.lblN970A1.TabIndex = 18
        Me.lblN970A1.Text = "円×     回"
        Me.lblN970A1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel57
        '
        Me.Panel57.BackColor = System.Drawing.SystemColors.Info
        Me.Panel57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel57.Controls.Add(Me.Label311)
        Me.Panel57.Controls.Add(Me.Label313)
        Me.Panel57.Controls.Add(Me.Label314)
        Me.Panel57.Controls.Add(Me.lblSyokuKijyun)
        Me.Panel57.Location = New System.Drawing.Point(18, 535)
        Me.Panel57.Name = "Panel57"
        Me.Panel57.Size = New System.Drawing.Size(42, 59)
        Me.Panel57.TabIndex = 130
        '
        'Label311
        '
        Me.Label311.Location = New System.Drawing.Point(0, 42)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(44, 16)
        Me.Label311.TabIndex = 14
        Me.Label311.Text = "環境"
        Me.Label311.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label313
        '
        Me.Label313.Location = New System.Drawing.Point(0, 28)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(44, 16)
        Me.Label313.TabIndex = 13
        Me.Label313.Text = "食堂"
        Me.Label313.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label314
        '
        Me.Label314.Location = New System.Drawing.Point(0, 14)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(44, 16)
        Me.Label314.TabIndex = 12
        Me.Label314.Text = "特別"
        Me.Label314.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyokuKijyun
        '
        Me.lblSyokuKijyun.Location = New System.Drawing.Point(0, 0)
        Me.lblSyokuKijyun.Name = "lblSyokuKijyun"
        Me.lblSyokuKijyun.Size = New System.Drawing.Size(44, 16)
        Me.lblSyokuKijyun.TabIndex = 11
        Me.lblSyokuKijyun.Text = "基準"
        Me.lblSyokuKijyun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label308
        '
        Me.Label308.BackColor = System.Drawing.SystemColors.Info
        Me.Label308.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label308.Location = New System.Drawing.Point(0, 535)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(19, 59)
        Me.Label308.TabIndex = 129
        Me.Label308.Text = "97食生活"
        Me.Label308.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel56
        '
        Me.Panel56.BackColor = System.Drawing.SystemColors.Info
        Me.Panel56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel56.Controls.Add(Me.lblN920K2)
        Me.Panel56.Location = New System.Drawing.Point(336, 463)
        Me.Panel56.Name = "Panel56"
        Me.Panel56.Size = New System.Drawing.Size(51, 73)
        Me.Panel56.TabIndex = 128
        '
        'lblN920K2
        '
        Me.lblN920K2.Location = New System.Drawing.Point(0, 28)
        Me.lblN920K2.Name = "lblN920K2"
        Me.lblN920K2.Size = New System.Drawing.Size(49, 16)
        Me.lblN920K2.TabIndex = 11
        Me.lblN920K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel55
        '
        Me.Panel55.BackColor = System.Drawing.SystemColors.Info
        Me.Panel55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel55.Controls.Add(Me.lblN920K1)
        Me.Panel55.Location = New System.Drawing.Point(286, 463)
        Me.Panel55.Name = "Panel55"
        Me.Panel55.Size = New System.Drawing.Size(51, 73)
        Me.Panel55.TabIndex = 127
        '
        'lblN920K1
        '
        Me.lblN920K1.Location = New System.Drawing.Point(0, 28)
        Me.lblN920K1.Name = "lblN920K1"
        Me.lblN920K1.Size = New System.Drawing.Size(49, 16)
        Me.lblN920K1.TabIndex = 11
        Me.lblN920K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel54
        '
        Me.Panel54.BackColor = System.Drawing.SystemColors.Info
        Me.Panel54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel54.Controls.Add(Me.lblN9039K2)
        Me.Panel54.Controls.Add(Me.lblN9035K2)
        Me.Panel54.Controls.Add(Me.lblN9034K2)
        Me.Panel54.Controls.Add(Me.lblN9033K2)
        Me.Panel54.Controls.Add(Me.lblN9032K2)
        Me.Panel54.Controls.Add(Me.lblN9031K2)
        Me.Panel54.Location = New System.Drawing.Point(336, 344)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(51, 120)
        Me.Panel54.TabIndex = 126
        '
        'lblN9039K2
        '
        Me.lblN9039K2.Location = New System.Drawing.Point(0, 103)
        Me.lblN9039K2.Name = "lblN9039K2"
        Me.lblN9039K2.Size = New System.Drawing.Size(49, 16)
        Me.lblN9039K2.TabIndex = 16
        Me.lblN9039K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9035K2
        '
        Me.lblN9035K2.Location = New System.Drawing.Point(0, 89)
        Me.lblN9035K2.Name = "lblN9035K2"
        Me.lblN9035K2.Size = New System.Drawing.Size(49, 16)
        Me.lblN9035K2.TabIndex = 15
        Me.lblN9035K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9034K2
        '
        Me.lblN9034K2.Location = New System.Drawing.Point(0, 75)
        Me.lblN9034K2.Name = "lblN9034K2"
        Me.lblN9034K2.Size = New System.Drawing.Size(49, 16)
        Me.lblN9034K2.TabIndex = 14
        Me.lblN9034K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9033K2
        '
        Me.lblN9033K2.Location = New System.Drawing.Point(0, 61)
        Me.lblN9033K2.Name = "lblN9033K2"
        Me.lblN9033K2.Size = New System.Drawing.Size(49, 16)
        Me.lblN9033K2.TabIndex = 13
        Me.lblN9033K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9032K2
        '
        Me.lblN9032K2.Location = New System.Drawing.Point(0, 47)
        Me.lblN9032K2.Name = "lblN9032K2"
        Me.lblN9032K2.Size = New System.Drawing.Size(49, 16)
        Me.lblN9032K2.TabIndex = 12
        Me.lblN9032K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9031K2
        '
        Me.lblN9031K2.Location = New System.Drawing.Point(0, 33)
        Me.lblN9031K2.Name = "lblN9031K2"
        Me.lblN9031K2.Size = New System.Drawing.Size(49, 16)
        Me.lblN9031K2.TabIndex = 11
        Me.lblN9031K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel53
        '
        Me.Panel53.BackColor = System.Drawing.SystemColors.Info
        Me.Panel53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel53.Controls.Add(Me.lblN9039K1)
        Me.Panel53.Controls.Add(Me.lblN9035K1)
        Me.Panel53.Controls.Add(Me.lblN9034K1)
        Me.Panel53.Controls.Add(Me.lblN9033K1)
        Me.Panel53.Controls.Add(Me.lblN9032K1)
        Me.Panel53.Controls.Add(Me.lblN9031K1)
        Me.Panel53.Location = New System.Drawing.Point(286, 344)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(51, 120)
        Me.Panel53.TabIndex = 125
        '
        'lblN9039K1
        '
        Me.lblN9039K1.Location = New System.Drawing.Point(0, 103)
        Me.lblN9039K1.Name = "lblN9039K1"
        Me.lblN9039K1.Size = New System.Drawing.Size(49, 16)
        Me.lblN9039K1.TabIndex = 16
        Me.lblN9039K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9035K1
        '
        Me.lblN9035K1.Location = New System.Drawing.Point(0, 89)
        Me.lblN9035K1.Name = "lblN9035K1"
        Me.lblN9035K1.Size = New System.Drawing.Size(49, 16)
        Me.lblN9035K1.TabIndex = 15
        Me.lblN9035K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9034K1
        '
        Me.lblN9034K1.Location = New System.Drawing.Point(0, 75)
        Me.lblN9034K1.Name = "lblN9034K1"
        Me.lblN9034K1.Size = New System.Drawing.Size(49, 16)
        Me.lblN9034K1.TabIndex = 14
        Me.lblN9034K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9033K1
        '
        Me.lblN9033K1.Location = New System.Drawing.Point(0, 61)
        Me.lblN9033K1.Name = "lblN9033K1"
        Me.lblN9033K1.Size = New System.Drawing.Size(49, 16)
        Me.lblN9033K1.TabIndex = 13
        Me.lblN9033K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9032K1
        '
        Me.lblN9032K1.Location = New System.Drawing.Point(0, 47)
        Me.lblN9032K1.Name = "lblN9032K1"
        Me.lblN9032K1.Size = New System.Drawing.Size(49, 16)
        Me.lblN9032K1.TabIndex = 12
        Me.lblN9032K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9031K1
        '
        Me.lblN9031K1.Location = New System.Drawing.Point(0, 33)
        Me.lblN9031K1.Name = "lblN9031K1"
        Me.lblN9031K1.Size = New System.Drawing.Size(49, 16)
        Me.lblN9031K1.TabIndex = 11
        Me.lblN9031K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel52
        '
        Me.Panel52.BackColor = System.Drawing.SystemColors.Info
        Me.Panel52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel52.Controls.Add(Me.lblN920HO)
        Me.Panel52.Controls.Add(Me.Label295)
        Me.Panel52.Location = New System.Drawing.Point(114, 463)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(173, 73)
        Me.Panel52.TabIndex = 124
        '
        'lblN920HO
        '
        Me.lblN920HO.Location = New System.Drawing.Point(0, 28)
        Me.lblN920HO.Name = "lblN920HO"
        Me.lblN920HO.Size = New System.Drawing.Size(171, 16)
        Me.lblN920HO.TabIndex = 18
        Me.lblN920HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label295
        '
        Me.Label295.Location = New System.Drawing.Point(0, 0)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(132, 16)
        Me.Label295.TabIndex = 11
        Me.Label295.Text = "92 特定入院料・その他"
        Me.Label295.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel51
        '
        Me.Panel51.BackColor = System.Drawing.SystemColors.Info
        Me.Panel51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel51.Controls.Add(Me.lblN9039HO)
        Me.Panel51.Controls.Add(Me.lblN9035HO)
        Me.Panel51.Controls.Add(Me.lblN9034HO)
        Me.Panel51.Controls.Add(Me.lblN9033HO)
        Me.Panel51.Controls.Add(Me.lblN9032HO)
        Me.Panel51.Controls.Add(Me.lblN9031HO)
        Me.Panel51.Controls.Add(Me.Label292)
        Me.Panel51.Location = New System.Drawing.Point(114, 361)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(173, 103)
        Me.Panel51.TabIndex = 123
        '
        'lblN9039HO
        '
        Me.lblN9039HO.Location = New System.Drawing.Point(0, 86)
        Me.lblN9039HO.Name = "lblN9039HO"
        Me.lblN9039HO.Size = New System.Drawing.Size(171, 16)
        Me.lblN9039HO.TabIndex = 23
        Me.lblN9039HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9035HO
        '
        Me.lblN9035HO.Location = New System.Drawing.Point(0, 72)
        Me.lblN9035HO.Name = "lblN9035HO"
        Me.lblN9035HO.Size = New System.Drawing.Size(171, 16)
        Me.lblN9035HO.TabIndex = 22
        Me.lblN9035HO.Text = "×      日        "
        Me.lblN9035HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9034HO
        '
        Me.lblN9034HO.Location = New System.Drawing.Point(0, 58)
        Me.lblN9034HO.Name = "lblN9034HO"
        Me.lblN9034HO.Size = New System.Drawing.Size(171, 16)
        Me.lblN9034HO.TabIndex = 21
        Me.lblN9034HO.Text = "×      日        "
        Me.lblN9034HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9033HO
        '
        Me.lblN9033HO.Location = New System.Drawing.Point(0, 44)
        Me.lblN9033HO.Name = "lblN9033HO"
        Me.lblN9033HO.Size = New System.Drawing.Size(171, 16)
        Me.lblN9033HO.TabIndex = 20
        Me.lblN9033HO.Text = "×      日        "
        Me.lblN9033HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9032HO
        '
        Me.lblN9032HO.Location = New System.Drawing.Point(0, 30)
        Me.lblN9032HO.Name = "lblN9032HO"
        Me.lblN9032HO.Size = New System.Drawing.Size(171, 16)
        Me.lblN9032HO.TabIndex = 19
        Me.lblN9032HO.Text = "×      日        "
        Me.lblN9032HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN9031HO
        '
        Me.lblN9031HO.Location = New System.Drawing.Point(0, 16)
        Me.lblN9031HO.Name = "lblN9031HO"
        Me.lblN9031HO.Size = New System.Drawing.Size(171, 16)
        Me.lblN9031HO.TabIndex = 18
        Me.lblN9031HO.Text = "×      日        "
        Me.lblN9031HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label292
        '
        Me.Label292.Location = New System.Drawing.Point(0, 0)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(132, 16)
        Me.Label292.TabIndex = 11
        Me.Label292.Text = "90 入院基本料・加算"
        Me.Label292.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlNKijyun
        '
        Me.pnlNKijyun.BackColor = System.Drawing.SystemColors.Info
        Me.pnlNKijyun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNKijyun.Controls.Add(Me.lsvNSKijyun)
        Me.pnlNKijyun.Location = New System.Drawing.Point(18, 378)
        Me.pnlNKijyun.Name = "pnlNKijyun"
        Me.pnlNKijyun.Size = New System.Drawing.Size(97, 158)
        Me.pnlNKijyun.TabIndex = 122
        '
        'lsvNSKijyun
        '
        Me.lsvNSKijyun.BackColor = System.Drawing.SystemColors.Info
        Me.lsvNSKijyun.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lsvNSKijyun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvNSKijyun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvNSKijyun.FullRowSelect = True
        Me.lsvNSKijyun.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvNSKijyun.HideSelection = False
        Me.lsvNSKijyun.Location = New System.Drawing.Point(0, 0)
        Me.lsvNSKijyun.Margin = New System.Windows.Forms.Padding(0)
        Me.lsvNSKijyun.Name = "lsvNSKijyun"
        Me.lsvNSKijyun.Size = New System.Drawing.Size(95, 156)
        Me.lsvNSKijyun.TabIndex = 81
        Me.lsvNSKijyun.UseCompatibleStateImageBehavior = False
        Me.lsvNSKijyun.View = System.Windows.Forms.View.Details
        '
        'lblNSinryojyo
        '
        Me.lblNSinryojyo.BackColor = System.Drawing.SystemColors.Info
        Me.lblNSinryojyo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNSinryojyo.Location = New System.Drawing.Point(66, 361)
        Me.lblNSinryojyo.Name = "lblNSinryojyo"
        Me.lblNSinryojyo.Size = New System.Drawing.Size(49, 18)
        Me.lblNSinryojyo.TabIndex = 121
        Me.lblNSinryojyo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNByoin
        '
        Me.lblNByoin.BackColor = System.Drawing.SystemColors.Info
        Me.lblNByoin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNByoin.Location = New System.Drawing.Point(18, 361)
        Me.lblNByoin.Name = "lblNByoin"
        Me.lblNByoin.Size = New System.Drawing.Size(49, 18)
        Me.lblNByoin.TabIndex = 120
        Me.lblNByoin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel49
        '
        Me.Panel49.BackColor = System.Drawing.SystemColors.Info
        Me.Panel49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel49.Controls.Add(Me.lblNNyuinDay)
        Me.Panel49.Controls.Add(Me.Label241)
        Me.Panel49.Location = New System.Drawing.Point(18, 344)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(269, 18)
        Me.Panel49.TabIndex = 119
        '
        'lblNNyuinDay
        '
        Me.lblNNyuinDay.Location = New System.Drawing.Point(92, 0)
        Me.lblNNyuinDay.Name = "lblNNyuinDay"
        Me.lblNNyuinDay.Size = New System.Drawing.Size(175, 18)
        Me.lblNNyuinDay.TabIndex = 16
        Me.lblNNyuinDay.Text = "年　　　月　　　日   "
        Me.lblNNyuinDay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label241
        '
        Me.Label241.Location = New System.Drawing.Point(0, 0)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(92, 18)
        Me.Label241.TabIndex = 11
        Me.Label241.Text = "入院年月日"
        Me.Label241.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label179
        '
        Me.Label179.BackColor = System.Drawing.SystemColors.Info
        Me.Label179.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label179.Location = New System.Drawing.Point(0, 344)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(19, 192)
        Me.Label179.TabIndex = 118
        Me.Label179.Text = "90　入　　　院"
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Info
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblN800YK2)
        Me.Panel2.Controls.Add(Me.lblN800K2)
        Me.Panel2.Location = New System.Drawing.Point(336, 314)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(51, 31)
        Me.Panel2.TabIndex = 117
        '
        'lblN800YK2
        '
        Me.lblN800YK2.Location = New System.Drawing.Point(0, 14)
        Me.lblN800YK2.Name = "lblN800YK2"
        Me.lblN800YK2.Size = New System.Drawing.Size(49, 17)
        Me.lblN800YK2.TabIndex = 12
        Me.lblN800YK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN800K2
        '
        Me.lblN800K2.Location = New System.Drawing.Point(0, 0)
        Me.lblN800K2.Name = "lblN800K2"
        Me.lblN800K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN800K2.TabIndex = 11
        Me.lblN800K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel29
        '
        Me.Panel29.BackColor = System.Drawing.SystemColors.Info
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Controls.Add(Me.lblN800YK1)
        Me.Panel29.Controls.Add(Me.lblN800K1)
        Me.Panel29.Location = New System.Drawing.Point(286, 314)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(51, 31)
        Me.Panel29.TabIndex = 116
        '
        'lblN800YK1
        '
        Me.lblN800YK1.Location = New System.Drawing.Point(0, 14)
        Me.lblN800YK1.Name = "lblN800YK1"
        Me.lblN800YK1.Size = New System.Drawing.Size(49, 17)
        Me.lblN800YK1.TabIndex = 12
        Me.lblN800YK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN800K1
        '
        Me.lblN800K1.Location = New System.Drawing.Point(0, 0)
        Me.lblN800K1.Name = "lblN800K1"
        Me.lblN800K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN800K1.TabIndex = 11
        Me.lblN800K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel30
        '
        Me.Panel30.BackColor = System.Drawing.SystemColors.Info
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel30.Controls.Add(Me.lblN800YHO)
        Me.Panel30.Controls.Add(Me.lblN800HO)
        Me.Panel30.Controls.Add(Me.Label189)
        Me.Panel30.Controls.Add(Me.Label190)
        Me.Panel30.Location = New System.Drawing.Point(18, 314)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(269, 31)
        Me.Panel30.TabIndex = 115
        '
        'lblN800YHO
        '
        Me.lblN800YHO.Location = New System.Drawing.Point(92, 14)
        Me.lblN800YHO.Name = "lblN800YHO"
        Me.lblN800YHO.Size = New System.Drawing.Size(175, 17)
        Me.lblN800YHO.TabIndex = 17
        Me.lblN800YHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN800HO
        '
        Me.lblN800HO.Location = New System.Drawing.Point(92, 0)
        Me.lblN800HO.Name = "lblN800HO"
        Me.lblN800HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN800HO.TabIndex = 16
        Me.lblN800HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label189
        '
        Me.Label189.Location = New System.Drawing.Point(0, 14)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(92, 17)
        Me.Label189.TabIndex = 12
        Me.Label189.Text = "　 薬　　　剤"
        Me.Label189.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label190
        '
        Me.Label190.Location = New System.Drawing.Point(0, 0)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(92, 17)
        Me.Label190.TabIndex = 11
        Me.Label190.Text = "　 そ　の　他"
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label191
        '
        Me.Label191.BackColor = System.Drawing.SystemColors.Info
        Me.Label191.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label191.Location = New System.Drawing.Point(0, 314)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(19, 31)
        Me.Label191.TabIndex = 114
        Me.Label191.Text = "80他"
        Me.Label191.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.SystemColors.Info
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel31.Controls.Add(Me.lblN700YK2)
        Me.Panel31.Controls.Add(Me.lblN700K2)
        Me.Panel31.Location = New System.Drawing.Point(336, 284)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(51, 31)
        Me.Panel31.TabIndex = 113
        '
        'lblN700YK2
        '
        Me.lblN700YK2.Location = New System.Drawing.Point(0, 14)
        Me.lblN700YK2.Name = "lblN700YK2"
        Me.lblN700YK2.Size = New System.Drawing.Size(49, 17)
        Me.lblN700YK2.TabIndex = 12
        Me.lblN700YK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN700K2
        '
        Me.lblN700K2.Location = New System.Drawing.Point(0, 0)
        Me.lblN700K2.Name = "lblN700K2"
        Me.lblN700K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN700K2.TabIndex = 11
        Me.lblN700K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel32
        '
        Me.Panel32.BackColor = System.Drawing.SystemColors.Info
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel32.Controls.Add(Me.lblN700YK1)
        Me.Panel32.Controls.Add(Me.lblN700K1)
        Me.Panel32.Location = New System.Drawing.Point(286, 284)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(51, 31)
        Me.Panel32.TabIndex = 112
        '
        'lblN700YK1
        '
        Me.lblN700YK1.Location = New System.Drawing.Point(0, 14)
        Me.lblN700YK1.Name = "lblN700YK1"
        Me.lblN700YK1.Size = New System.Drawing.Size(49, 17)
        Me.lblN700YK1.TabIndex = 12
        Me.lblN700YK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN700K1
        '
        Me.lblN700K1.Location = New System.Drawing.Point(0, 0)
        Me.lblN700K1.Name = "lblN700K1"
        Me.lblN700K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN700K1.TabIndex = 11
        Me.lblN700K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel33
        '
        Me.Panel33.BackColor = System.Drawing.SystemColors.Info
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel33.Controls.Add(Me.lblN700YHO)
        Me.Panel33.Controls.Add(Me.lblN700HO)
        Me.Panel33.Controls.Add(Me.Label198)
        Me.Panel33.Controls.Add(Me.Label199)
        Me.Panel33.Location = New System.Drawing.Point(18, 284)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(269, 31)
        Me.Panel33.TabIndex = 111
        '
        'lblN700YHO
        '
        Me.lblN700YHO.Location = New System.Drawing.Point(92, 14)
        Me.lblN700YHO.Name = "lblN700YHO"
        Me.lblN700YHO.Size = New System.Drawing.Size(175, 17)
        Me.lblN700YHO.TabIndex = 17
        Me.lblN700YHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN700HO
        '
        Me.lblN700HO.Location = New System.Drawing.Point(92, 0)
        Me.lblN700HO.Name = "lblN700HO"
        Me.lblN700HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN700HO.TabIndex = 16
        Me.lblN700HO.Text = "回        "
        Me.lblN700HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label198
        '
        Me.Label198.Location = New System.Drawing.Point(0, 14)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(92, 17)
        Me.Label198.TabIndex = 12
        Me.Label198.Text = "　 薬　　　剤"
        Me.Label198.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label199
        '
        Me.Label199.Location = New System.Drawing.Point(0, 0)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(92, 17)
        Me.Label199.TabIndex = 11
        Me.Label199.Text = "　 画 像 診 断"
        Me.Label199.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label200
        '
        Me.Label200.BackColor = System.Drawing.SystemColors.Info
        Me.Label200.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label200.Location = New System.Drawing.Point(0, 284)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(19, 31)
        Me.Label200.TabIndex = 110
        Me.Label200.Text = "70画"
        Me.Label200.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel34
        '
        Me.Panel34.BackColor = System.Drawing.SystemColors.Info
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel34.Controls.Add(Me.lblN600YK2)
        Me.Panel34.Controls.Add(Me.lblN600K2)
        Me.Panel34.Location = New System.Drawing.Point(336, 254)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(51, 31)
        Me.Panel34.TabIndex = 109
        '
        'lblN600YK2
        '
        Me.lblN600YK2.Location = New System.Drawing.Point(0, 14)
        Me.lblN600YK2.Name = "lblN600YK2"
        Me.lblN600YK2.Size = New System.Drawing.Size(49, 17)
        Me.lblN600YK2.TabIndex = 12
        Me.lblN600YK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN600K2
        '
        Me.lblN600K2.Location = New System.Drawing.Point(0, 0)
        Me.lblN600K2.Name = "lblN600K2"
        Me.lblN600K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN600K2.TabIndex = 11
        Me.lblN600K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel35
        '
        Me.Panel35.BackColor = System.Drawing.SystemColors.Info
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel35.Controls.Add(Me.lblN600YK1)
        Me.Panel35.Controls.Add(Me.lblN600K1)
        Me.Panel35.Location = New System.Drawing.Point(286, 254)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(51, 31)
        Me.Panel35.TabIndex = 108
        '
        'lblN600YK1
        '
        Me.lblN600YK1.Location = New System.Drawing.Point(0, 14)
        Me.lblN600YK1.Name = "lblN600YK1"
        Me.lblN600YK1.Size = New System.Drawing.Size(49, 17)
        Me.lblN600YK1.TabIndex = 12
        Me.lblN600YK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN600K1
        '
        Me.lblN600K1.Location = New System.Drawing.Point(0, 0)
        Me.lblN600K1.Name = "lblN600K1"
        Me.lblN600K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN600K1.TabIndex = 11
        Me.lblN600K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel36
        '
        Me.Panel36.BackColor = System.Drawing.SystemColors.Info
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Controls.Add(Me.lblN600YHO)
        Me.Panel36.Controls.Add(Me.lblN600HO)
        Me.Panel36.Controls.Add(Me.Label207)
        Me.Panel36.Controls.Add(Me.lblN600Name)
        Me.Panel36.Location = New System.Drawing.Point(18, 254)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(269, 31)
        Me.Panel36.TabIndex = 107
        '
        'lblN600YHO
        '
        Me.lblN600YHO.Location = New System.Drawing.Point(92, 14)
        Me.lblN600YHO.Name = "lblN600YHO"
        Me.lblN600YHO.Size = New System.Drawing.Size(175, 17)
        Me.lblN600YHO.TabIndex = 17
        Me.lblN600YHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN600HO
        '
        Me.lblN600HO.Location = New System.Drawing.Point(92, 0)
        Me.lblN600HO.Name = "lblN600HO"
        Me.lblN600HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN600HO.TabIndex = 16
        Me.lblN600HO.Text = "回        "
        Me.lblN600HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label207
        '
        Me.Label207.Location = New System.Drawing.Point(0, 14)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(92, 17)
        Me.Label207.TabIndex = 12
        Me.Label207.Text = "　 薬　　　剤"
        Me.Label207.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblN600Name
        '
        Me.lblN600Name.Location = New System.Drawing.Point(0, 0)
        Me.lblN600Name.Name = "lblN600Name"
        Me.lblN600Name.Size = New System.Drawing.Size(92, 17)
        Me.lblN600Name.TabIndex = 11
        Me.lblN600Name.Text = "　 検査・病理"
        Me.lblN600Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label209
        '
        Me.Label209.BackColor = System.Drawing.SystemColors.Info
        Me.Label209.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label209.Location = New System.Drawing.Point(0, 254)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(19, 31)
        Me.Label209.TabIndex = 106
        Me.Label209.Text = "60検"
        Me.Label209.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel37
        '
        Me.Panel37.BackColor = System.Drawing.SystemColors.Info
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel37.Controls.Add(Me.lblN500YK2)
        Me.Panel37.Controls.Add(Me.lblN500K2)
        Me.Panel37.Location = New System.Drawing.Point(336, 224)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(51, 31)
        Me.Panel37.TabIndex = 105
        '
        'lblN500YK2
        '
        Me.lblN500YK2.Location = New System.Drawing.Point(0, 14)
        Me.lblN500YK2.Name = "lblN500YK2"
        Me.lblN500YK2.Size = New System.Drawing.Size(49, 17)
        Me.lblN500YK2.TabIndex = 12
        Me.lblN500YK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN500K2
        '
        Me.lblN500K2.Location = New System.Drawing.Point(0, 0)
        Me.lblN500K2.Name = "lblN500K2"
        Me.lblN500K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN500K2.TabIndex = 11
        Me.lblN500K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel38
        '
        Me.Panel38.BackColor = System.Drawing.SystemColors.Info
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel38.Controls.Add(Me.lblN500YK1)
        Me.Panel38.Controls.Add(Me.lblN500K1)
        Me.Panel38.Location = New System.Drawing.Point(286, 224)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(51, 31)
        Me.Panel38.TabIndex = 104
        '
        'lblN500YK1
        '
        Me.lblN500YK1.Location = New System.Drawing.Point(0, 14)
        Me.lblN500YK1.Name = "lblN500YK1"
        Me.lblN500YK1.Size = New System.Drawing.Size(49, 17)
        Me.lblN500YK1.TabIndex = 12
        Me.lblN500YK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN500K1
        '
        Me.lblN500K1.Location = New System.Drawing.Point(0, 0)
        Me.lblN500K1.Name = "lblN500K1"
        Me.lblN500K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN500K1.TabIndex = 11
        Me.lblN500K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel39
        '
        Me.Panel39.BackColor = System.Drawing.SystemColors.Info
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel39.Controls.Add(Me.lblN500YHO)
        Me.Panel39.Controls.Add(Me.lblN500HO)
        Me.Panel39.Controls.Add(Me.Label216)
        Me.Panel39.Controls.Add(Me.Label217)
        Me.Panel39.Location = New System.Drawing.Point(18, 224)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(269, 31)
        Me.Panel39.TabIndex = 103
        '
        'lblN500YHO
        '
        Me.lblN500YHO.Location = New System.Drawing.Point(92, 14)
        Me.lblN500YHO.Name = "lblN500YHO"
        Me.lblN500YHO.Size = New System.Drawing.Size(175, 17)
        Me.lblN500YHO.TabIndex = 17
        Me.lblN500YHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN500HO
        '
        Me.lblN500HO.Location = New System.Drawing.Point(92, 0)
        Me.lblN500HO.Name = "lblN500HO"
        Me.lblN500HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN500HO.TabIndex = 16
        Me.lblN500HO.Text = "回        "
        Me.lblN500HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label216
        '
        Me.Label216.Location = New System.Drawing.Point(0, 14)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(92, 17)
        Me.Label216.TabIndex = 12
        Me.Label216.Text = "　 薬　　　剤"
        Me.Label216.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label217
        '
        Me.Label217.Location = New System.Drawing.Point(0, 0)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(92, 17)
        Me.Label217.TabIndex = 11
        Me.Label217.Text = "　 手術・麻酔"
        Me.Label217.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label218
        '
        Me.Label218.BackColor = System.Drawing.SystemColors.Info
        Me.Label218.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label218.Location = New System.Drawing.Point(0, 224)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(19, 31)
        Me.Label218.TabIndex = 102
        Me.Label218.Text = "50手"
        Me.Label218.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel40
        '
        Me.Panel40.BackColor = System.Drawing.SystemColors.Info
        Me.Panel40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel40.Controls.Add(Me.lblN400YK2)
        Me.Panel40.Controls.Add(Me.lblN400K2)
        Me.Panel40.Location = New System.Drawing.Point(336, 194)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(51, 31)
        Me.Panel40.TabIndex = 101
        '
        'lblN400YK2
        '
        Me.lblN400YK2.Location = New System.Drawing.Point(0, 14)
        Me.lblN400YK2.Name = "lblN400YK2"
        Me.lblN400YK2.Size = New System.Drawing.Size(49, 17)
        Me.lblN400YK2.TabIndex = 12
        Me.lblN400YK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN400K2
        '
        Me.lblN400K2.Location = New System.Drawing.Point(0, 0)
        Me.lblN400K2.Name = "lblN400K2"
        Me.lblN400K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN400K2.TabIndex = 11
        Me.lblN400K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel41
        '
        Me.Panel41.BackColor = System.Drawing.SystemColors.Info
        Me.Panel41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel41.Controls.Add(Me.lblN400YK1)
        Me.Panel41.Controls.Add(Me.lblN400K1)
        Me.Panel41.Location = New System.Drawing.Point(286, 194)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(51, 31)
        Me.Panel41.TabIndex = 100
        '
        'lblN400YK1
        '
        Me.lblN400YK1.Location = New System.Drawing.Point(0, 14)
        Me.lblN400YK1.Name = "lblN400YK1"
        Me.lblN400YK1.Size = New System.Drawing.Size(49, 17)
        Me.lblN400YK1.TabIndex = 12
        Me.lblN400YK1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN400K1
        '
        Me.lblN400K1.Location = New System.Drawing.Point(0, 0)
        Me.lblN400K1.Name = "lblN400K1"
        Me.lblN400K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN400K1.TabIndex = 11
        Me.lblN400K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel42
        '
        Me.Panel42.BackColor = System.Drawing.SystemColors.Info
        Me.Panel42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel42.Controls.Add(Me.lblN400YHO)
        Me.Panel42.Controls.Add(Me.lblN400HO)
        Me.Panel42.Controls.Add(Me.Label225)
        Me.Panel42.Controls.Add(Me.Label226)
        Me.Panel42.Location = New System.Drawing.Point(18, 194)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(269, 31)
        Me.Panel42.TabIndex = 99
        '
        'lblN400YHO
        '
        Me.lblN400YHO.Location = New System.Drawing.Point(92, 14)
        Me.lblN400YHO.Name = "lblN400YHO"
        Me.lblN400YHO.Size = New System.Drawing.Size(175, 17)
        Me.lblN400YHO.TabIndex = 17
        Me.lblN400YHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN400HO
        '
        Me.lblN400HO.Location = New System.Drawing.Point(92, 0)
        Me.lblN400HO.Name = "lblN400HO"
        Me.lblN400HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN400HO.TabIndex = 16
        Me.lblN400HO.Text = "回        "
        Me.lblN400HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label225
        '
        Me.Label225.Location = New System.Drawing.Point(0, 14)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(92, 17)
        Me.Label225.TabIndex = 12
        Me.Label225.Text = "　 薬　　　剤"
        Me.Label225.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label226
        '
        Me.Label226.Location = New System.Drawing.Point(0, 0)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(92, 17)
        Me.Label226.TabIndex = 11
        Me.Label226.Text = "　 処　　　置"
        Me.Label226.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label227
        '
        Me.Label227.BackColor = System.Drawing.SystemColors.Info
        Me.Label227.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label227.Location = New System.Drawing.Point(0, 194)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(19, 31)
        Me.Label227.TabIndex = 98
        Me.Label227.Text = "40処"
        Me.Label227.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel43
        '
        Me.Panel43.BackColor = System.Drawing.SystemColors.Info
        Me.Panel43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel43.Controls.Add(Me.lblN331K2)
        Me.Panel43.Controls.Add(Me.lblN321K2)
        Me.Panel43.Controls.Add(Me.lblN311K2)
        Me.Panel43.Location = New System.Drawing.Point(336, 151)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(51, 44)
        Me.Panel43.TabIndex = 97
        '
        'lblN331K2
        '
        Me.lblN331K2.Location = New System.Drawing.Point(0, 30)
        Me.lblN331K2.Name = "lblN331K2"
        Me.lblN331K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN331K2.TabIndex = 13
        Me.lblN331K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN321K2
        '
        Me.lblN321K2.Location = New System.Drawing.Point(0, 15)
        Me.lblN321K2.Name = "lblN321K2"
        Me.lblN321K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN321K2.TabIndex = 12
        Me.lblN321K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN311K2
        '
        Me.lblN311K2.Location = New System.Drawing.Point(0, 0)
        Me.lblN311K2.Name = "lblN311K2"
        Me.lblN311K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN311K2.TabIndex = 11
        Me.lblN311K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel44
        '
        Me.Panel44.BackColor = System.Drawing.SystemColors.Info
        Me.Panel44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel44.Controls.Add(Me.lblN331K1)
        Me.Panel44.Controls.Add(Me.lblN321K1)
        Me.Panel44.Controls.Add(Me.lblN311K1)
        Me.Panel44.Location = New System.Drawing.Point(286, 151)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(51, 44)
        Me.Panel44.TabIndex = 96
        '
        'lblN331K1
        '
        Me.lblN331K1.Location = New System.Drawing.Point(0, 30)
        Me.lblN331K1.Name = "lblN331K1"
        Me.lblN331K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN331K1.TabIndex = 13
        Me.lblN331K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN321K1
        '
        Me.lblN321K1.Location = New System.Drawing.Point(0, 15)
        Me.lblN321K1.Name = "lblN321K1"
        Me.lblN321K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN321K1.TabIndex = 12
        Me.lblN321K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN311K1
        '
        Me.lblN311K1.Location = New System.Drawing.Point(0, 0)
        Me.lblN311K1.Name = "lblN311K1"
        Me.lblN311K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN311K1.TabIndex = 11
        Me.lblN311K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.SystemColors.Info
        Me.Panel45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel45.Controls.Add(Me.lblN331HO)
        Me.Panel45.Controls.Add(Me.lblN321HO)
        Me.Panel45.Controls.Add(Me.lblN311HO)
        Me.Panel45.Controls.Add(Me.Label237)
        Me.Panel45.Controls.Add(Me.Label238)
        Me.Panel45.Controls.Add(Me.Label239)
        Me.Panel45.Location = New System.Drawing.Point(18, 151)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(269, 44)
        Me.Panel45.TabIndex = 95
        '
        'lblN331HO
        '
        Me.lblN331HO.Location = New System.Drawing.Point(92, 28)
        Me.lblN331HO.Name = "lblN331HO"
        Me.lblN331HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN331HO.TabIndex = 18
        Me.lblN331HO.Text = "回        "
        Me.lblN331HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN321HO
        '
        Me.lblN321HO.Location = New System.Drawing.Point(92, 14)
        Me.lblN321HO.Name = "lblN321HO"
        Me.lblN321HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN321HO.TabIndex = 17
        Me.lblN321HO.Text = "回        "
        Me.lblN321HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN311HO
        '
        Me.lblN311HO.Location = New System.Drawing.Point(92, 0)
        Me.lblN311HO.Name = "lblN311HO"
        Me.lblN311HO.Size = New System.Drawing.Size(175, 17)
        Me.lblN311HO.TabIndex = 16
        Me.lblN311HO.Text = "回        "
        Me.lblN311HO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label237
        '
        Me.Label237.Location = New System.Drawing.Point(0, 28)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(92, 17)
        Me.Label237.TabIndex = 13
        Me.Label237.Text = "33 そ　の　他"
        Me.Label237.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label238
        '
        Me.Label238.Location = New System.Drawing.Point(0, 14)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(92, 17)
        Me.Label238.TabIndex = 12
        Me.Label238.Text = "32 静　脈　内"
        Me.Label238.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label239
        '
        Me.Label239.Location = New System.Drawing.Point(0, 0)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(92, 17)
        Me.Label239.TabIndex = 11
        Me.Label239.Text = "31 皮下筋肉内"
        Me.Label239.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label240
        '
        Me.Label240.BackColor = System.Drawing.SystemColors.Info
        Me.Label240.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label240.Location = New System.Drawing.Point(0, 151)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(19, 44)
        Me.Label240.TabIndex = 94
        Me.Label240.Text = "30注射"
        Me.Label240.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel46
        '
        Me.Panel46.BackColor = System.Drawing.SystemColors.Info
        Me.Panel46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel46.Controls.Add(Me.lblN280K2)
        Me.Panel46.Controls.Add(Me.lblN270K2)
        Me.Panel46.Controls.Add(Me.lblN260K2)
        Me.Panel46.Controls.Add(Me.lblN240K2)
        Me.Panel46.Controls.Add(Me.lblN230K2)
        Me.Panel46.Controls.Add(Me.lblN220K2)
        Me.Panel46.Controls.Add(Me.lblN210K2)
        Me.Panel46.Location = New System.Drawing.Point(336, 51)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(51, 101)
        Me.Panel46.TabIndex = 93
        '
        'lblN280K2
        '
        Me.lblN280K2.Location = New System.Drawing.Point(0, 84)
        Me.lblN280K2.Name = "lblN280K2"
        Me.lblN280K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN280K2.TabIndex = 17
        Me.lblN280K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN270K2
        '
        Me.lblN270K2.Location = New System.Drawing.Point(0, 70)
        Me.lblN270K2.Name = "lblN270K2"
        Me.lblN270K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN270K2.TabIndex = 16
        Me.lblN270K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN260K2
        '
        Me.lblN260K2.Location = New System.Drawing.Point(0, 56)
        Me.lblN260K2.Name = "lblN260K2"
        Me.lblN260K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN260K2.TabIndex = 15
        Me.lblN260K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN240K2
        '
        Me.lblN240K2.Location = New System.Drawing.Point(0, 42)
        Me.lblN240K2.Name = "lblN240K2"
        Me.lblN240K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN240K2.TabIndex = 14
        Me.lblN240K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN230K2
        '
        Me.lblN230K2.Location = New System.Drawing.Point(0, 28)
        Me.lblN230K2.Name = "lblN230K2"
        Me.lblN230K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN230K2.TabIndex = 13
        Me.lblN230K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN220K2
        '
        Me.lblN220K2.Location = New System.Drawing.Point(0, 14)
        Me.lblN220K2.Name = "lblN220K2"
        Me.lblN220K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN220K2.TabIndex = 12
        Me.lblN220K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN210K2
        '
        Me.lblN210K2.Location = New System.Drawing.Point(0, 0)
        Me.lblN210K2.Name = "lblN210K2"
        Me.lblN210K2.Size = New System.Drawing.Size(49, 17)
        Me.lblN210K2.TabIndex = 11
        Me.lblN210K2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel47
        '
        Me.Panel47.BackColor = System.Drawing.SystemColors.Info
        Me.Panel47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel47.Controls.Add(Me.lblN280K1)
        Me.Panel47.Controls.Add(Me.lblN270K1)
        Me.Panel47.Controls.Add(Me.lblN260K1)
        Me.Panel47.Controls.Add(Me.lblN240K1)
        Me.Panel47.Controls.Add(Me.lblN230K1)
        Me.Panel47.Controls.Add(Me.lblN220K1)
        Me.Panel47.Controls.Add(Me.lblN210K1)
        Me.Panel47.Location = New System.Drawing.Point(286, 51)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(51, 101)
        Me.Panel47.TabIndex = 92
        '
        'lblN280K1
        '
        Me.lblN280K1.Location = New System.Drawing.Point(0, 84)
        Me.lblN280K1.Name = "lblN280K1"
        Me.lblN280K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN280K1.TabIndex = 17
        Me.lblN280K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN270K1
        '
        Me.lblN270K1.Location = New System.Drawing.Point(0, 70)
        Me.lblN270K1.Name = "lblN270K1"
        Me.lblN270K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN270K1.TabIndex = 16
        Me.lblN270K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN260K1
        '
        Me.lblN260K1.Location = New System.Drawing.Point(0, 56)
        Me.lblN260K1.Name = "lblN260K1"
        Me.lblN260K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN260K1.TabIndex = 15
        Me.lblN260K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN240K1
        '
        Me.lblN240K1.Location = New System.Drawing.Point(0, 42)
        Me.lblN240K1.Name = "lblN240K1"
        Me.lblN240K1.Size = New System.Drawing.Size(49, 17)
        Me.lblN240K1.TabIndex = 14
        Me.lblN240K1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblN230K1
        '
        Me.lblN230K1.Location = New System.Drawing.Point(0, 28)
        Me.lblN230K1.Name = "lblN230K1"
        Me.lblN230K1.Size = New System.Drawing.Size(49, 17)

    End Sub

End Class
