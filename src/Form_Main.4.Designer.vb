Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.lblK3HutanKin.Location = New System.Drawing.Point(152, 93)
        Me.lblK3HutanKin.Name = "lblK3HutanKin"
        Me.lblK3HutanKin.Size = New System.Drawing.Size(120, 28)
        Me.lblK3HutanKin.TabIndex = 52
        Me.lblK3HutanKin.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK4SeikyuTen
        '
        Me.lblK4SeikyuTen.BackColor = System.Drawing.SystemColors.Info
        Me.lblK4SeikyuTen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK4SeikyuTen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK4SeikyuTen.Location = New System.Drawing.Point(21, 120)
        Me.lblK4SeikyuTen.Name = "lblK4SeikyuTen"
        Me.lblK4SeikyuTen.Size = New System.Drawing.Size(132, 28)
        Me.lblK4SeikyuTen.TabIndex = 51
        Me.lblK4SeikyuTen.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK3SeikyuTen
        '
        Me.lblK3SeikyuTen.BackColor = System.Drawing.SystemColors.Info
        Me.lblK3SeikyuTen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK3SeikyuTen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK3SeikyuTen.Location = New System.Drawing.Point(21, 93)
        Me.lblK3SeikyuTen.Name = "lblK3SeikyuTen"
        Me.lblK3SeikyuTen.Size = New System.Drawing.Size(132, 28)
        Me.lblK3SeikyuTen.TabIndex = 50
        Me.lblK3SeikyuTen.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Info
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Location = New System.Drawing.Point(0, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(22, 28)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "④"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Info
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Location = New System.Drawing.Point(0, 93)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(22, 28)
        Me.Label19.TabIndex = 48
        Me.Label19.Text = "③"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHOKouhiKakkoKin
        '
        Me.lblHOKouhiKakkoKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblHOKouhiKakkoKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHOKouhiKakkoKin.Location = New System.Drawing.Point(156, 16)
        Me.lblHOKouhiKakkoKin.Name = "lblHOKouhiKakkoKin"
        Me.lblHOKouhiKakkoKin.Size = New System.Drawing.Size(115, 11)
        Me.lblHOKouhiKakkoKin.TabIndex = 35
        Me.lblHOKouhiKakkoKin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.SystemColors.Info
        Me.Label122.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label122.Location = New System.Drawing.Point(255, 1)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(16, 14)
        Me.Label122.TabIndex = 47
        Me.Label122.Text = "円"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHutanLabel
        '
        Me.lblHutanLabel.BackColor = System.Drawing.SystemColors.Info
        Me.lblHutanLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHutanLabel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblHutanLabel.Location = New System.Drawing.Point(175, 1)
        Me.lblHutanLabel.Name = "lblHutanLabel"
        Me.lblHutanLabel.Size = New System.Drawing.Size(76, 14)
        Me.lblHutanLabel.TabIndex = 46
        Me.lblHutanLabel.Text = "一部負担金額"
        Me.lblHutanLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.SystemColors.Info
        Me.Label121.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label121.Location = New System.Drawing.Point(135, 1)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(16, 14)
        Me.Label121.TabIndex = 45
        Me.Label121.Text = "点"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.SystemColors.Info
        Me.Label120.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label120.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label120.Location = New System.Drawing.Point(35, 1)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(100, 14)
        Me.Label120.TabIndex = 44
        Me.Label120.Text = "請　　　　求"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblK2HutanKin
        '
        Me.lblK2HutanKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK2HutanKin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK2HutanKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK2HutanKin.Location = New System.Drawing.Point(152, 66)
        Me.lblK2HutanKin.Name = "lblK2HutanKin"
        Me.lblK2HutanKin.Size = New System.Drawing.Size(120, 28)
        Me.lblK2HutanKin.TabIndex = 43
        Me.lblK2HutanKin.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK1HutanKin
        '
        Me.lblK1HutanKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblK1HutanKin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK1HutanKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK1HutanKin.Location = New System.Drawing.Point(152, 39)
        Me.lblK1HutanKin.Name = "lblK1HutanKin"
        Me.lblK1HutanKin.Size = New System.Drawing.Size(120, 28)
        Me.lblK1HutanKin.TabIndex = 42
        Me.lblK1HutanKin.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblHOHutanKin
        '
        Me.lblHOHutanKin.BackColor = System.Drawing.SystemColors.Info
        Me.lblHOHutanKin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHOHutanKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHOHutanKin.Location = New System.Drawing.Point(152, 0)
        Me.lblHOHutanKin.Name = "lblHOHutanKin"
        Me.lblHOHutanKin.Size = New System.Drawing.Size(120, 40)
        Me.lblHOHutanKin.TabIndex = 41
        Me.lblHOHutanKin.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK2SeikyuTen
        '
        Me.lblK2SeikyuTen.BackColor = System.Drawing.SystemColors.Info
        Me.lblK2SeikyuTen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK2SeikyuTen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK2SeikyuTen.Location = New System.Drawing.Point(21, 66)
        Me.lblK2SeikyuTen.Name = "lblK2SeikyuTen"
        Me.lblK2SeikyuTen.Size = New System.Drawing.Size(132, 28)
        Me.lblK2SeikyuTen.TabIndex = 40
        Me.lblK2SeikyuTen.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblK1SeikyuTen
        '
        Me.lblK1SeikyuTen.BackColor = System.Drawing.SystemColors.Info
        Me.lblK1SeikyuTen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblK1SeikyuTen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblK1SeikyuTen.Location = New System.Drawing.Point(21, 39)
        Me.lblK1SeikyuTen.Name = "lblK1SeikyuTen"
        Me.lblK1SeikyuTen.Size = New System.Drawing.Size(132, 28)
        Me.lblK1SeikyuTen.TabIndex = 39
        Me.lblK1SeikyuTen.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblHOSeikyuTen
        '
        Me.lblHOSeikyuTen.BackColor = System.Drawing.SystemColors.Info
        Me.lblHOSeikyuTen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHOSeikyuTen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHOSeikyuTen.Location = New System.Drawing.Point(21, 0)
        Me.lblHOSeikyuTen.Name = "lblHOSeikyuTen"
        Me.lblHOSeikyuTen.Size = New System.Drawing.Size(132, 40)
        Me.lblHOSeikyuTen.TabIndex = 38
        Me.lblHOSeikyuTen.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.SystemColors.Info
        Me.Label88.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label88.Location = New System.Drawing.Point(0, 66)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(22, 28)
        Me.Label88.TabIndex = 37
        Me.Label88.Text = "②"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.SystemColors.Info
        Me.Label90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label90.Location = New System.Drawing.Point(0, 39)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(22, 28)
        Me.Label90.TabIndex = 36
        Me.Label90.Text = "①"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.SystemColors.Info
        Me.Label91.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label91.Location = New System.Drawing.Point(0, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(22, 40)
        Me.Label91.TabIndex = 34
        Me.Label91.Text = "保険"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.SystemColors.Info
        Me.Label87.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label87.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label87.Location = New System.Drawing.Point(0, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(22, 94)
        Me.Label87.TabIndex = 5
        Me.Label87.Text = "療養の給付"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMemoError
        '
        Me.pnlMemoError.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMemoError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMemoError.Controls.Add(Me.pnlError)
        Me.pnlMemoError.Controls.Add(Me.splMemoError)
        Me.pnlMemoError.Controls.Add(Me.pnlMemo)
        Me.pnlMemoError.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMemoError.Location = New System.Drawing.Point(0, 213)
        Me.pnlMemoError.MaximumSize = New System.Drawing.Size(0, 240)
        Me.pnlMemoError.MinimumSize = New System.Drawing.Size(0, 64)
        Me.pnlMemoError.Name = "pnlMemoError"
        Me.pnlMemoError.Size = New System.Drawing.Size(618, 90)
        Me.pnlMemoError.TabIndex = 7
        Me.pnlMemoError.Visible = False
        '
        'pnlError
        '
        Me.pnlError.Controls.Add(Me.lsvError)
        Me.pnlError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlError.Location = New System.Drawing.Point(319, 0)
        Me.pnlError.MinimumSize = New System.Drawing.Size(24, 56)
        Me.pnlError.Name = "pnlError"
        Me.pnlError.Size = New System.Drawing.Size(297, 88)
        Me.pnlError.TabIndex = 12
        '
        'lsvError
        '
        Me.lsvError.BackColor = System.Drawing.SystemColors.Info
        Me.lsvError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvError.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvError.FullRowSelect = True
        Me.lsvError.GridLines = True
        Me.lsvError.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvError.HideSelection = False
        Me.lsvError.Location = New System.Drawing.Point(0, 0)
        Me.lsvError.MultiSelect = False
        Me.lsvError.Name = "lsvError"
        Me.lsvError.Size = New System.Drawing.Size(297, 88)
        Me.lsvError.TabIndex = 7
        Me.lsvError.UseCompatibleStateImageBehavior = False
        Me.lsvError.View = System.Windows.Forms.View.Details
        '
        'splMemoError
        '
        Me.splMemoError.Location = New System.Drawing.Point(316, 0)
        Me.splMemoError.Name = "splMemoError"
        Me.splMemoError.Size = New System.Drawing.Size(3, 88)
        Me.splMemoError.TabIndex = 11
        Me.splMemoError.TabStop = False
        '
        'pnlMemo
        '
        Me.pnlMemo.Controls.Add(Me.txtMemo)
        Me.pnlMemo.Controls.Add(Me.Panel62)
        Me.pnlMemo.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlMemo.Location = New System.Drawing.Point(0, 0)
        Me.pnlMemo.MinimumSize = New System.Drawing.Size(136, 48)
        Me.pnlMemo.Name = "pnlMemo"
        Me.pnlMemo.Size = New System.Drawing.Size(316, 88)
        Me.pnlMemo.TabIndex = 10
        '
        'txtMemo
        '
        Me.txtMemo.AllowDrop = True
        Me.txtMemo.BackColor = System.Drawing.SystemColors.Info
        Me.txtMemo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMemo.Location = New System.Drawing.Point(0, 16)
        Me.txtMemo.MaxLength = 5000
        Me.txtMemo.MinimumSize = New System.Drawing.Size(80, 24)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemo.Size = New System.Drawing.Size(316, 72)
        Me.txtMemo.TabIndex = 6
        '
        'Panel62
        '
        Me.Panel62.BackColor = System.Drawing.Color.Khaki
        Me.Panel62.Controls.Add(Me.Label133)
        Me.Panel62.Controls.Add(Me.Label85)
        Me.Panel62.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel62.Location = New System.Drawing.Point(0, 0)
        Me.Panel62.Name = "Panel62"
        Me.Panel62.Size = New System.Drawing.Size(316, 16)
        Me.Panel62.TabIndex = 5
        '
        'Label133
        '
        Me.Label133.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label133.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label133.Location = New System.Drawing.Point(44, 0)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(87, 16)
        Me.Label133.TabIndex = 5
        Me.Label133.Text = "( 5000文字まで )"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label85
        '
        Me.Label85.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label85.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label85.Location = New System.Drawing.Point(0, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(44, 16)
        Me.Label85.TabIndex = 2
        Me.Label85.Text = "メモ欄"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'pnlRightC
        '
        Me.pnlRightC.BackColor = System.Drawing.SystemColors.Control
        Me.pnlRightC.Controls.Add(Me.pnlSindangun)
        Me.pnlRightC.Controls.Add(Me.pnlSyobyo)
        Me.pnlRightC.Controls.Add(Me.lblSinryoK2Day)
        Me.pnlRightC.Controls.Add(Me.lblSinryoK1Day)
        Me.pnlRightC.Controls.Add(Me.lblSinryoHODay)
        Me.pnlRightC.Controls.Add(Me.Label55)
        Me.pnlRightC.Controls.Add(Me.Label54)
        Me.pnlRightC.Controls.Add(Me.Label52)
        Me.pnlRightC.Controls.Add(Me.Label51)
        Me.pnlRightC.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRightC.Location = New System.Drawing.Point(0, 115)
        Me.pnlRightC.Name = "pnlRightC"
        Me.pnlRightC.Size = New System.Drawing.Size(618, 98)
        Me.pnlRightC.TabIndex = 6
        '
        'pnlSindangun
        '
        Me.pnlSindangun.ContextMenuStrip = Me.cmnuSindangun
        Me.pnlSindangun.Controls.Add(Me.lblDPCICD10SubSyobyo)
        Me.pnlSindangun.Controls.Add(Me.lblDPCICD10Syobyo)
        Me.pnlSindangun.Controls.Add(Me.Label79)
        Me.pnlSindangun.Controls.Add(Me.Label80)
        Me.pnlSindangun.Controls.Add(Me.Label78)
        Me.pnlSindangun.Controls.Add(Me.lblDPCTaiin)
        Me.pnlSindangun.Controls.Add(Me.lblDPCSubSyobyoName)
        Me.pnlSindangun.Controls.Add(Me.lblDPCSyobyoName)
        Me.pnlSindangun.Controls.Add(Me.lblDPCTenki)
        Me.pnlSindangun.Controls.Add(Me.Label73)
        Me.pnlSindangun.Controls.Add(Me.lblDPCSindangunBunrui)
        Me.pnlSindangun.Controls.Add(Me.Label71)
        Me.pnlSindangun.Controls.Add(Me.lblDPCNyuin)
        Me.pnlSindangun.Controls.Add(Me.Label69)
        Me.pnlSindangun.Controls.Add(Me.Label63)
        Me.pnlSindangun.Controls.Add(Me.lblDPCBunruiBango)
        Me.pnlSindangun.Controls.Add(Me.Label61)
        Me.pnlSindangun.Location = New System.Drawing.Point(0, 0)
        Me.pnlSindangun.Name = "pnlSindangun"
        Me.pnlSindangun.Size = New System.Drawing.Size(532, 98)
        Me.pnlSindangun.TabIndex = 12
        '
        'cmnuSindangun
        '
        Me.cmnuSindangun.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuSindangunBunruiNo, Me.cmnuSindangunBunruiKubun, Me.cmnuSindangunSyobyoCopy, Me.cmnuSindangunSyobyoICDCopy, Me.cmnuSindangunSubSyobyoCopy, Me.cmnuSindangunSubSyobyoICDCopy})
        Me.cmnuSindangun.Name = "cmnuSindangun"
        Me.cmnuSindangun.Size = New System.Drawing.Size(184, 136)
        '
        'cmnuSindangunBunruiNo
        '
        Me.cmnuSindangunBunruiNo.Name = "cmnuSindangunBunruiNo"
        Me.cmnuSindangunBunruiNo.Size = New System.Drawing.Size(183, 22)
        Me.cmnuSindangunBunruiNo.Text = "分類番号コピー"
        '
        'cmnuSindangunBunruiKubun
        '
        Me.cmnuSindangunBunruiKubun.Name = "cmnuSindangunBunruiKubun"
        Me.cmnuSindangunBunruiKubun.Size = New System.Drawing.Size(183, 22)
        Me.cmnuSindangunBunruiKubun.Text = "診断群分類区分コピー"
        '
        'cmnuSindangunSyobyoCopy
        '
        Me.cmnuSindangunSyobyoCopy.Name = "cmnuSindangunSyobyoCopy"
        Me.cmnuSindangunSyobyoCopy.Size = New System.Drawing.Size(183, 22)
        Me.cmnuSindangunSyobyoCopy.Text = "傷病名コピー"
        '
        'cmnuSindangunSyobyoICDCopy
        '
        Me.cmnuSindangunSyobyoICDCopy.Name = "cmnuSindangunSyobyoICDCopy"
        Me.cmnuSindangunSyobyoICDCopy.Size = New System.Drawing.Size(183, 22)
        Me.cmnuSindangunSyobyoICDCopy.Text = "傷病ICD-10コピー"
        '
        'cmnuSindangunSubSyobyoCopy
        '
        Me.cmnuSindangunSubSyobyoCopy.Name = "cmnuSindangunSubSyobyoCopy"
        Me.cmnuSindangunSubSyobyoCopy.Size = New System.Drawing.Size(183, 22)
        Me.cmnuSindangunSubSyobyoCopy.Text = "副傷病名コピー"
        '
        'cmnuSindangunSubSyobyoICDCopy
        '
        Me.cmnuSindangunSubSyobyoICDCopy.Name = "cmnuSindangunSubSyobyoICDCopy"
        Me.cmnuSindangunSubSyobyoICDCopy.Size = New System.Drawing.Size(183, 22)
        Me.cmnuSindangunSubSyobyoICDCopy.Text = "副傷病ICD-10コピー"
        '
        'lblDPCICD10SubSyobyo
        '
        Me.lblDPCICD10SubSyobyo.BackColor = System.Drawing.SystemColors.Info
        Me.lblDPCICD10SubSyobyo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDPCICD10SubSyobyo.Location = New System.Drawing.Point(382, 67)
        Me.lblDPCICD10SubSyobyo.Name = "lblDPCICD10SubSyobyo"
        Me.lblDPCICD10SubSyobyo.Size = New System.Drawing.Size(69, 16)
        Me.lblDPCICD10SubSyobyo.TabIndex = 22
        Me.lblDPCICD10SubSyobyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDPCICD10Syobyo
        '
        Me.lblDPCICD10Syobyo.BackColor = System.Drawing.SystemColors.Info
        Me.lblDPCICD10Syobyo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDPCICD10Syobyo.Location = New System.Drawing.Point(382, 52)
        Me.lblDPCICD10Syobyo.Name = "lblDPCICD10Syobyo"
        Me.lblDPCICD10Syobyo.Size = New System.Drawing.Size(69, 16)
        Me.lblDPCICD10Syobyo.TabIndex = 21
        Me.lblDPCICD10Syobyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.SystemColors.Info
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.Location = New System.Drawing.Point(327, 67)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(56, 16)
        Me.Label79.TabIndex = 20
        Me.Label79.Text = "副傷病名"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.SystemColors.Info
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.Location = New System.Drawing.Point(327, 52)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(56, 16)
        Me.Label80.TabIndex = 19
        Me.Label80.Text = "傷病名"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.SystemColors.Info
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label78.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label78.Location = New System.Drawing.Point(296, 52)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(32, 31)
        Me.Label78.TabIndex = 18
        Me.Label78.Text = "ICD" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPCTaiin
        '
        Me.lblDPCTaiin.BackColor = System.Drawing.SystemColors.Info
        Me.lblDPCTaiin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDPCTaiin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDPCTaiin.Location = New System.Drawing.Point(225, 82)
        Me.lblDPCTaiin.Name = "lblDPCTaiin"
        Me.lblDPCTaiin.Size = New System.Drawing.Size(226, 16)
        Me.lblDPCTaiin.TabIndex = 17
        Me.lblDPCTaiin.Text = "今回退院年月日　平成   年   月   日"
        Me.lblDPCTaiin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDPCSubSyobyoName
        '
        Me.lblDPCSubSyobyoName.BackColor = System.Drawing.SystemColors.Info
        Me.lblDPCSubSyobyoName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDPCSubSyobyoName.Location = New System.Drawing.Point(55, 67)
        Me.lblDPCSubSyobyoName.Name = "lblDPCSubSyobyoName"
        Me.lblDPCSubSyobyoName.Size = New System.Drawing.Size(242, 16)
        Me.lblDPCSubSyobyoName.TabIndex = 16
        Me.lblDPCSubSyobyoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDPCSyobyoName
        '
        Me.lblDPCSyobyoName.BackColor = System.Drawing.SystemColors.Info
        Me.lblDPCSyobyoName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDPCSyobyoName.Location = New System.Drawing.Point(55, 52)
        Me.lblDPCSyobyoName.Name = "lblDPCSyobyoName"
        Me.lblDPCSyobyoName.Size = New System.Drawing.Size(242, 16)
        Me.lblDPCSyobyoName.TabIndex = 15
        Me.lblDPCSyobyoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDPCTenki
        '
        Me.lblDPCTenki.AutoEllipsis = True
        Me.lblDPCTenki.BackColor = System.Drawing.SystemColors.Info
        Me.lblDPCTenki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDPCTenki.Location = New System.Drawing.Point(468, 0)
        Me.lblDPCTenki.Name = "lblDPCTenki"
        Me.lblDPCTenki.Size = New System.Drawing.Size(64, 98)
        Me.lblDPCTenki.TabIndex = 14
        Me.lblDPCTenki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.SystemColors.Info
        Me.Label73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label73.Location = New System.Drawing.Point(450, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(19, 98)
        Me.Label73.TabIndex = 13
        Me.Label73.Text = "転　　帰"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDPCSindangunBunrui
        '
        Me.lblDPCSindangunBunrui.AutoEllipsis = True
        Me.lblDPCSindangunBunrui.BackColor = System.Drawing.SystemColors.Info
        Me.lblDPCSindangunBunrui.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDPCSindangunBunrui.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDPCSindangunBunrui.Location = New System.Drawing.Point(165, 0)
        Me.lblDPCSindangunBunrui.Name = "lblDPCSindangunBunrui"
        Me.lblDPCSindangunBunrui.Size = New System.Drawing.Size(286, 53)
        Me.lblDPCSindangunBunrui.TabIndex = 12
        Me.lblDPCSindangunBunrui.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.SystemColors.Info
        Me.Label71.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label71.Location = New System.Drawing.Point(108, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(58, 53)
        Me.Label71.TabIndex = 11
        Me.Label71.Text = "診断群" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "分類区分"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDPCNyuin
        '
        Me.lblDPCNyuin.BackColor = System.Drawing.SystemColors.Info
        Me.lblDPCNyuin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDPCNyuin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDPCNyuin.Location = New System.Drawing.Point(0, 82)
        Me.lblDPCNyuin.Name = "lblDPCNyuin"
        Me.lblDPCNyuin.Size = New System.Drawing.Size(226, 16)
        Me.lblDPCNyuin.TabIndex = 10
        Me.lblDPCNyuin.Text = "今回入院年月日　平成   年   月   日"
        Me.lblDPCNyuin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.SystemColors.Info
        Me.Label69.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label69.Location = New System.Drawing.Point(0, 67)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(56, 16)
        Me.Label69.TabIndex = 9
        Me.Label69.Text = "副傷病名"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.SystemColors.Info
        Me.Label63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label63.Location = New System.Drawing.Point(0, 52)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(56, 16)
        Me.Label63.TabIndex = 8
        Me.Label63.Text = "傷病名"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDPCBunruiBango
        '
        Me.lblDPCBunruiBango.BackColor = System.Drawing.SystemColors.Info
        Me.lblDPCBunruiBango.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDPCBunruiBango.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDPCBunruiBango.Location = New System.Drawing.Point(0, 21)
        Me.lblDPCBunruiBango.Name = "lblDPCBunruiBango"
        Me.lblDPCBunruiBango.Size = New System.Drawing.Size(109, 32)
        Me.lblDPCBunruiBango.TabIndex = 7
        Me.lblDPCBunruiBango.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.SystemColors.Info
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label61.Location = New System.Drawing.Point(0, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(109, 22)
        Me.Label61.TabIndex = 6
        Me.Label61.Text = "分類番号"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlSyobyo
        '
        Me.pnlSyobyo.Controls.Add(Me.lsvSyobyo)
        Me.pnlSyobyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSyobyo.Location = New System.Drawing.Point(0, 0)
        Me.pnlSyobyo.Name = "pnlSyobyo"
        Me.pnlSyobyo.Size = New System.Drawing.Size(532, 98)
        Me.pnlSyobyo.TabIndex = 11
        '
        'lsvSyobyo
        '
        Me.lsvSyobyo.BackColor = System.Drawing.SystemColors.Info
        Me.lsvSyobyo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lsvSyobyo.ContextMenuStrip = Me.cmnuSyobyo
        Me.lsvSyobyo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvSyobyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvSyobyo.FullRowSelect = True
        Me.lsvSyobyo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvSyobyo.HideSelection = False
        Me.lsvSyobyo.Location = New System.Drawing.Point(0, 0)
        Me.lsvSyobyo.Name = "lsvSyobyo"
        Me.lsvSyobyo.Size = New System.Drawing.Size(532, 98)
        Me.lsvSyobyo.TabIndex = 0
        Me.lsvSyobyo.UseCompatibleStateImageBehavior = False
        Me.lsvSyobyo.View = System.Windows.Forms.View.Details
        '
        'lblSinryoK2Day
        '
        Me.lblSinryoK2Day.BackColor = System.Drawing.SystemColors.Info
        Me.lblSinryoK2Day.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSinryoK2Day.Location = New System.Drawing.Point(567, 65)
        Me.lblSinryoK2Day.Name = "lblSinryoK2Day"
        Me.lblSinryoK2Day.Size = New System.Drawing.Size(51, 33)
        Me.lblSinryoK2Day.TabIndex = 10
        Me.lblSinryoK2Day.Text = "日"
        Me.lblSinryoK2Day.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSinryoK1Day
        '
        Me.lblSinryoK1Day.BackColor = System.Drawing.SystemColors.Info
        Me.lblSinryoK1Day.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSinryoK1Day.Location = New System.Drawing.Point(567, 33)
        Me.lblSinryoK1Day.Name = "lblSinryoK1Day"
        Me.lblSinryoK1Day.Size = New System.Drawing.Size(51, 33)
        Me.lblSinryoK1Day.TabIndex = 9
        Me.lblSinryoK1Day.Text = "日"
        Me.lblSinryoK1Day.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSinryoHODay
        '
        Me.lblSinryoHODay.BackColor = System.Drawing.SystemColors.Info
        Me.lblSinryoHODay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSinryoHODay.Location = New System.Drawing.Point(567, 0)
        Me.lblSinryoHODay.Name = "lblSinryoHODay"
        Me.lblSinryoHODay.Size = New System.Drawing.Size(51, 34)
        Me.lblSinryoHODay.TabIndex = 8
        Me.lblSinryoHODay.Text = "日"
        Me.lblSinryoHODay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.SystemColors.Info
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label55.Location = New System.Drawing.Point(549, 65)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(19, 33)
        Me.Label55.TabIndex = 7
        Me.Label55.Text = "②"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.SystemColors.Info
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label54.Location = New System.Drawing.Point(549, 33)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(19, 33)
        Me.Label54.TabIndex = 6
        Me.Label54.Text = "①"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.SystemColors.Info
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label52.Location = New System.Drawing.Point(549, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(19, 35)
        Me.Label52.TabIndex = 5
        Me.Label52.Text = "保"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.SystemColors.Info
        Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label51.Location = New System.Drawing.Point(531, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(19, 98)
        Me.Label51.TabIndex = 4
        Me.Label51.Text = "診療実日数"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlRightB
        '
        Me.pnlRightB.BackColor = System.Drawing.SystemColors.Control
        Me.pnlRightB.Controls.Add(Me.Label14)
        Me.pnlRightB.Controls.Add(Me.lblHokenEdaban)
        Me.pnlRightB.Controls.Add(Me.pnlSinryoDay)
        Me.pnlRightB.Controls.Add(Me.lblSinryouKa)
        Me.pnlRightB.Controls.Add(Me.lblHokenBangou)
        Me.pnlRightB.Controls.Add(Me.Label48)
        Me.pnlRightB.Controls.Add(Me.lblHokenKigou)
        Me.pnlRightB.Controls.Add(Me.Label46)
        Me.pnlRightB.Controls.Add(Me.lblKyuhuWariai)
        Me.pnlRightB.Controls.Add(Me.lblHokenNo)
        Me.pnlRightB.Controls.Add(Me.Label43)
        Me.pnlRightB.Controls.Add(Me.lblKouhi2Bangou)
        Me.pnlRightB.Controls.Add(Me.Label29)
        Me.pnlRightB.Controls.Add(Me.lblKouhi2No)
        Me.pnlRightB.Controls.Add(Me.Label33)
        Me.pnlRightB.Controls.Add(Me.lblKouhi1Bangou)
        Me.pnlRightB.Controls.Add(Me.Label25)
        Me.pnlRightB.Controls.Add(Me.lblKouhi1No)
        Me.pnlRightB.Controls.Add(Me.Label27)
        Me.pnlRightB.Controls.Add(Me.lblRojinBangou)
        Me.pnlRightB.Controls.Add(Me.lblRojinJyu)
        Me.pnlRightB.Controls.Add(Me.lblRojinNo)
        Me.pnlRightB.Controls.Add(Me.lblSichoson)
        Me.pnlRightB.Controls.Add(Me.lblTokki)
        Me.pnlRightB.Controls.Add(Me.Label18)
        Me.pnlRightB.Controls.Add(Me.lblJiyuu)
        Me.pnlRightB.Controls.Add(Me.Label17)
        Me.pnlRightB.Controls.Add(Me.Panel61)
        Me.pnlRightB.Controls.Add(Me.Label15)
        Me.pnlRightB.Controls.Add(Me.lblByotou)
        Me.pnlRightB.Controls.Add(Me.Label13)
        Me.pnlRightB.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRightB.Location = New System.Drawing.Point(0, 22)
        Me.pnlRightB.Name = "pnlRightB"
        Me.pnlRightB.Size = New System.Drawing.Size(618, 93)
        Me.pnlRightB.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Info
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(588, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(11, 24)
        Me.Label14.TabIndex = 59
        Me.Label14.Text = "枝番"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHokenEdaban
        '
        Me.lblHokenEdaban.AutoEllipsis = True
        Me.lblHokenEdaban.BackColor = System.Drawing.SystemColors.Info
        Me.lblHokenEdaban.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHokenEdaban.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHokenEdaban.Location = New System.Drawing.Point(588, 46)
        Me.lblHokenEdaban.Name = "lblHokenEdaban"
        Me.lblHokenEdaban.Size = New System.Drawing.Size(30, 24)
        Me.lblHokenEdaban.TabIndex = 31
        Me.lblHokenEdaban.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlSinryoDay
        '
        Me.pnlSinryoDay.Controls.Add(Me.lblSinryoK2DayS)
        Me.pnlSinryoDay.Controls.Add(Me.lblSinryoK1DayS)
        Me.pnlSinryoDay.Controls.Add(Me.lblSinryoHODayS)
        Me.pnlSinryoDay.Controls.Add(Me.Label2)
        Me.pnlSinryoDay.Controls.Add(Me.lblByosyoSuu)
        Me.pnlSinryoDay.Location = New System.Drawing.Point(467, 72)
        Me.pnlSinryoDay.Name = "pnlSinryoDay"
        Me.pnlSinryoDay.Size = New System.Drawing.Size(151, 21)
        Me.pnlSinryoDay.TabIndex = 30
        '
        'lblSinryoK2DayS
        '
        Me.lblSinryoK2DayS.BackColor = System.Drawing.SystemColors.Info
        Me.lblSinryoK2DayS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSinryoK2DayS.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSinryoK2DayS.Location = New System.Drawing.Point(112, 0)
        Me.lblSinryoK2DayS.Name = "lblSinryoK2DayS"
        Me.lblSinryoK2DayS.Size = New System.Drawing.Size(39, 22)
        Me.lblSinryoK2DayS.TabIndex = 33
        Me.lblSinryoK2DayS.Text = "②   "
        Me.lblSinryoK2DayS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSinryoK1DayS
        '
        Me.lblSinryoK1DayS.BackColor = System.Drawing.SystemColors.Info
        Me.lblSinryoK1DayS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSinryoK1DayS.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSinryoK1DayS.Location = New System.Drawing.Point(74, 0)
        Me.lblSinryoK1DayS.Name = "lblSinryoK1DayS"
        Me.lblSinryoK1DayS.Size = New System.Drawing.Size(39, 22)
        Me.lblSinryoK1DayS.TabIndex = 32
        Me.lblSinryoK1DayS.Text = "①   "
        Me.lblSinryoK1DayS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSinryoHODayS
        '
        Me.lblSinryoHODayS.BackColor = System.Drawing.SystemColors.Info
        Me.lblSinryoHODayS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSinryoHODayS.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSinryoHODayS.Location = New System.Drawing.Point(34, 0)
        Me.lblSinryoHODayS.Name = "lblSinryoHODayS"
        Me.lblSinryoHODayS.Size = New System.Drawing.Size(41, 22)
        Me.lblSinryoHODayS.TabIndex = 31
        Me.lblSinryoHODayS.Text = "保   "
        Me.lblSinryoHODayS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 22)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "日数"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblByosyoSuu
        '
        Me.lblByosyoSuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblByosyoSuu.Location = New System.Drawing.Point(52, 0)
        Me.lblByosyoSuu.Name = "lblByosyoSuu"
        Me.lblByosyoSuu.Size = New System.Drawing.Size(96, 20)
        Me.lblByosyoSuu.TabIndex = 29
        Me.lblByosyoSuu.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblSinryouKa
        '
        Me.lblSinryouKa.AutoEllipsis = True
        Me.lblSinryouKa.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSinryouKa.Location = New System.Drawing.Point(255, 76)
        Me.lblSinryouKa.Name = "lblSinryouKa"
        Me.lblSinryouKa.Size = New System.Drawing.Size(209, 16)
        Me.lblSinryouKa.TabIndex = 28
        Me.lblSinryouKa.Text = "診療科 （ 　　　　　　　　　　 ）"
        Me.lblSinryouKa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblHokenBangou
        '
        Me.lblHokenBangou.AutoEllipsis = True
        Me.lblHokenBangou.BackColor = System.Drawing.SystemColors.Info
        Me.lblHokenBangou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHokenBangou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHokenBangou.Location = New System.Drawing.Point(501, 46)
        Me.lblHokenBangou.Name = "lblHokenBangou"
        Me.lblHokenBangou.Size = New System.Drawing.Size(88, 24)
        Me.lblHokenBangou.TabIndex = 27
        Me.lblHokenBangou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.SystemColors.Info
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label48.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(467, 46)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(35, 24)
        Me.Label48.TabIndex = 26
        Me.Label48.Text = "番号"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHokenKigou
        '
        Me.lblHokenKigou.AutoEllipsis = True
        Me.lblHokenKigou.BackColor = System.Drawing.SystemColors.Info
        Me.lblHokenKigou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHokenKigou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHokenKigou.Location = New System.Drawing.Point(501, 23)
        Me.lblHokenKigou.Name = "lblHokenKigou"
        Me.lblHokenKigou.Size = New System.Drawing.Size(117, 24)
        Me.lblHokenKigou.TabIndex = 25
        Me.lblHokenKigou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.SystemColors.Info
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label46.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.Location = New System.Drawing.Point(467, 23)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(35, 24)
        Me.Label46.TabIndex = 24
        Me.Label46.Text = "記号"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKyuhuWariai
        '
        Me.lblKyuhuWariai.AutoEllipsis = True
        Me.lblKyuhuWariai.BackColor = System.Drawing.SystemColors.Info
        Me.lblKyuhuWariai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKyuhuWariai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKyuhuWariai.Location = New System.Drawing.Point(566, 0)
        Me.lblKyuhuWariai.Name = "lblKyuhuWariai"
        Me.lblKyuhuWariai.Size = New System.Drawing.Size(52, 24)
        Me.lblKyuhuWariai.TabIndex = 23
        Me.lblKyuhuWariai.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHokenNo
        '
        Me.lblHokenNo.BackColor = System.Drawing.SystemColors.Info
        Me.lblHokenNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHokenNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHokenNo.Location = New System.Drawing.Point(501, 0)
        Me.lblHokenNo.Name = "lblHokenNo"
        Me.lblHokenNo.Size = New System.Drawing.Size(66, 24)
        Me.lblHokenNo.TabIndex = 22
        Me.lblHokenNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.SystemColors.Info
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label43.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.Location = New System.Drawing.Point(467, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(35, 24)
        Me.Label43.TabIndex = 21
        Me.Label43.Text = "保険"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKouhi2Bangou
        '
        Me.lblKouhi2Bangou.BackColor = System.Drawing.SystemColors.Info
        Me.lblKouhi2Bangou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKouhi2Bangou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKouhi2Bangou.Location = New System.Drawing.Point(405, 46)
        Me.lblKouhi2Bangou.Name = "lblKouhi2Bangou"
        Me.lblKouhi2Bangou.Size = New System.Drawing.Size(59, 24)
        Me.lblKouhi2Bangou.TabIndex = 20
        Me.lblKouhi2Bangou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Info
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(362, 46)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(44, 24)
        Me.Label29.TabIndex = 19
        Me.Label29.Text = "公受②"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKouhi2No
        '
        Me.lblKouhi2No.BackColor = System.Drawing.SystemColors.Info
        Me.lblKouhi2No.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKouhi2No.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKouhi2No.Location = New System.Drawing.Point(297, 46)
        Me.lblKouhi2No.Name = "lblKouhi2No"
        Me.lblKouhi2No.Size = New System.Drawing.Size(66, 24)
        Me.lblKouhi2No.TabIndex = 18
        Me.lblKouhi2No.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Info
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(254, 46)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(44, 24)
        Me.Label33.TabIndex = 17
        Me.Label33.Text = "公費②"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKouhi1Bangou
        '
        Me.lblKouhi1Bangou.BackColor = System.Drawing.SystemColors.Info
        Me.lblKouhi1Bangou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKouhi1Bangou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKouhi1Bangou.Location = New System.Drawing.Point(405, 23)
        Me.lblKouhi1Bangou.Name = "lblKouhi1Bangou"
        Me.lblKouhi1Bangou.Size = New System.Drawing.Size(59, 24)
        Me.lblKouhi1Bangou.TabIndex = 16
        Me.lblKouhi1Bangou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Info
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(362, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(44, 24)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "公受①"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKouhi1No
        '
        Me.lblKouhi1No.BackColor = System.Drawing.SystemColors.Info
        Me.lblKouhi1No.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKouhi1No.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKouhi1No.Location = New System.Drawing.Point(297, 23)
        Me.lblKouhi1No.Name = "lblKouhi1No"
        Me.lblKouhi1No.Size = New System.Drawing.Size(66, 24)
        Me.lblKouhi1No.TabIndex = 14
        Me.lblKouhi1No.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Info
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(254, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(44, 24)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "公費①"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRojinBangou
        '
        Me.lblRojinBangou.BackColor = System.Drawing.SystemColors.Info
        Me.lblRojinBangou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRojinBangou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRojinBangou.Location = New System.Drawing.Point(405, 0)
        Me.lblRojinBangou.Name = "lblRojinBangou"
        Me.lblRojinBangou.Size = New System.Drawing.Size(59, 24)
        Me.lblRojinBangou.TabIndex = 12
        Me.lblRojinBangou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRojinJyu
        '
        Me.lblRojinJyu.BackColor = System.Drawing.SystemColors.Info
        Me.lblRojinJyu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRojinJyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRojinJyu.Location = New System.Drawing.Point(362, 0)
        Me.lblRojinJyu.Name = "lblRojinJyu"
        Me.lblRojinJyu.Size = New System.Drawing.Size(44, 24)
        Me.lblRojinJyu.TabIndex = 11
        Me.lblRojinJyu.Text = "－"
        Me.lblRojinJyu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRojinNo
        '
        Me.lblRojinNo.BackColor = System.Drawing.SystemColors.Info
        Me.lblRojinNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRojinNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRojinNo.Location = New System.Drawing.Point(297, 0)
        Me.lblRojinNo.Name = "lblRojinNo"
        Me.lblRojinNo.Size = New System.Drawing.Size(66, 24)
        Me.lblRojinNo.TabIndex = 10
        Me.lblRojinNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSichoson
        '
        Me.lblSichoson.BackColor = System.Drawing.SystemColors.Info
        Me.lblSichoson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSichoson.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSichoson.Location = New System.Drawing.Point(254, 0)
        Me.lblSichoson.Name = "lblSichoson"
        Me.lblSichoson.Size = New System.Drawing.Size(44, 24)
        Me.lblSichoson.TabIndex = 9
    End Sub
End Class
