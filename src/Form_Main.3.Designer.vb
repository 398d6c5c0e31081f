Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        '
        'mnuViewTRanChange
        '
        Me.mnuViewTRanChange.Name = "mnuViewTRanChange"
        Me.mnuViewTRanChange.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuViewTRanChange.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewTRanChange.Text = "点数欄スペースに傷病名を表示する(&V)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(416, 6)
        '
        'mnuViewSyobyoranMask
        '
        Me.mnuViewSyobyoranMask.Name = "mnuViewSyobyoranMask"
        Me.mnuViewSyobyoranMask.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuViewSyobyoranMask.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewSyobyoranMask.Text = "傷病名または診断群分類欄と診療実日数欄を表示しない(&S)"
        '
        'mnuViewRyoyoKyuhuranMask
        '
        Me.mnuViewRyoyoKyuhuranMask.Name = "mnuViewRyoyoKyuhuranMask"
        Me.mnuViewRyoyoKyuhuranMask.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.mnuViewRyoyoKyuhuranMask.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewRyoyoKyuhuranMask.Text = "療養の給付と食事・生活療養欄を表示しない(&R)"
        '
        'mnuViewMemoranMask
        '
        Me.mnuViewMemoranMask.Checked = True
        Me.mnuViewMemoranMask.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewMemoranMask.Name = "mnuViewMemoranMask"
        Me.mnuViewMemoranMask.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuViewMemoranMask.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewMemoranMask.Text = "メモ入力欄とエラー内容を表示しない(&M)"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(416, 6)
        '
        'mnuViewTRanHutan
        '
        Me.mnuViewTRanHutan.Checked = True
        Me.mnuViewTRanHutan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewTRanHutan.Name = "mnuViewTRanHutan"
        Me.mnuViewTRanHutan.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuViewTRanHutan.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewTRanHutan.Text = "摘要欄に負担区分を表示する(&H)"
        '
        'mnuViewTRanRezeCode
        '
        Me.mnuViewTRanRezeCode.Name = "mnuViewTRanRezeCode"
        Me.mnuViewTRanRezeCode.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.mnuViewTRanRezeCode.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewTRanRezeCode.Text = "摘要欄・傷病名欄にレセ電コードを表示する(&C)"
        '
        'mnuViewTRanAjust
        '
        Me.mnuViewTRanAjust.Name = "mnuViewTRanAjust"
        Me.mnuViewTRanAjust.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuViewTRanAjust.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewTRanAjust.Text = "摘要欄・傷病名欄の幅を自動調整する(&W)"
        '
        'mnuViewTRanZeroDisp
        '
        Me.mnuViewTRanZeroDisp.Checked = True
        Me.mnuViewTRanZeroDisp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewTRanZeroDisp.Name = "mnuViewTRanZeroDisp"
        Me.mnuViewTRanZeroDisp.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuViewTRanZeroDisp.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewTRanZeroDisp.Text = "摘要欄に０点（院外処方の薬剤等）を表示する"
        '
        'mnuViewTRanSanteiDisp
        '
        Me.mnuViewTRanSanteiDisp.Checked = True
        Me.mnuViewTRanSanteiDisp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewTRanSanteiDisp.Name = "mnuViewTRanSanteiDisp"
        Me.mnuViewTRanSanteiDisp.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.mnuViewTRanSanteiDisp.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewTRanSanteiDisp.Text = "摘要欄に診療行為・医薬品・医療材料の算定日を表示する"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(416, 6)
        '
        'mnuDPCCoding
        '
        Me.mnuDPCCoding.Name = "mnuDPCCoding"
        Me.mnuDPCCoding.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.mnuDPCCoding.Size = New System.Drawing.Size(419, 22)
        Me.mnuDPCCoding.Text = "ＤＰＣコーディングデータを表示する(Y)"
        '
        'mnuViewSyokiNikkei
        '
        Me.mnuViewSyokiNikkei.Enabled = False
        Me.mnuViewSyokiNikkei.Name = "mnuViewSyokiNikkei"
        Me.mnuViewSyokiNikkei.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuViewSyokiNikkei.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewSyokiNikkei.Text = "日計表と症状詳記を表示する(&I)"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(416, 6)
        '
        'mnuViewFunctionGuide
        '
        Me.mnuViewFunctionGuide.Checked = True
        Me.mnuViewFunctionGuide.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewFunctionGuide.Name = "mnuViewFunctionGuide"
        Me.mnuViewFunctionGuide.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.mnuViewFunctionGuide.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewFunctionGuide.Text = "ファンクションキーガイドを表示する(&F)"
        '
        'mnuViewHutanGuide
        '
        Me.mnuViewHutanGuide.Name = "mnuViewHutanGuide"
        Me.mnuViewHutanGuide.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.mnuViewHutanGuide.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewHutanGuide.Text = "負担区分ガイドを表示する(&G)"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(416, 6)
        '
        'mnuViewTenkenKekka
        '
        Me.mnuViewTenkenKekka.Name = "mnuViewTenkenKekka"
        Me.mnuViewTenkenKekka.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.mnuViewTenkenKekka.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewTenkenKekka.Text = "点検結果内容を表示する(&E)"
        Me.mnuViewTenkenKekka.Visible = False
        '
        'mnuViewTenkenKekkaLine
        '
        Me.mnuViewTenkenKekkaLine.Name = "mnuViewTenkenKekkaLine"
        Me.mnuViewTenkenKekkaLine.Size = New System.Drawing.Size(416, 6)
        Me.mnuViewTenkenKekkaLine.Visible = False
        '
        'mnuViewJyuran
        '
        Me.mnuViewJyuran.Name = "mnuViewJyuran"
        Me.mnuViewJyuran.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.mnuViewJyuran.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewJyuran.Text = "縦覧点検(&J)"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(416, 6)
        '
        'mnuViewHoubetu
        '
        Me.mnuViewHoubetu.Name = "mnuViewHoubetu"
        Me.mnuViewHoubetu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuViewHoubetu.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewHoubetu.Text = "表示診療区分(&K)"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(416, 6)
        '
        'mnuViewRezeptCode
        '
        Me.mnuViewRezeptCode.Name = "mnuViewRezeptCode"
        Me.mnuViewRezeptCode.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F10), System.Windows.Forms.Keys)
        Me.mnuViewRezeptCode.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewRezeptCode.Text = "表示中患者のレセ電コードを表示する(&D)"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(416, 6)
        '
        'mnuViewRezeptReDisp
        '
        Me.mnuViewRezeptReDisp.Name = "mnuViewRezeptReDisp"
        Me.mnuViewRezeptReDisp.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuViewRezeptReDisp.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewRezeptReDisp.Text = "表示中レセプトの再表示"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(416, 6)
        '
        'mnuViewSyukei
        '
        Me.mnuViewSyukei.Name = "mnuViewSyukei"
        Me.mnuViewSyukei.Size = New System.Drawing.Size(419, 22)
        Me.mnuViewSyukei.Text = "読み込まれているレセプトの診療行為・医薬品・材料の集計"
        '
        'mnuFind
        '
        Me.mnuFind.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFindKarteNo, Me.mnuFindName, Me.mnuFindBirthday, Me.ToolStripMenuItem12, Me.mnuFindFilterSet, Me.mnuFilterUser, Me.mnuFilterKyoyu, Me.mnuFindFilterRelease, Me.ToolStripMenuItem13, Me.mnuFindSearch, Me.ToolStripMenuItem21, Me.mnuFindMaster})
        Me.mnuFind.Name = "mnuFind"
        Me.mnuFind.Size = New System.Drawing.Size(56, 19)
        Me.mnuFind.Text = "検索(&S)"
        '
        'mnuFindKarteNo
        '
        Me.mnuFindKarteNo.Name = "mnuFindKarteNo"
        Me.mnuFindKarteNo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuFindKarteNo.Size = New System.Drawing.Size(255, 22)
        Me.mnuFindKarteNo.Text = "カルテ番号検索(&F)"
        '
        'mnuFindName
        '
        Me.mnuFindName.Name = "mnuFindName"
        Me.mnuFindName.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuFindName.Size = New System.Drawing.Size(255, 22)
        Me.mnuFindName.Text = "氏名検索(&T)"
        '
        'mnuFindBirthday
        '
        Me.mnuFindBirthday.Name = "mnuFindBirthday"
        Me.mnuFindBirthday.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuFindBirthday.Size = New System.Drawing.Size(255, 22)
        Me.mnuFindBirthday.Text = "生年月日検索(&G)"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(252, 6)
        '
        'mnuFindFilterSet
        '
        Me.mnuFindFilterSet.Enabled = False
        Me.mnuFindFilterSet.Image = CType(resources.GetObject("mnuFindFilterSet.Image"), System.Drawing.Image)
        Me.mnuFindFilterSet.Name = "mnuFindFilterSet"
        Me.mnuFindFilterSet.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuFindFilterSet.Size = New System.Drawing.Size(255, 22)
        Me.mnuFindFilterSet.Text = "フィルタ設定(&D)"
        '
        'mnuFilterUser
        '
        Me.mnuFilterUser.Name = "mnuFilterUser"
        Me.mnuFilterUser.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuFilterUser.Size = New System.Drawing.Size(255, 22)
        Me.mnuFilterUser.Text = "フィルタ設定実行（ユーザー）"
        '
        'mnuFilterKyoyu
        '
        Me.mnuFilterKyoyu.Name = "mnuFilterKyoyu"
        Me.mnuFilterKyoyu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnuFilterKyoyu.Size = New System.Drawing.Size(255, 22)
        Me.mnuFilterKyoyu.Text = "フィルタ設定実行（共有）"
        '
        'mnuFindFilterRelease
        '
        Me.mnuFindFilterRelease.Enabled = False
        Me.mnuFindFilterRelease.Image = CType(resources.GetObject("mnuFindFilterRelease.Image"), System.Drawing.Image)
        Me.mnuFindFilterRelease.Name = "mnuFindFilterRelease"
        Me.mnuFindFilterRelease.Size = New System.Drawing.Size(255, 22)
        Me.mnuFindFilterRelease.Text = "フィルタ解除(&U)"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(252, 6)
        '
        'mnuFindSearch
        '
        Me.mnuFindSearch.Name = "mnuFindSearch"
        Me.mnuFindSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFindSearch.Size = New System.Drawing.Size(255, 22)
        Me.mnuFindSearch.Text = "文字列検索(&S)"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(252, 6)
        '
        'mnuFindMaster
        '
        Me.mnuFindMaster.Name = "mnuFindMaster"
        Me.mnuFindMaster.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuFindMaster.Size = New System.Drawing.Size(255, 22)
        Me.mnuFindMaster.Text = "マスタ検索(&M)"
        '
        'mnuTool
        '
        Me.mnuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolUser, Me.tsmLine1, Me.mnuToolNetPathSetup, Me.mnuToolMasterFileSetup, Me.mnuToolRezeptFileSetup, Me.mnuToolSpecialSetup, Me.mnuToolST_FontSize, Me.ToolStripMenuItem11, Me.mnuToolErrorCheck, Me.ToolStripMenuItem20, Me.mnuToolCalc, Me.mnuToolNetPathSetupSC})
        Me.mnuTool.Name = "mnuTool"
        Me.mnuTool.Size = New System.Drawing.Size(66, 19)
        Me.mnuTool.Text = "ツール(&T)"
        '
        'mnuToolUser
        '
        Me.mnuToolUser.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolUserGeneral, Me.mnuToolUserAdmin})
        Me.mnuToolUser.Name = "mnuToolUser"
        Me.mnuToolUser.Size = New System.Drawing.Size(311, 22)
        Me.mnuToolUser.Text = "利用者設定(&U)"
        '
        'mnuToolUserGeneral
        '
        Me.mnuToolUserGeneral.Name = "mnuToolUserGeneral"
        Me.mnuToolUserGeneral.Size = New System.Drawing.Size(122, 22)
        Me.mnuToolUserGeneral.Text = "一般(&U)"
        '
        'mnuToolUserAdmin
        '
        Me.mnuToolUserAdmin.Checked = True
        Me.mnuToolUserAdmin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuToolUserAdmin.Name = "mnuToolUserAdmin"
        Me.mnuToolUserAdmin.Size = New System.Drawing.Size(122, 22)
        Me.mnuToolUserAdmin.Text = "管理者(&A)"
        '
        'tsmLine1
        '
        Me.tsmLine1.Name = "tsmLine1"
        Me.tsmLine1.Size = New System.Drawing.Size(308, 6)
        '
        'mnuToolNetPathSetup
        '
        Me.mnuToolNetPathSetup.Name = "mnuToolNetPathSetup"
        Me.mnuToolNetPathSetup.Size = New System.Drawing.Size(311, 22)
        Me.mnuToolNetPathSetup.Text = "ネットワークフォルダ設定(&N)"
        '
        'mnuToolMasterFileSetup
        '
        Me.mnuToolMasterFileSetup.Name = "mnuToolMasterFileSetup"
        Me.mnuToolMasterFileSetup.Size = New System.Drawing.Size(311, 22)
        Me.mnuToolMasterFileSetup.Text = "基本マスタファイル設定(&M)"
        '
        'mnuToolRezeptFileSetup
        '
        Me.mnuToolRezeptFileSetup.Name = "mnuToolRezeptFileSetup"
        Me.mnuToolRezeptFileSetup.Size = New System.Drawing.Size(311, 22)
        Me.mnuToolRezeptFileSetup.Text = "レセプトファイル設定(&R)"
        '
        'mnuToolSpecialSetup
        '
        Me.mnuToolSpecialSetup.Name = "mnuToolSpecialSetup"
        Me.mnuToolSpecialSetup.Size = New System.Drawing.Size(311, 22)
        Me.mnuToolSpecialSetup.Text = "特殊設定(&S)"
        '
        'mnuToolST_FontSize
        '
        Me.mnuToolST_FontSize.Name = "mnuToolST_FontSize"
        Me.mnuToolST_FontSize.Size = New System.Drawing.Size(311, 22)
        Me.mnuToolST_FontSize.Text = "傷病名欄・摘要欄フォントサイズ(&F)"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(308, 6)
        '
        'mnuToolErrorCheck
        '
        Me.mnuToolErrorCheck.Name = "mnuToolErrorCheck"
        Me.mnuToolErrorCheck.Size = New System.Drawing.Size(311, 22)
        Me.mnuToolErrorCheck.Text = "エラーチェック設定(&E)"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(308, 6)
        '
        'mnuToolCalc
        '
        Me.mnuToolCalc.Image = CType(resources.GetObject("mnuToolCalc.Image"), System.Drawing.Image)
        Me.mnuToolCalc.Name = "mnuToolCalc"
        Me.mnuToolCalc.Size = New System.Drawing.Size(311, 22)
        Me.mnuToolCalc.Text = "電卓(&C)"
        '
        'mnuToolNetPathSetupSC
        '
        Me.mnuToolNetPathSetupSC.Name = "mnuToolNetPathSetupSC"
        Me.mnuToolNetPathSetupSC.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuToolNetPathSetupSC.Size = New System.Drawing.Size(311, 22)
        Me.mnuToolNetPathSetupSC.Text = "ネットワークフォルダ設定ShortCut"
        Me.mnuToolNetPathSetupSC.Visible = False
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpVersion})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(67, 19)
        Me.mnuHelp.Text = "ヘルプ(&H)"
        '
        'mnuHelpVersion
        '
        Me.mnuHelpVersion.Name = "mnuHelpVersion"
        Me.mnuHelpVersion.Size = New System.Drawing.Size(163, 22)
        Me.mnuHelpVersion.Text = "バージョン情報(&A)"
        '
        'cmnuTSyobyo
        '
        Me.cmnuTSyobyo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuTSyobyoCopyCode, Me.cmnuTSyobyoCopyContents, Me.ToolStripMenuItem26, Me.cmnuTSyobyoCopyAllSave})
        Me.cmnuTSyobyo.Name = "cmnuTSyobyo"
        Me.cmnuTSyobyo.Size = New System.Drawing.Size(270, 76)
        '
        'cmnuTSyobyoCopyCode
        '
        Me.cmnuTSyobyoCopyCode.Name = "cmnuTSyobyoCopyCode"
        Me.cmnuTSyobyoCopyCode.Size = New System.Drawing.Size(269, 22)
        Me.cmnuTSyobyoCopyCode.Text = "コードコピー"
        '
        'cmnuTSyobyoCopyContents
        '
        Me.cmnuTSyobyoCopyContents.Name = "cmnuTSyobyoCopyContents"
        Me.cmnuTSyobyoCopyContents.Size = New System.Drawing.Size(269, 22)
        Me.cmnuTSyobyoCopyContents.Text = "傷病名コピー"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(266, 6)
        '
        'cmnuTSyobyoCopyAllSave
        '
        Me.cmnuTSyobyoCopyAllSave.Name = "cmnuTSyobyoCopyAllSave"
        Me.cmnuTSyobyoCopyAllSave.Size = New System.Drawing.Size(269, 22)
        Me.cmnuTSyobyoCopyAllSave.Text = "選択行の内容をすべてファイルへ保存する"
        '
        'cmnuTekiyo
        '
        Me.cmnuTekiyo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuTekiyoCopyCode, Me.cmnuTekiyoCopyContents, Me.ToolStripMenuItem24, Me.cmnuTekiyoCopyAllSave})
        Me.cmnuTekiyo.Name = "ContextMenuStrip1"
        Me.cmnuTekiyo.Size = New System.Drawing.Size(270, 76)
        '
        'cmnuTekiyoCopyCode
        '
        Me.cmnuTekiyoCopyCode.Name = "cmnuTekiyoCopyCode"
        Me.cmnuTekiyoCopyCode.Size = New System.Drawing.Size(269, 22)
        Me.cmnuTekiyoCopyCode.Text = "コードをコピー"
        '
        'cmnuTekiyoCopyContents
        '
        Me.cmnuTekiyoCopyContents.Name = "cmnuTekiyoCopyContents"
        Me.cmnuTekiyoCopyContents.Size = New System.Drawing.Size(269, 22)
        Me.cmnuTekiyoCopyContents.Text = "内容をコピー"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(266, 6)
        '
        'cmnuTekiyoCopyAllSave
        '
        Me.cmnuTekiyoCopyAllSave.Name = "cmnuTekiyoCopyAllSave"
        Me.cmnuTekiyoCopyAllSave.Size = New System.Drawing.Size(269, 22)
        Me.cmnuTekiyoCopyAllSave.Text = "選択行の内容をすべてファイルへ保存する"
        '
        'cmnuSyobyo
        '
        Me.cmnuSyobyo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuSyobyoCopyCode, Me.cmnuSyobyoCopyContents, Me.ToolStripMenuItem25, Me.cmnuSyobyoCopyAllSave})
        Me.cmnuSyobyo.Name = "cmnuSyobyo"
        Me.cmnuSyobyo.Size = New System.Drawing.Size(270, 76)
        '
        'cmnuSyobyoCopyCode
        '
        Me.cmnuSyobyoCopyCode.Name = "cmnuSyobyoCopyCode"
        Me.cmnuSyobyoCopyCode.Size = New System.Drawing.Size(269, 22)
        Me.cmnuSyobyoCopyCode.Text = "コードコピー"
        '
        'cmnuSyobyoCopyContents
        '
        Me.cmnuSyobyoCopyContents.Name = "cmnuSyobyoCopyContents"
        Me.cmnuSyobyoCopyContents.Size = New System.Drawing.Size(269, 22)
        Me.cmnuSyobyoCopyContents.Text = "傷病名コピー"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(266, 6)
        '
        'cmnuSyobyoCopyAllSave
        '
        Me.cmnuSyobyoCopyAllSave.Name = "cmnuSyobyoCopyAllSave"
        Me.cmnuSyobyoCopyAllSave.Size = New System.Drawing.Size(269, 22)
        Me.cmnuSyobyoCopyAllSave.Text = "選択行の内容をすべてファイルへ保存する"
        '
        'timTime
        '
        Me.timTime.Enabled = True
        Me.timTime.Interval = 1000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'tspMain
        '
        Me.tspMain.ContextMenuStrip = Me.cmnuTool
        Me.tspMain.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tspMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.txtKarteNo, Me.ToolStripSeparator2, Me.ToolStripLabel3, Me.txtDispRezeptNow, Me.ToolStripLabel4, Me.txtDispRezeptMax, Me.btnDispRezeptBack, Me.btnDispRezeptNext, Me.ToolStripSeparator1, Me.ToolStripLabel5, Me.cmbDispMeisai, Me.btnDispMeisaiBack, Me.btnDispMeisaiNext, Me.ToolStripSeparator21, Me.btnJyuran, Me.ToolStripSeparator22, Me.btnDPCCoding, Me.ToolStripSeparator3, Me.btnSyokiNikkei, Me.ToolStripSeparator4, Me.ToolStripLabel6, Me.btnRezeptGuide, Me.btnReturnRezeptGuide, Me.ToolStripSeparator5, Me.ToolStripLabel8, Me.btnFilterSet, Me.btnReleaseFilterSet, Me.ToolStripSeparator6, Me.btnDispMemoError})
        Me.tspMain.Location = New System.Drawing.Point(0, 25)
        Me.tspMain.Name = "tspMain"
        Me.tspMain.Size = New System.Drawing.Size(1008, 25)
        Me.tspMain.TabIndex = 4
        Me.tspMain.Text = "ToolStrip1"
        '
        'cmnuTool
        '
        Me.cmnuTool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuFilterUser, Me.cmnuFilterKyoyu})
        Me.cmnuTool.Name = "cmnuTool"
        Me.cmnuTool.Size = New System.Drawing.Size(217, 48)
        '
        'cmnuFilterUser
        '
        Me.cmnuFilterUser.Name = "cmnuFilterUser"
        Me.cmnuFilterUser.Size = New System.Drawing.Size(216, 22)
        Me.cmnuFilterUser.Text = "フィルタ設定実行（ユーザー）"
        '
        'cmnuFilterKyoyu
        '
        Me.cmnuFilterKyoyu.Name = "cmnuFilterKyoyu"
        Me.cmnuFilterKyoyu.Size = New System.Drawing.Size(216, 22)
        Me.cmnuFilterKyoyu.Text = "フィルタ設定実行（共有）"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(47, 22)
        Me.ToolStripLabel2.Text = "ｶﾙﾃ番号"
        '
        'txtKarteNo
        '
        Me.txtKarteNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKarteNo.MaxLength = 20
        Me.txtKarteNo.Name = "txtKarteNo"
        Me.txtKarteNo.Size = New System.Drawing.Size(90, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripLabel3.Text = "表示ﾚｾﾌﾟﾄ"
        '
        'txtDispRezeptNow
        '
        Me.txtDispRezeptNow.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDispRezeptNow.MaxLength = 6
        Me.txtDispRezeptNow.Name = "txtDispRezeptNow"
        Me.txtDispRezeptNow.Size = New System.Drawing.Size(42, 25)
        Me.txtDispRezeptNow.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(11, 22)
        Me.ToolStripLabel4.Text = "/"
        '
        'txtDispRezeptMax
        '
        Me.txtDispRezeptMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtDispRezeptMax.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDispRezeptMax.MaxLength = 6
        Me.txtDispRezeptMax.Name = "txtDispRezeptMax"
        Me.txtDispRezeptMax.ReadOnly = True
        Me.txtDispRezeptMax.Size = New System.Drawing.Size(42, 25)
        Me.txtDispRezeptMax.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDispRezeptBack
        '
        Me.btnDispRezeptBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDispRezeptBack.Image = CType(resources.GetObject("btnDispRezeptBack.Image"), System.Drawing.Image)
        Me.btnDispRezeptBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDispRezeptBack.Name = "btnDispRezeptBack"
        Me.btnDispRezeptBack.Size = New System.Drawing.Size(23, 22)
        Me.btnDispRezeptBack.Text = "←"
        Me.btnDispRezeptBack.ToolTipText = "１つ前のレセプトを表示"
        '
        'btnDispRezeptNext
        '
        Me.btnDispRezeptNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDispRezeptNext.Image = CType(resources.GetObject("btnDispRezeptNext.Image"), System.Drawing.Image)
        Me.btnDispRezeptNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDispRezeptNext.Name = "btnDispRezeptNext"
        Me.btnDispRezeptNext.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.btnDispRezeptNext.Size = New System.Drawing.Size(23, 22)
        Me.btnDispRezeptNext.Text = "→"
        Me.btnDispRezeptNext.ToolTipText = "次のレセプトを表示"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripLabel5.Text = "明細"
        '
        'cmbDispMeisai
        '
        Me.cmbDispMeisai.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDispMeisai.Enabled = False
        Me.cmbDispMeisai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDispMeisai.MaxDropDownItems = 20
        Me.cmbDispMeisai.Name = "cmbDispMeisai"
        Me.cmbDispMeisai.Size = New System.Drawing.Size(116, 25)
        '
        'btnDispMeisaiBack
        '
        Me.btnDispMeisaiBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDispMeisaiBack.Enabled = False
        Me.btnDispMeisaiBack.Image = CType(resources.GetObject("btnDispMeisaiBack.Image"), System.Drawing.Image)
        Me.btnDispMeisaiBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDispMeisaiBack.Name = "btnDispMeisaiBack"
        Me.btnDispMeisaiBack.Size = New System.Drawing.Size(23, 22)
        Me.btnDispMeisaiBack.Text = "←"
        Me.btnDispMeisaiBack.ToolTipText = "１つ前の明細を表示（ＤＰＣのみ）"
        '
        'btnDispMeisaiNext
        '
        Me.btnDispMeisaiNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDispMeisaiNext.Enabled = False
        Me.btnDispMeisaiNext.Image = CType(resources.GetObject("btnDispMeisaiNext.Image"), System.Drawing.Image)
        Me.btnDispMeisaiNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDispMeisaiNext.Name = "btnDispMeisaiNext"
        Me.btnDispMeisaiNext.Size = New System.Drawing.Size(23, 22)
        Me.btnDispMeisaiNext.Text = "→"
        Me.btnDispMeisaiNext.ToolTipText = "次の明細を表示（ＤＰＣのみ）"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 25)
        '
        'btnJyuran
        '
        Me.btnJyuran.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnJyuran.Image = CType(resources.GetObject("btnJyuran.Image"), System.Drawing.Image)
        Me.btnJyuran.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnJyuran.Name = "btnJyuran"
        Me.btnJyuran.Size = New System.Drawing.Size(33, 22)
        Me.btnJyuran.Text = "縦覧"
        Me.btnJyuran.ToolTipText = "縦覧点検モードへ変更すると、最新の請求年月以外のレセプトは参照用となり、点検時はスキップされます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その他のレセプトを参照する場合は、他請求の「" & _
            "参照」ボタンをクリックして過去の請求レセプトを参照します。"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 25)
        '
        'btnDPCCoding
        '
        Me.btnDPCCoding.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnDPCCoding.Image = CType(resources.GetObject("btnDPCCoding.Image"), System.Drawing.Image)
        Me.btnDPCCoding.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDPCCoding.Name = "btnDPCCoding"
        Me.btnDPCCoding.Size = New System.Drawing.Size(27, 22)
        Me.btnDPCCoding.Text = "DPC"
        Me.btnDPCCoding.ToolTipText = "ＤＰＣコーディングデータを摘要欄に表示する"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnSyokiNikkei
        '
        Me.btnSyokiNikkei.BackColor = System.Drawing.SystemColors.Control
        Me.btnSyokiNikkei.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnSyokiNikkei.Enabled = False
        Me.btnSyokiNikkei.Image = CType(resources.GetObject("btnSyokiNikkei.Image"), System.Drawing.Image)
        Me.btnSyokiNikkei.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSyokiNikkei.Name = "btnSyokiNikkei"
        Me.btnSyokiNikkei.Size = New System.Drawing.Size(57, 22)
        Me.btnSyokiNikkei.Text = "日計詳記"
        Me.btnSyokiNikkei.ToolTipText = "症状詳記と日計表を表示"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(41, 22)
        Me.ToolStripLabel6.Text = "他請求"
        '
        'btnRezeptGuide
        '
        Me.btnRezeptGuide.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnRezeptGuide.Enabled = False
        Me.btnRezeptGuide.Image = CType(resources.GetObject("btnRezeptGuide.Image"), System.Drawing.Image)
        Me.btnRezeptGuide.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRezeptGuide.Name = "btnRezeptGuide"
        Me.btnRezeptGuide.Size = New System.Drawing.Size(33, 22)
        Me.btnRezeptGuide.Text = "参照"
        Me.btnRezeptGuide.ToolTipText = "表示中の患者さんのレセプトが他にもあれば参照することが出来ます。"
        '
        'btnReturnRezeptGuide
        '
        Me.btnReturnRezeptGuide.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnReturnRezeptGuide.Enabled = False
        Me.btnReturnRezeptGuide.Image = CType(resources.GetObject("btnReturnRezeptGuide.Image"), System.Drawing.Image)
        Me.btnReturnRezeptGuide.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReturnRezeptGuide.Name = "btnReturnRezeptGuide"
        Me.btnReturnRezeptGuide.Size = New System.Drawing.Size(33, 22)
        Me.btnReturnRezeptGuide.Text = "復帰"
        Me.btnReturnRezeptGuide.ToolTipText = "参照した場合、参照モードになっています。復帰ボタンをクリックすると元のレセプトに戻ります。"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripLabel8.Text = "ﾌｨﾙﾀ"
        '
        'btnFilterSet
        '
        Me.btnFilterSet.Enabled = False
        Me.btnFilterSet.Image = CType(resources.GetObject("btnFilterSet.Image"), System.Drawing.Image)
        Me.btnFilterSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFilterSet.Name = "btnFilterSet"
        Me.btnFilterSet.Size = New System.Drawing.Size(49, 22)
        Me.btnFilterSet.Text = "設定"
        Me.btnFilterSet.ToolTipText = "フィルタを設定して、必要なレセプトだけを表示することが出来ます。"
        '
        'btnReleaseFilterSet
        '
        Me.btnReleaseFilterSet.Enabled = False
        Me.btnReleaseFilterSet.Image = CType(resources.GetObject("btnReleaseFilterSet.Image"), System.Drawing.Image)
        Me.btnReleaseFilterSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReleaseFilterSet.Name = "btnReleaseFilterSet"
        Me.btnReleaseFilterSet.Size = New System.Drawing.Size(49, 22)
        Me.btnReleaseFilterSet.Text = "解除"
        Me.btnReleaseFilterSet.ToolTipText = "フィルタを解除し、すべてのレセプトを表示可能にします。"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnDispMemoError
        '
        Me.btnDispMemoError.Checked = True
        Me.btnDispMemoError.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnDispMemoError.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnDispMemoError.Image = CType(resources.GetObject("btnDispMemoError.Image"), System.Drawing.Image)
        Me.btnDispMemoError.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDispMemoError.Name = "btnDispMemoError"
        Me.btnDispMemoError.Size = New System.Drawing.Size(45, 22)
        Me.btnDispMemoError.Text = "ﾒﾓ･ｴﾗｰ"
        Me.btnDispMemoError.ToolTipText = "メモ欄とエラー内容欄を表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "エラーチェック機能が有効になっている場合、エラーの内容を表示しながらレセプトを確認することが出来ます。"
        '
        'tspJyuran
        '
        Me.tspJyuran.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.tspJyuran.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tspJyuran.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator7})
        Me.tspJyuran.Location = New System.Drawing.Point(0, 49)
        Me.tspJyuran.Name = "tspJyuran"
        Me.tspJyuran.Size = New System.Drawing.Size(1008, 25)
        Me.tspJyuran.TabIndex = 8
        Me.tspJyuran.Text = "ToolStrip2"
        Me.tspJyuran.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripLabel1.Text = "縦覧点検"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'tspHoubetu
        '
        Me.tspHoubetu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tspHoubetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tspHoubetu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel7, Me.ToolStripSeparator8, Me.tsbDisp11, Me.ToolStripSeparator10, Me.tsbDisp13, Me.ToolStripSeparator11, Me.tsbDisp14, Me.ToolStripSeparator12, Me.tsbDisp20, Me.ToolStripSeparator13, Me.tsbDisp30, Me.ToolStripSeparator14, Me.tsbDisp40, Me.ToolStripSeparator15, Me.tsbDisp50, Me.ToolStripSeparator16, Me.tsbDisp60, Me.ToolStripSeparator17, Me.tsbDisp70, Me.ToolStripSeparator18, Me.tsbDisp80, Me.ToolStripSeparator19, Me.tsbDisp90, Me.ToolStripSeparator20, Me.tsbDisp97, Me.ToolStripSeparator9, Me.tsbDispReleaseAll})
        Me.tspHoubetu.Location = New System.Drawing.Point(0, 49)
        Me.tspHoubetu.Name = "tspHoubetu"
        Me.tspHoubetu.Size = New System.Drawing.Size(1008, 25)
        Me.tspHoubetu.TabIndex = 9
        Me.tspHoubetu.Text = "ToolStrip1"
        Me.tspHoubetu.Visible = False
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripLabel7.ForeColor = System.Drawing.Color.Purple
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(74, 22)
        Me.ToolStripLabel7.Text = "表示診療区分"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp11
        '
        Me.tsbDisp11.Checked = True
        Me.tsbDisp11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp11.Image = CType(resources.GetObject("tsbDisp11.Image"), System.Drawing.Image)
        Me.tsbDisp11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp11.Name = "tsbDisp11"
        Me.tsbDisp11.Size = New System.Drawing.Size(81, 22)
        Me.tsbDisp11.Text = "11･12 初再診"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp13
        '
        Me.tsbDisp13.Checked = True
        Me.tsbDisp13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp13.Image = CType(resources.GetObject("tsbDisp13.Image"), System.Drawing.Image)
        Me.tsbDisp13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp13.Name = "tsbDisp13"
        Me.tsbDisp13.Size = New System.Drawing.Size(75, 22)
        Me.tsbDisp13.Text = "13 医学管理"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp14
        '
        Me.tsbDisp14.Checked = True
        Me.tsbDisp14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp14.Image = CType(resources.GetObject("tsbDisp14.Image"), System.Drawing.Image)
        Me.tsbDisp14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp14.Name = "tsbDisp14"
        Me.tsbDisp14.Size = New System.Drawing.Size(51, 22)
        Me.tsbDisp14.Text = "14 在宅"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp20
        '
        Me.tsbDisp20.Checked = True
        Me.tsbDisp20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp20.Image = CType(resources.GetObject("tsbDisp20.Image"), System.Drawing.Image)
        Me.tsbDisp20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp20.Name = "tsbDisp20"
        Me.tsbDisp20.Size = New System.Drawing.Size(51, 22)
        Me.tsbDisp20.Text = "20 投薬"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp30
        '
        Me.tsbDisp30.Checked = True
        Me.tsbDisp30.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp30.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp30.Image = CType(resources.GetObject("tsbDisp30.Image"), System.Drawing.Image)
        Me.tsbDisp30.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp30.Name = "tsbDisp30"
        Me.tsbDisp30.Size = New System.Drawing.Size(51, 22)
        Me.tsbDisp30.Text = "30 注射"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp40
        '
        Me.tsbDisp40.Checked = True
        Me.tsbDisp40.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp40.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp40.Image = CType(resources.GetObject("tsbDisp40.Image"), System.Drawing.Image)
        Me.tsbDisp40.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp40.Name = "tsbDisp40"
        Me.tsbDisp40.Size = New System.Drawing.Size(51, 22)
        Me.tsbDisp40.Text = "40 処置"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp50
        '
        Me.tsbDisp50.Checked = True
        Me.tsbDisp50.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp50.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp50.Image = CType(resources.GetObject("tsbDisp50.Image"), System.Drawing.Image)
        Me.tsbDisp50.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp50.Name = "tsbDisp50"
        Me.tsbDisp50.Size = New System.Drawing.Size(87, 22)
        Me.tsbDisp50.Text = "50 手術・麻酔"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp60
        '
        Me.tsbDisp60.Checked = True
        Me.tsbDisp60.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp60.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp60.Image = CType(resources.GetObject("tsbDisp60.Image"), System.Drawing.Image)
        Me.tsbDisp60.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp60.Name = "tsbDisp60"
        Me.tsbDisp60.Size = New System.Drawing.Size(51, 22)
        Me.tsbDisp60.Text = "60 検査"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp70
        '
        Me.tsbDisp70.Checked = True
        Me.tsbDisp70.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp70.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp70.Image = CType(resources.GetObject("tsbDisp70.Image"), System.Drawing.Image)
        Me.tsbDisp70.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp70.Name = "tsbDisp70"
        Me.tsbDisp70.Size = New System.Drawing.Size(75, 22)
        Me.tsbDisp70.Text = "70 画像診断"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp80
        '
        Me.tsbDisp80.Checked = True
        Me.tsbDisp80.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp80.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp80.Image = CType(resources.GetObject("tsbDisp80.Image"), System.Drawing.Image)
        Me.tsbDisp80.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp80.Name = "tsbDisp80"
        Me.tsbDisp80.Size = New System.Drawing.Size(63, 22)
        Me.tsbDisp80.Text = "80 その他"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp90
        '
        Me.tsbDisp90.Checked = True
        Me.tsbDisp90.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp90.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp90.Image = CType(resources.GetObject("tsbDisp90.Image"), System.Drawing.Image)
        Me.tsbDisp90.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp90.Name = "tsbDisp90"
        Me.tsbDisp90.Size = New System.Drawing.Size(51, 22)
        Me.tsbDisp90.Text = "90 入院"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDisp97
        '
        Me.tsbDisp97.Checked = True
        Me.tsbDisp97.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDisp97.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisp97.Image = CType(resources.GetObject("tsbDisp97.Image"), System.Drawing.Image)
        Me.tsbDisp97.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisp97.Name = "tsbDisp97"
        Me.tsbDisp97.Size = New System.Drawing.Size(81, 22)
        Me.tsbDisp97.Text = "97 食事･生活"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDispReleaseAll
        '
        Me.tsbDispReleaseAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDispReleaseAll.Image = CType(resources.GetObject("tsbDispReleaseAll.Image"), System.Drawing.Image)
        Me.tsbDispReleaseAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDispReleaseAll.Name = "tsbDispReleaseAll"
        Me.tsbDispReleaseAll.Size = New System.Drawing.Size(69, 22)
        Me.tsbDispReleaseAll.Text = "すべて解除"
        '
        'stsStatusBar
        '
        Me.stsStatusBar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.stsStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stsProcess, Me.stsStatusStr, Me.stsTime})
        Me.stsStatusBar.Location = New System.Drawing.Point(0, 688)
        Me.stsStatusBar.MinimumSize = New System.Drawing.Size(0, 26)
        Me.stsStatusBar.Name = "stsStatusBar"
        Me.stsStatusBar.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.stsStatusBar.Size = New System.Drawing.Size(1008, 26)
        Me.stsStatusBar.TabIndex = 10
        Me.stsStatusBar.Text = "StatusStrip1"
        '
        'stsProcess
        '
        Me.stsProcess.Name = "stsProcess"
        Me.stsProcess.Size = New System.Drawing.Size(150, 20)
        Me.stsProcess.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'stsStatusStr
        '
        Me.stsStatusStr.AutoSize = False
        Me.stsStatusStr.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsStatusStr.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stsStatusStr.Name = "stsStatusStr"
        Me.stsStatusStr.Size = New System.Drawing.Size(780, 21)
        Me.stsStatusStr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stsTime
        '
        Me.stsTime.AutoSize = False
        Me.stsTime.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsTime.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stsTime.Name = "stsTime"
        Me.stsTime.Size = New System.Drawing.Size(60, 21)
        Me.stsTime.Text = "24:00"
        '
        'pnlFunctionGuide
        '
        Me.pnlFunctionGuide.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlFunctionGuide.Controls.Add(Me.lblSyokiNikkei)
        Me.pnlFunctionGuide.Controls.Add(Me.lblTRanAjust)
        Me.pnlFunctionGuide.Controls.Add(Me.lblTRanRezeCode)
        Me.pnlFunctionGuide.Controls.Add(Me.lblTRanHutan)
        Me.pnlFunctionGuide.Controls.Add(Me.lblMemoranMask)
        Me.pnlFunctionGuide.Controls.Add(Me.lblRyoyoKyuhuranMask)
        Me.pnlFunctionGuide.Controls.Add(Me.lblSyobyoranMask)
        Me.pnlFunctionGuide.Controls.Add(Me.lblTRanChange)
        Me.pnlFunctionGuide.Controls.Add(Me.lblRezeptNext)
        Me.pnlFunctionGuide.Controls.Add(Me.lblMeisaiNext)
        Me.pnlFunctionGuide.Controls.Add(Me.lblMeisaiBack)
        Me.pnlFunctionGuide.Controls.Add(Me.lblRezeptBack)
        Me.pnlFunctionGuide.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFunctionGuide.Location = New System.Drawing.Point(0, 666)
        Me.pnlFunctionGuide.Name = "pnlFunctionGuide"
        Me.pnlFunctionGuide.Size = New System.Drawing.Size(1008, 22)
        Me.pnlFunctionGuide.TabIndex = 11
        '
        'lblSyokiNikkei
        '
        Me.lblSyokiNikkei.BackColor = System.Drawing.SystemColors.Window
        Me.lblSyokiNikkei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSyokiNikkei.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyokiNikkei.Location = New System.Drawing.Point(920, 4)
        Me.lblSyokiNikkei.Name = "lblSyokiNikkei"
        Me.lblSyokiNikkei.Size = New System.Drawing.Size(75, 20)
        Me.lblSyokiNikkei.TabIndex = 11
        Me.lblSyokiNikkei.Text = "日計表・詳記"
        Me.lblSyokiNikkei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTRanAjust
        '
        Me.lblTRanAjust.BackColor = System.Drawing.SystemColors.Window
        Me.lblTRanAjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTRanAjust.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTRanAjust.Location = New System.Drawing.Point(840, 4)
        Me.lblTRanAjust.Name = "lblTRanAjust"
        Me.lblTRanAjust.Size = New System.Drawing.Size(75, 20)
        Me.lblTRanAjust.TabIndex = 10
        Me.lblTRanAjust.Text = "幅調整"
        Me.lblTRanAjust.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTRanRezeCode
        '
        Me.lblTRanRezeCode.BackColor = System.Drawing.SystemColors.Window
        Me.lblTRanRezeCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTRanRezeCode.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTRanRezeCode.Location = New System.Drawing.Point(759, 4)
        Me.lblTRanRezeCode.Name = "lblTRanRezeCode"
        Me.lblTRanRezeCode.Size = New System.Drawing.Size(75, 20)
        Me.lblTRanRezeCode.TabIndex = 9
        Me.lblTRanRezeCode.Text = "レセ電コード"
        Me.lblTRanRezeCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTRanHutan
        '
        Me.lblTRanHutan.BackColor = System.Drawing.SystemColors.Window
        Me.lblTRanHutan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTRanHutan.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTRanHutan.Location = New System.Drawing.Point(680, 4)
        Me.lblTRanHutan.Name = "lblTRanHutan"
        Me.lblTRanHutan.Size = New System.Drawing.Size(75, 20)
        Me.lblTRanHutan.TabIndex = 8
        Me.lblTRanHutan.Text = "負担区分"
        Me.lblTRanHutan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMemoranMask
        '
        Me.lblMemoranMask.BackColor = System.Drawing.SystemColors.Window
        Me.lblMemoranMask.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMemoranMask.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemoranMask.Location = New System.Drawing.Point(588, 4)
        Me.lblMemoranMask.Name = "lblMemoranMask"
        Me.lblMemoranMask.Size = New System.Drawing.Size(75, 20)
        Me.lblMemoranMask.TabIndex = 7
        Me.lblMemoranMask.Text = "メモ・エラー"
        Me.lblMemoranMask.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRyoyoKyuhuranMask
        '
        Me.lblRyoyoKyuhuranMask.BackColor = System.Drawing.SystemColors.Window
        Me.lblRyoyoKyuhuranMask.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRyoyoKyuhuranMask.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRyoyoKyuhuranMask.Location = New System.Drawing.Point(507, 4)
        Me.lblRyoyoKyuhuranMask.Name = "lblRyoyoKyuhuranMask"
        Me.lblRyoyoKyuhuranMask.Size = New System.Drawing.Size(75, 20)
        Me.lblRyoyoKyuhuranMask.TabIndex = 6
        Me.lblRyoyoKyuhuranMask.Text = "給付・食事欄"
        Me.lblRyoyoKyuhuranMask.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSyobyoranMask
        '
        Me.lblSyobyoranMask.BackColor = System.Drawing.SystemColors.Window
        Me.lblSyobyoranMask.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSyobyoranMask.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyobyoranMask.Location = New System.Drawing.Point(428, 4)
        Me.lblSyobyoranMask.Name = "lblSyobyoranMask"
        Me.lblSyobyoranMask.Size = New System.Drawing.Size(75, 20)
        Me.lblSyobyoranMask.TabIndex = 5
        Me.lblSyobyoranMask.Text = "傷病名欄"
        Me.lblSyobyoranMask.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTRanChange
        '
        Me.lblTRanChange.BackColor = System.Drawing.SystemColors.Window
        Me.lblTRanChange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTRanChange.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTRanChange.Location = New System.Drawing.Point(348, 4)
        Me.lblTRanChange.Name = "lblTRanChange"
        Me.lblTRanChange.Size = New System.Drawing.Size(75, 20)
        Me.lblTRanChange.TabIndex = 4
        Me.lblTRanChange.Text = "点数欄･病名"
        Me.lblTRanChange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRezeptNext
        '
        Me.lblRezeptNext.BackColor = System.Drawing.SystemColors.Window
        Me.lblRezeptNext.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRezeptNext.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRezeptNext.Location = New System.Drawing.Point(255, 4)
        Me.lblRezeptNext.Name = "lblRezeptNext"
        Me.lblRezeptNext.Size = New System.Drawing.Size(75, 20)
        Me.lblRezeptNext.TabIndex = 3
        Me.lblRezeptNext.Text = "次のレセプト"
        Me.lblRezeptNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMeisaiNext
        '
        Me.lblMeisaiNext.BackColor = System.Drawing.SystemColors.Window
        Me.lblMeisaiNext.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMeisaiNext.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMeisaiNext.Location = New System.Drawing.Point(176, 4)
        Me.lblMeisaiNext.Name = "lblMeisaiNext"
        Me.lblMeisaiNext.Size = New System.Drawing.Size(75, 20)
        Me.lblMeisaiNext.TabIndex = 2
        Me.lblMeisaiNext.Text = "次の明細"
        Me.lblMeisaiNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMeisaiBack
        '
        Me.lblMeisaiBack.BackColor = System.Drawing.SystemColors.Window
        Me.lblMeisaiBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMeisaiBack.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMeisaiBack.Location = New System.Drawing.Point(96, 4)
        Me.lblMeisaiBack.Name = "lblMeisaiBack"
        Me.lblMeisaiBack.Size = New System.Drawing.Size(75, 20)
        Me.lblMeisaiBack.TabIndex = 1
        Me.lblMeisaiBack.Text = "前の明細"
        Me.lblMeisaiBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRezeptBack
        '
        Me.lblRezeptBack.BackColor = System.Drawing.SystemColors.Window
        Me.lblRezeptBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRezeptBack.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRezeptBack.Location = New System.Drawing.Point(16, 4)
        Me.lblRezeptBack.Name = "lblRezeptBack"
        Me.lblRezeptBack.Size = New System.Drawing.Size(75, 20)
        Me.lblRezeptBack.TabIndex = 0
        Me.lblRezeptBack.Text = "前のレセプト"
        Me.lblRezeptBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTenkenKekkaArea
        '
        Me.pnlTenkenKekkaArea.BackColor = System.Drawing.Color.White
        Me.pnlTenkenKekkaArea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTenkenKekkaArea.Controls.Add(Me.lsvTenkenKekka)
        Me.pnlTenkenKekkaArea.Controls.Add(Me.pnlTenkenKekkaMain)
        Me.pnlTenkenKekkaArea.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTenkenKekkaArea.Location = New System.Drawing.Point(0, 642)
        Me.pnlTenkenKekkaArea.MinimumSize = New System.Drawing.Size(0, 24)
        Me.pnlTenkenKekkaArea.Name = "pnlTenkenKekkaArea"
        Me.pnlTenkenKekkaArea.Size = New System.Drawing.Size(1008, 24)
        Me.pnlTenkenKekkaArea.TabIndex = 12
        '
        'lsvTenkenKekka
        '
        Me.lsvTenkenKekka.BackColor = System.Drawing.Color.White
        Me.lsvTenkenKekka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvTenkenKekka.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lsvTenkenKekka.FullRowSelect = True
        Me.lsvTenkenKekka.GridLines = True
        Me.lsvTenkenKekka.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvTenkenKekka.HideSelection = False
        Me.lsvTenkenKekka.Location = New System.Drawing.Point(0, 25)
        Me.lsvTenkenKekka.Name = "lsvTenkenKekka"
        Me.lsvTenkenKekka.Size = New System.Drawing.Size(1004, 0)
        Me.lsvTenkenKekka.TabIndex = 11
        Me.lsvTenkenKekka.UseCompatibleStateImageBehavior = False
        Me.lsvTenkenKekka.View = System.Windows.Forms.View.Details
        '
        'pnlTenkenKekkaMain
        '
        Me.pnlTenkenKekkaMain.Controls.Add(Me.Panel63)
        Me.pnlTenkenKekkaMain.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlTenkenKekkaMain.Controls.Add(Me.lblTenkenSoftName)
        Me.pnlTenkenKekkaMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTenkenKekkaMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlTenkenKekkaMain.Name = "pnlTenkenKekkaMain"
        Me.pnlTenkenKekkaMain.Size = New System.Drawing.Size(1004, 25)
        Me.pnlTenkenKekkaMain.TabIndex = 0
        '
        'Panel63
        '
        Me.Panel63.Controls.Add(Me.rdiTenkenAreaNotAutoAjust)
        Me.Panel63.Controls.Add(Me.rdiTenkenAreaAutoAjust)
        Me.Panel63.Controls.Add(Me.Label4)
        Me.Panel63.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel63.Location = New System.Drawing.Point(636, 0)
        Me.Panel63.Name = "Panel63"
        Me.Panel63.Size = New System.Drawing.Size(192, 25)
        Me.Panel63.TabIndex = 2
        '
        'rdiTenkenAreaNotAutoAjust
        '
        Me.rdiTenkenAreaNotAutoAjust.AutoSize = True
        Me.rdiTenkenAreaNotAutoAjust.Location = New System.Drawing.Point(124, 4)
        Me.rdiTenkenAreaNotAutoAjust.Name = "rdiTenkenAreaNotAutoAjust"
        Me.rdiTenkenAreaNotAutoAjust.Size = New System.Drawing.Size(59, 16)
        Me.rdiTenkenAreaNotAutoAjust.TabIndex = 4
        Me.rdiTenkenAreaNotAutoAjust.TabStop = True
        Me.rdiTenkenAreaNotAutoAjust.Text = "しない"
        Me.rdiTenkenAreaNotAutoAjust.UseVisualStyleBackColor = True
        '
        'rdiTenkenAreaAutoAjust
        '
        Me.rdiTenkenAreaAutoAjust.AutoSize = True
        Me.rdiTenkenAreaAutoAjust.Location = New System.Drawing.Point(72, 4)
        Me.rdiTenkenAreaAutoAjust.Name = "rdiTenkenAreaAutoAjust"
        Me.rdiTenkenAreaAutoAjust.Size = New System.Drawing.Size(47, 16)
        Me.rdiTenkenAreaAutoAjust.TabIndex = 3
        Me.rdiTenkenAreaAutoAjust.TabStop = True
        Me.rdiTenkenAreaAutoAjust.Text = "する"
        Me.rdiTenkenAreaAutoAjust.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 25)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "自動幅調整"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.76033!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.23967!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmbTenkenAreaSize, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnTenkenKekkaDisplay, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(828, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(176, 25)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'cmbTenkenAreaSize
        '
        Me.cmbTenkenAreaSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTenkenAreaSize.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTenkenAreaSize.FormattingEnabled = True
        Me.cmbTenkenAreaSize.Items.AddRange(New Object() {"最大", "大", "中", "小"})
        Me.cmbTenkenAreaSize.Location = New System.Drawing.Point(62, 3)
        Me.cmbTenkenAreaSize.Name = "cmbTenkenAreaSize"
        Me.cmbTenkenAreaSize.Size = New System.Drawing.Size(56, 19)
        Me.cmbTenkenAreaSize.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 25)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "表示領域"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTenkenKekkaDisplay
        '
        Me.btnTenkenKekkaDisplay.Location = New System.Drawing.Point(124, 3)
        Me.btnTenkenKekkaDisplay.Name = "btnTenkenKekkaDisplay"
        Me.btnTenkenKekkaDisplay.Size = New System.Drawing.Size(48, 19)
        Me.btnTenkenKekkaDisplay.TabIndex = 3
        Me.btnTenkenKekkaDisplay.Text = "表示"
        Me.btnTenkenKekkaDisplay.UseVisualStyleBackColor = True
        '
        'lblTenkenSoftName
        '
        Me.lblTenkenSoftName.Location = New System.Drawing.Point(4, 4)
        Me.lblTenkenSoftName.Name = "lblTenkenSoftName"
        Me.lblTenkenSoftName.Size = New System.Drawing.Size(444, 18)
        Me.lblTenkenSoftName.TabIndex = 0
        Me.lblTenkenSoftName.Text = "○○ソフト　点検結果"
        Me.lblTenkenSoftName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTensu
        '
        Me.pnlTensu.Controls.Add(Me.pnlTLeftMain)
        Me.pnlTensu.Controls.Add(Me.pnlTenranChange)
        Me.pnlTensu.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTensu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlTensu.Location = New System.Drawing.Point(0, 50)
        Me.pnlTensu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTensu.Name = "pnlTensu"
        Me.pnlTensu.Size = New System.Drawing.Size(387, 592)
        Me.pnlTensu.TabIndex = 14
        '
        'pnlTLeftMain
        '
        Me.pnlTLeftMain.Controls.Add(Me.pnlTNyuin)
        Me.pnlTLeftMain.Controls.Add(Me.pnlTGairai)
        Me.pnlTLeftMain.Controls.Add(Me.pnlTDPCKiso)
        Me.pnlTLeftMain.Controls.Add(Me.pnlTSyobyo)
        Me.pnlTLeftMain.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

End Class
