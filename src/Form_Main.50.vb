' Writes one CSV file listing every receipt that matches each of several filter setting files the
' user picks. Each chosen .fst file is loaded, run through FilterSetRun, and then the matching
' receipts are walked one by one with DispRezeptNoCheck, producing rows for each entry of
' cmbDispMeisai. Row values come from RezeptInfo, RezeptData, FilterData, FilterDataComment, the
' master tables and the labels on this form, so the form's display state is changed during the
' run. The flags TenkenKekkaStop and FilterBatFlag are raised for the whole run and lowered again
' on both the success and the error path. At the end the filter is cleared, every receipt's column
' 4 is reset, and the receipt and tab shown before the run are shown again.
Option Strict Off
Option Explicit On
Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form
	
	'********************************************************************************
	'　機能：レセプトフィルタリストを一括保存する
	'　戻値：なし
	'　機能説明：フィルタを指定し、一括で該当するフィルタ内容をファイルに
	'　　　　　　書き込む。
	'********************************************************************************
	Private Sub mnuFileFilterListBatchSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileFilterListBatchSave.Click
        ' Zero-based row index into RezeptInfo, always Cnt - 1; it keeps the last value reached,
        ' so the error message in Catch can report which receipt failed.
        Dim RezeptNOCnt As Integer                  'レセプトの配列番号を作る用
        ' Holds every path chosen in the multi-select open dialog; the outer For loop reads, runs
        ' and lists each one in turn into the same output file.
        Dim FilterLISTBAT_PW_File() As String       'フィルタ条件の設定ファイルパス
        Dim FilterLISTBAT_OUTFile As String         'フィルタの結果が書き込まれるファイル
        Dim FilterLISTBAT_Item As String            '出力する行（項目名・レコード）
        ' Counts data rows only, never the header; if it is still zero at the end, the output file
        ' is deleted instead of reported.
        Dim FilterLISTBAT_Item_Count As Integer    '出力された項目数
        ' Receipt number from DispRezeptNoCheck, which is 1-based here, with 0 meaning no further
        ' matching receipt.
        Dim Cnt As Integer
        Dim AoiFileCnt As Integer                   '処理中のフィルタ設定ファイル番号

        'レセプトが読み込まれていないとエラーログを退避できないためチェック
        If RezeptMax = 0 Then
            ' RezeptMax of zero means no receipt file is loaded, so there is nothing to filter and
            ' nothing to restore afterwards.
            MsgBox("レセプトファイルが開かれていません。", MsgBoxStyle.Exclamation, "フィルタリスト一括保存")
            Exit Sub
        End If

        'もし登録者名が入力されていなければ入力画面を表示し入力させる
        MemoGet()

        ' Once the Try block starts, the code has no way to stop early, so this confirmation is
        ' the last point at which the user can back out.
        If MsgBox("フィルタリストの一括保存は時間がかかります。" & vbCrLf & _
                  "処理を中断することは出来ませんが、開始してもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "フィルタリスト一括保存") = MsgBoxResult.No Then
            Exit Sub
        End If

        '参照モードの場合一旦参照モードを終了するか聞く
        If RezeptInfo(0, 33) <> "" Then
            ' A non-empty RezeptInfo(0, 33) is treated as reference mode; the batch will not run
            ' unless the user agrees to leave it.
            If MsgBox("現在参照モードですが、フィルタリストの一括保存を実行するために、" & _
                      "参照モードを終了する必要があります。" & vbCrLf & _
                      "参照モードを終了しますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "フィルタリスト一括保存") = MsgBoxResult.No Then
                Exit Sub
            Else
                ' Leaving reference mode clears it and reloads CheckRezeptNo on the first tab, so
                ' the saved wDispRezeptNo taken below points at that receipt.
                SansyoInfoClear()
                DispRezeptNo = CheckRezeptNo
                txtDispRezeptNow.Text = CStr(CheckRezeptNo)
                GetMeisai(CheckRezeptNo, DispRezeptContentsBakNo)
            End If
        End If

        'フィルタモードでフィルタ解除していない場合、フィルタを解除するか聞く
        If btnReleaseFilterSet.Enabled = True Then
            ' The batch ends with FilterClear, so any filter active now is not reapplied
            ' afterwards; the user is warned about this first.
            If MsgBox("現在設定されているフィルタが解除されますが、処理を継続しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "フィルタリスト一括保存") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        'フィルタ条件の設定ファイルを指定
        With OpenFileDialog1
            .AddExtension = True
            .CheckFileExists = True
            .DefaultExt = "fst"
            .Filter = "フィルタ設定ファイル(*.fst)|*.fst"
            .FilterIndex = 1
            ' Several .fst files may be chosen; each adds its own block of rows to one shared CSV,
            ' and FilterName in every row tells the blocks apart.
            .Multiselect = True
            ' A configured shared filter folder takes priority; the user's own folder is used only
            ' when SharedFilterFolder is empty.
            If SharedFilterFolder <> "" Then
                .InitialDirectory = SharedFilterFolder
            Else
                .InitialDirectory = UserFilterFolder
            End If
            .Title = "フィルタ条件の設定ファイルを選択してください"
            .FileName = ""

            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' FileNames returns every selected path, so the array is never empty once the dialog
            ' was confirmed.
            FilterLISTBAT_PW_File = .FileNames
        End With
        ' Only the first selected path is checked again here; CheckFileExists on the dialog
        ' already refuses names that do not exist.
        If Not FileIO.FileSystem.FileExists(Trim(FilterLISTBAT_PW_File(0))) Then
            MsgBox("処理を中止します。", MsgBoxStyle.Information, "フィルタリスト一括保存")
            Exit Sub
        End If

        'フィルタ結果を書き込むファイルを指定
        FilterLISTBAT_OUTFile = ""
        With SaveFileDialog1
            .AddExtension = True            '拡張子を自動的に付加する
            .Filter = "カンマ区切り形式(*.csv)|*.csv"
            .FilterIndex = 0
            .InitialDirectory = SFD_RezeptListFolder
            ' The dialog asks before overwriting; FileOpen in Output mode below then truncates the
            ' chosen file.
            .OverwritePrompt = True
            .FileName = ""
            .Title = "フィルタリストを保存するファイルを指定してください"

            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            FilterLISTBAT_OUTFile = .FileName
        End With
        ' A blank name after trimming stops the run before any file is opened.
        If Trim(FilterLISTBAT_OUTFile) = "" Then
            MsgBox("処理を中止します。", MsgBoxStyle.Information, "フィルタリスト一括保存")
            Exit Sub
        End If
        'ファイル種別（拡張子）がUKEの場合は処理を中止する
        If Strings.Right(Trim(LCase(FilterLISTBAT_OUTFile)), 3) = "uke" Then
            ' The test above trims and lowercases the path and takes its last three characters, so
            ' "list.UKE" gives "uke" and is refused, because the output must not replace a receipt
            ' file.
            MsgBox("ファイルの種類（拡張子）がＵＫＥのファイルには書き込めません。", MsgBoxStyle.Exclamation, "フィルタリスト一括保存")
            Exit Sub
        Else
            ' Keeps the folder part, including the trailing backslash, for the next save dialog:
            ' "C:\data\list.csv" becomes "C:\data\". With no backslash InStrRev gives 0 and the
            ' folder becomes empty.
            SFD_RezeptListFolder = Mid(FilterLISTBAT_OUTFile, 1, InStrRev(FilterLISTBAT_OUTFile, "\"))
        End If

        'レセプト表示番号と月タブ番号バックアップ
        Dim wDispRezeptNo As Integer = DispRezeptNo
        ' The loop below changes DispRezeptNo and the selected tab, so both are saved here and
        ' shown again on either exit path.
        Dim wMeisaiTabNo As Integer = cmbDispMeisai.SelectedIndex

        'フィルタリスト出力ファイル番号取得
        Dim FilterLISTBAT_OUTFileNo As Integer = FreeFile()

        'カウント用
        FilterLISTBAT_Item_Count = 0

        ' Any exception in the run, such as a failed CInt or CDbl or a missing field index, jumps
        ' to Catch, which closes the files, clears the filter and restores the view.
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Both flags are set for the length of the run and cleared again on both exit paths;
            ' they are shared state read elsewhere in the form.
            TenkenKekkaStop = True
            FilterBatFlag = True

            'フィルタリスト書き込みファイルをオープン
            FileOpen(FilterLISTBAT_OUTFileNo, FilterLISTBAT_OUTFile, OpenMode.Output)

            '特殊フィルタ「入院検索」 1:入院検索
            If SpecialFilterNyuTaiin = 0 Then
                'フィルタリストの項目まで出力
                FilterLISTBAT_Item = "社国,レセプト表示番号,レセプト区分,明細内容,カルテ番号,氏名,性別,生年月日,診療年月,診療科,入外," & _
                    "給付割合,保険,記号,番号,市町村,老人受,公費①,公受①,公費②,公受②,公費③,公受③,公費④,公受④," & _
                    "職務上事由,特記事項,診療実日数,公費①日数,公費②日数,公費③日数,公費④日数," & _
                    "保険請求点数,公費①請求点数,公費②請求点数,公費③請求点数,公費④請求点数," & _
                    "一部負担金,公費①一部負担金,公費②一部負担金,公費③一部負担金,公費④一部負担金," & _
                    "保険食事(回･日),保険食事請求(円),保険標準負担額," & _
                    "公費①食事(回･日),公費①食事請求(円),公費①標準負担額," & _
                    "公費②食事(回･日),公費②食事請求(円),公費②標準負担額," & _
                    "公費③食事(回･日),公費③食事請求(円),公費③標準負担額," & _
                    "公費④食事(回･日),公費④食事請求(円),公費④標準負担額," & _
                    "レセプト種別,条件,種別,区分・ICD-10,レセ電コード・分類,内容,数量,単位,基本点数・金額,回数,コメントコード①,コメント①,コメントコード②,コメント②,コメントコード③,コメント③,負担区分," & _
                    "フィルタ条件名," & _
                    "公費①給付対象一部負担金,公費②給付対象一部負担金,公費③給付対象一部負担金,公費④給付対象一部負担金"
            Else
                'フィルタリストの項目まで出力
                FilterLISTBAT_Item = "社国,レセプト表示番号,レセプト区分,明細内容,カルテ番号,氏名,性別,生年月日,診療年月,診療科,入外," & _
                    "給付割合,保険,記号,番号,市町村,老人受,公費①,公受①,公費②,公受②,公費③,公受③,公費④,公受④," & _
                    "職務上事由,特記事項,診療実日数,公費①日数,公費②日数,公費③日数,公費④日数," & _
                    "保険請求点数,公費①請求点数,公費②請求点数,公費③請求点数,公費④請求点数," & _
                    "一部負担金,公費①一部負担金,公費②一部負担金,公費③一部負担金,公費④一部負担金," & _
                    "保険食事(回･日),保険食事請求(円),保険標準負担額," & _
                    "公費①食事(回･日),公費①食事請求(円),公費①標準負担額," & _
                    "公費②食事(回･日),公費②食事請求(円),公費②標準負担額," & _
                    "公費③食事(回･日),公費③食事請求(円),公費③標準負担額," & _
                    "公費④食事(回･日),公費④食事請求(円),公費④標準負担額," & _
                    "レセプト種別,条件,種別,区分・ICD-10,レセ電コード・分類,内容,数量,単位,基本点数・金額,回数,コメントコード①,コメント①,コメントコード②,コメント②,コメントコード③,コメント③,負担区分," & _
                    "フィルタ条件名," & _
                    "公費①給付対象一部負担金,公費②給付対象一部負担金,公費③給付対象一部負担金,公費④給付対象一部負担金," & _
                    "入院年月日,退院年月日"
            End If
            ' The header is written first and has the same column order as the rows built below;
            ' with SpecialFilterNyuTaiin set it has two extra trailing columns for the admission
            ' and discharge dates.
            PrintLine(FilterLISTBAT_OUTFileNo, FilterLISTBAT_Item)

            ' Runs once per selected filter file, in the order FileNames returned them.
            For AoiFileCnt = 0 To UBound(FilterLISTBAT_PW_File)
                'フィルタの読み込み
                FilterFileRead(FilterLISTBAT_PW_File(AoiFileCnt))
                ' FilterSet is raised after the file is read and before FilterSetRun marks the
                ' receipts in RezeptInfo column 4.
                FilterSet = True

                'フィルタの実行
                FilterSetRun()
                ' Starts the search at receipt 1; the call returns the first receipt number at or
                ' after it that qualifies, or 0 if none do, in which case the loop below is
                ' skipped.
                Cnt = DispRezeptNoCheck(1, 2)

                stsProcess.Minimum = 0
                stsProcess.Value = 0
                ' Maximum is RezeptMax - 1 because the bar is driven by the zero-based
                ' RezeptNOCnt, which ranges from 0 to RezeptMax - 1.
                stsProcess.Maximum = RezeptMax - 1

                Do Until Cnt = 0
                    Dim MesisaiItemCount As Integer
                    ' Loads receipt Cnt on its first tab before its RezeptInfo row is checked.
                    GetMeisai(Cnt, 0)

                    ' Converts the 1-based receipt number to the RezeptInfo row: receipt 5 is row
                    ' 4.
                    RezeptNOCnt = Cnt - 1

                    'プログレスバーの値を変更
                    stsProcess.Value = RezeptNOCnt     'プログレスバーの幅の更新

                    ' A "0" in column 4 marks a receipt that the filter excluded; only other
                    ' receipts produce rows.
                    If RezeptInfo(RezeptNOCnt, 4) <> "0" Then  'フィルタに該当するレセプトなら
                        MesisaiItemCount = 0
                        txtDispRezeptNow.Text = CStr(RezeptNOCnt + 1)
                        DispRezeptNo = RezeptNOCnt + 1
                        ' DispRezeptNo and the text box are set to the same number as Cnt, so the
                        ' later labels are read for this receipt.
                        GetMeisai(DispRezeptNo, 0)

                        Dim RezeptBangou As String = ""
                        ' CInt throws on a value that is not numeric, which sends the run to
                        ' Catch. At or above the threshold, MakeOutKamei builds the value from
                        ' columns 36 to 38; below it, Kamei converts column 14; a blank column 14
                        ' leaves the value empty.
                        If CInt(RezeptInfo(RezeptNOCnt, 13)) >= 42204 Then
                            'レセプト日付のバリューコードが42204以上なら
                            RezeptBangou = MakeOutKamei(RezeptInfo(RezeptNOCnt, 36), _
                                      RezeptInfo(RezeptNOCnt, 37), _
                                      RezeptInfo(RezeptNOCnt, 38))
                        Else
                            If Trim(RezeptInfo(RezeptNOCnt, 14)) = "" Then
                            Else
                                RezeptBangou = Kamei(RezeptInfo(RezeptNOCnt, 14))
                            End If
                        End If

                        ' One pass per entry in cmbDispMeisai, starting at 0, so a receipt with
                        ' three entries yields at least three rows.
                        Do While MesisaiItemCount <= cmbDispMeisai.Items.Count - 1
                            If MesisaiItemCount <> 0 Then
                                ' Entry 0 is already selected by GetMeisai(..., 0) above, so only
                                ' later entries are set. The mismatch branch below reads
                                ' SelectedIndex to find that entry's records in RezeptData.
                                cmbDispMeisai.SelectedIndex = MesisaiItemCount
                            End If
                            'レセプト区分IDを変更してフィルタリストを作成する
                            If RezeptInfo(RezeptNOCnt, 10) = "1" Then
                                '保険者区分が社国なら
                                If MesisaiItemCount = 0 Then
                                    ' Column 10 = "1" gives 社保, anything else 国保. On the first
                                    ' entry the item text goes under レセプト区分 and 明細内容 stays empty;
                                    ' later entries shift it one column right. Both forms have the
                                    ' same number of commas.
                                    FilterLISTBAT_Item = "社保," & RezeptInfo(RezeptNOCnt, 0) & "," & cmbDispMeisai.SelectedItem & ",," & RezeptInfo(RezeptNOCnt, 5) & "," & RezeptInfo(RezeptNOCnt, 6) & ","
                                Else
                                    FilterLISTBAT_Item = "社保," & RezeptInfo(RezeptNOCnt, 0) & ",," & cmbDispMeisai.SelectedItem & "," & RezeptInfo(RezeptNOCnt, 5) & "," & RezeptInfo(RezeptNOCnt, 6) & ","
                                End If
                            Else
                                If MesisaiItemCount = 0 Then
                                    FilterLISTBAT_Item = "国保," & RezeptInfo(RezeptNOCnt, 0) & "," & cmbDispMeisai.SelectedItem & ",," & RezeptInfo(RezeptNOCnt, 5) & "," & RezeptInfo(RezeptNOCnt, 6) & ","
                                Else
                                    FilterLISTBAT_Item = "国保," & RezeptInfo(RezeptNOCnt, 0) & ",," & cmbDispMeisai.SelectedItem & "," & RezeptInfo(RezeptNOCnt, 5) & "," & RezeptInfo(RezeptNOCnt, 6) & ","
                                End If
                            End If

                            ' Column 15 = "0" writes 外来, any other value 入院. The computed receipt
                            ' value is written only above the threshold or when column 14 is
                            ' non-empty and numeric; a non-numeric column 14 such as "A1" leaves
                            ' that column empty even though Kamei was called.
                            If RezeptInfo(RezeptNOCnt, 15) = "0" Then  '外来
                                If CInt(RezeptInfo(RezeptNOCnt, 13)) >= 42204 Then
                                    FilterLISTBAT_Item = FilterLISTBAT_Item & RezeptInfo(RezeptNOCnt, 7) & "," & RezeptInfo(RezeptNOCnt, 8) & "," & RezeptInfo(RezeptNOCnt, 13) & "," & RezeptBangou & "," & "外来" & ","
                                ElseIf RezeptInfo(RezeptNOCnt, 14) <> "" And IsNumeric(RezeptInfo(RezeptNOCnt, 14)) = True Then
                                    FilterLISTBAT_Item = FilterLISTBAT_Item & RezeptInfo(RezeptNOCnt, 7) & "," & RezeptInfo(RezeptNOCnt, 8) & "," & RezeptInfo(RezeptNOCnt, 13) & "," & RezeptBangou & "," & "外来" & ","
                                Else
                                    FilterLISTBAT_Item = FilterLISTBAT_Item & RezeptInfo(RezeptNOCnt, 7) & "," & RezeptInfo(RezeptNOCnt, 8) & "," & RezeptInfo(RezeptNOCnt, 13) & ",," & "外来" & ","
                                End If
                            Else '入院
                                If CInt(RezeptInfo(RezeptNOCnt, 13)) >= 42204 Then
                                    FilterLISTBAT_Item = FilterLISTBAT_Item & RezeptInfo(RezeptNOCnt, 7) & "," & RezeptInfo(RezeptNOCnt, 8) & "," & RezeptInfo(RezeptNOCnt, 13) & "," & RezeptBangou & "," & "入院" & ","
                                ElseIf RezeptInfo(RezeptNOCnt, 14) <> "" And IsNumeric(RezeptInfo(RezeptNOCnt, 14)) = True Then
                                    FilterLISTBAT_Item = FilterLISTBAT_Item & RezeptInfo(RezeptNOCnt, 7) & "," & RezeptInfo(RezeptNOCnt, 8) & "," & RezeptInfo(RezeptNOCnt, 13) & "," & RezeptBangou & "," & "入院" & ","
                                Else
                                    FilterLISTBAT_Item = FilterLISTBAT_Item & RezeptInfo(RezeptNOCnt, 7) & "," & RezeptInfo(RezeptNOCnt, 8) & "," & RezeptInfo(RezeptNOCnt, 13) & ",," & "入院" & ","
                                End If
                            End If

                            ' From here on, most values are taken from the form's labels and from
                            ' the K1–K4 fields, not from RezeptInfo.
                            FilterLISTBAT_Item = FilterLISTBAT_Item & KyuWari & "," & _
                                                 lblHokenNo.Text & "," & lblHokenKigou.Text & "," & lblHokenBangou.Text & "," & lblRojinNo.Text & "," & lblRojinBangou.Text & ","
                            FilterLISTBAT_Item = FilterLISTBAT_Item & K1Hutanjya & "," & K1Jyukyusya & "," & _
                                                 K2Hutanjya & "," & K2Jyukyusya & "," & _
                                                 K3Hutanjya & "," & K3Jyukyusya & "," & _
                                                 K4Hutanjya & "," & K4Jyukyusya & ","
                            ' Line breaks in these labels become "::" so that a multi-line value
                            ' stays on one CSV row.
                            FilterLISTBAT_Item = FilterLISTBAT_Item & _
                                                Replace(lblJiyuu.Text, vbCrLf, "::") & "," & Replace(lblTokki.Text, vbCrLf, "::") & ","
                            ' Drops "日" and converts full-width characters to narrow ones, so
                            ' "１５日" becomes "15"; the point columns are narrowed the same way.
                            FilterLISTBAT_Item = FilterLISTBAT_Item & StrConv(Replace(lblSinryoHODay.Text, "日", ""), _
                                                                       VbStrConv.Narrow) & "," & K1day & "," & K2day & "," & K3day & "," & K4day & "," & _
                                                                   StrConv(lblHOSeikyuTen.Text, VbStrConv.Narrow) & "," & StrConv(lblK1SeikyuTen.Text, VbStrConv.Narrow) & "," & StrConv(lblK2SeikyuTen.Text, VbStrConv.Narrow) & "," & StrConv(lblK3SeikyuTen.Text, VbStrConv.Narrow) & "," & StrConv(lblK4SeikyuTen.Text, VbStrConv.Narrow) & ","
                            FilterLISTBAT_Item = FilterLISTBAT_Item & StrConv(lblHOHutanKin.Text, VbStrConv.Narrow) & "," & _
                                                                                StrConv(lblK1HutanKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK2HutanKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK3HutanKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK4HutanKin.Text, VbStrConv.Narrow) & ","
                            FilterLISTBAT_Item = FilterLISTBAT_Item & StrConv(lblHOSyokujiKai.Text, VbStrConv.Narrow) & "," & _
                                                                                StrConv(lblHOSyokujiSeikyuKin.Text, VbStrConv.Narrow) & "," & StrConv(lblHOSyokujiHyojyun.Text, VbStrConv.Narrow) & ","
                            FilterLISTBAT_Item = FilterLISTBAT_Item & StrConv(lblK1SyokujiKai.Text, VbStrConv.Narrow) & "," & _
                                                                                StrConv(lblK1SyokujiSeikyuKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK1SyokujiHyojyun.Text, VbStrConv.Narrow) & ","
                            FilterLISTBAT_Item = FilterLISTBAT_Item & StrConv(lblK2SyokujiKai.Text, VbStrConv.Narrow) & "," & _
                                                                                StrConv(lblK2SyokujiSeikyuKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK2SyokujiHyojyun.Text, VbStrConv.Narrow) & ","
                            FilterLISTBAT_Item = FilterLISTBAT_Item & StrConv(lblK3SyokujiKai.Text, VbStrConv.Narrow) & "," & _
                                                                                StrConv(lblK3SyokujiSeikyuKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK3SyokujiHyojyun.Text, VbStrConv.Narrow) & ","
                            ' This part ends with RezeptInfo column 17 and no trailing comma,
                            ' because every result text appended below begins with a comma.
                            FilterLISTBAT_Item = FilterLISTBAT_Item & StrConv(lblK4SyokujiKai.Text, VbStrConv.Narrow) & "," & _
                                                                                StrConv(lblK4SyokujiSeikyuKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK4SyokujiHyojyun.Text, VbStrConv.Narrow) & "," & RezeptInfo(RezeptNOCnt, 17)
                            '請求
                            Dim KoumokuKekka As String = ",一致,,,,,,,,,,,,,,,"

                            ' With FilterSyubetu = 2, which the comment marks as the mismatch
                            ' condition, one row is written per flagged item of the current entry.
                            ' Otherwise a single row with the fixed 一致 text is written per entry.
                            If FilterSyubetu = 2 Then
                                'フィルタ不一致条件（フィルタに引っかからないレセプト）なら
                                Dim SihariCnt As Integer = 0    '出力した支払い項目の数
                                ' Counts the RE or TR records passed while seeking the start of
                                ' the selected entry.
                                Dim DispMesisaiCnt As Integer = 0
                                ' Default result text; it is written unchanged when no flagged
                                ' item is found in this entry.
                                Dim KoumokuKekka_Tyousa As String = ",不一致,,,,,,,,,,,,,,,"

                                '初期値を設定
                                Dim SihariKoumokuCnt As Integer = CInt(RezeptInfo(RezeptNOCnt, 3))

                                ' SihariKoumokuCnt starts at RezeptInfo column 3, the receipt's
                                ' first record in RezeptData. For entry n > 0 it steps forward
                                ' until n RE or TR records have been counted; for entry 2 it stops
                                ' on the second RE or TR after the start.
                                If cmbDispMeisai.SelectedIndex <> 0 Then
                                    Do Until DispMesisaiCnt = cmbDispMeisai.SelectedIndex
                                        SihariKoumokuCnt = SihariKoumokuCnt + 1
                                        If Mid(RezeptData(SihariKoumokuCnt), 1, 2) = "RE" Or Mid(RezeptData(SihariKoumokuCnt), 1, 2) = "TR" Then
                                            'レコードREをカウントして調査する月の支払い項目データの開始位置を調べる
                                            DispMesisaiCnt = DispMesisaiCnt + 1
                                        End If
                                    Loop
                                End If

                                ' Steps past the entry's RE or TR record itself to its first item
                                ' record.
                                SihariKoumokuCnt = SihariKoumokuCnt + 1

                                ' Scans item records until the next RE or GO record, or until the
                                ' end of FilterData; FilterData and FilterDataComment use the same
                                ' index as RezeptData.
                                Do While Mid(RezeptData(SihariKoumokuCnt), 1, 2) <> "RE" And Mid(RezeptData(SihariKoumokuCnt), 1, 2) <> "GO" And SihariKoumokuCnt <= UBound(FilterData)
                                    '支払い項目の数分だけフィルタと比較する
                                    If FilterData(SihariKoumokuCnt, 0) = "1" _
                                        Or FilterDataComment(SihariKoumokuCnt, 0) = "1" Then   '支払い項目の位置が検出された場合
                                        ' The record is split on commas; field 0 is the record
                                        ' type that selects the case below, and field 8 is used as
                                        ' a price for TO records.
                                        Dim fcol() As String
                                        fcol = Split(RezeptData(SihariKoumokuCnt), ",")

                                        ' When the comment flag is set, the condition column comes
                                        ' from FilterDataComment(i, 10) and the comment columns
                                        ' are filled; otherwise it comes from FilterData(i, 1) and
                                        ' the comment columns stay blank.
                                        If FilterDataComment(SihariKoumokuCnt, 0) = "1" Then
                                            'レコード内容が診療、医薬品、特定器材等なら項目チェック
                                            Select Case fcol(0)
                                                ' SI, IY and TO rows have the same layout: the
                                                ' condition, FilterData columns 2, 3, 4 and 11, the
                                                ' master name, a quantity or price, and FilterData
                                                ' column 12.
                                                Case "SI"
                                                    '診療行為でフィルタ設定がありレセプト内に該当行為があった場合の値を作成
                                                    Dim MSGCnt As Integer

                                                    'マスタファイルを検索し、一致する内容のレコードNoを求める。
                                                    MSGCnt = GetMstSRecNo(FilterData(SihariKoumokuCnt, 3))

                                                    'レコードNoが取得できていればマスタの名称も出力する
                                                    If MSGCnt <> 99999999 Then
                                                        ' 99999999 is the value the lookup returns when no
                                                        ' master record is found, as the existing comment
                                                        ' states; in that case the name column is left empty
                                                        ' but the column count stays the same.
                                                        KoumokuKekka_Tyousa = ",一致," & FilterDataComment(SihariKoumokuCnt, 10) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & "," & MstSData(MSGCnt, 3) & "," & FilterData(SihariKoumokuCnt, 9) & "," & FilterData(SihariKoumokuCnt, 12) & ","
                                                    Else
                                                        KoumokuKekka_Tyousa = ",一致," & FilterDataComment(SihariKoumokuCnt, 10) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & ",," & FilterData(SihariKoumokuCnt, 9) & "," & FilterData(SihariKoumokuCnt, 12) & ","
                                                    End If
                                                ' The drug path has the same layout as SI, using
                                                ' GetMstYRecNo and MstYData for the name.
                                                Case "IY"
                                                    '医薬品でフィルタ設定がありレセプト内に該当行為があった場合の値を作成
                                                    Dim MIYCnt As Integer

                                                    MIYCnt = GetMstYRecNo(FilterData(SihariKoumokuCnt, 3))
                                                    If MIYCnt <> 99999999 Then
                                                        KoumokuKekka_Tyousa = ",一致," & FilterDataComment(SihariKoumokuCnt, 10) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & "," & MstYData(MIYCnt, 3) & "," & FilterData(SihariKoumokuCnt, 9) & "," & FilterData(SihariKoumokuCnt, 12) & ","
                                                    Else
                                                        KoumokuKekka_Tyousa = ",一致," & FilterDataComment(SihariKoumokuCnt, 10) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & ",," & FilterData(SihariKoumokuCnt, 9) & "," & FilterData(SihariKoumokuCnt, 12) & ","
                                                    End If
                                                Case "TO"
                                                    '特定器材でフィルタ設定がありレセプト内に該当行為があった場合の値を作成
                                                    Dim MTOCnt As Integer
                                                    Dim DisTenkenKingaku As String

                                                    ' The material code in FilterData column 3 is looked
                                                    ' up in the material master.
                                                    MTOCnt = GetMstTRecNo(FilterData(SihariKoumokuCnt, 3))

                                                    ' OrElse keeps MstTData from being read with the
                                                    ' not-found index. The master price in column 4 is
                                                    ' used unless it is zero or missing; then the
                                                    ' record's field 8 is used instead, so a master
                                                    ' price of 0 with field 8 = "1200" writes 1200.
                                                    If MTOCnt = 99999999 OrElse MstTData(MTOCnt, 4) = 0 Then
                                                        DisTenkenKingaku = CDbl(fcol(8))
                                                    Else
                                                        DisTenkenKingaku = CDbl(MstTData(MTOCnt, 4))
                                                    End If

                                                    ' A material missing from the master still gets a
                                                    ' row, with an empty name column.
                                                    If MTOCnt <> 99999999 Then
                                                        KoumokuKekka_Tyousa = ",一致," & FilterDataComment(SihariKoumokuCnt, 10) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & "," & MstTData(MTOCnt, 3) & "," & DisTenkenKingaku & "," & FilterData(SihariKoumokuCnt, 12) & ","
                                                    Else
                                                        KoumokuKekka_Tyousa = ",一致," & FilterDataComment(SihariKoumokuCnt, 10) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & ",," & DisTenkenKingaku & "," & FilterData(SihariKoumokuCnt, 12) & ","
                                                    End If
                                                ' An unexpected record type shows a message but does
                                                ' not stop the run; the row is still written with
                                                ' whatever text the result holds from before.
                                                Case Else
                                                    'それ以外の場合
                                                    MsgBox("エラー：001")
                                            End Select

                                            'コメント①～③を付加
                                            If FilterDataComment(SihariKoumokuCnt, 1) = "1" Then
                                                ' Each of the three comment slots adds a code and a
                                                ' text column when its flag in column 1, 4 or 7 is
                                                ' "1", and two empty columns when it is not.
                                                KoumokuKekka_Tyousa = KoumokuKekka_Tyousa & FilterDataComment(SihariKoumokuCnt, 2) & "," & FilterDataComment(SihariKoumokuCnt, 3) & ","
                                            Else
                                                KoumokuKekka_Tyousa = KoumokuKekka_Tyousa & ",,"
                                            End If
                                            If FilterDataComment(SihariKoumokuCnt, 4) = "1" Then
                                                KoumokuKekka_Tyousa = KoumokuKekka_Tyousa & FilterDataComment(SihariKoumokuCnt, 5) & "," & FilterDataComment(SihariKoumokuCnt, 6) & ","
                                            Else
                                                KoumokuKekka_Tyousa = KoumokuKekka_Tyousa & ",,"
                                            End If
                                            If FilterDataComment(SihariKoumokuCnt, 7) = "1" Then
                                                ' The third slot adds no trailing comma, so this
                                                ' path ends with the same number of columns as the
                                                ' padded non-comment rows.
                                                KoumokuKekka_Tyousa = KoumokuKekka_Tyousa & FilterDataComment(SihariKoumokuCnt, 8) & "," & FilterDataComment(SihariKoumokuCnt, 9)
                                            Else
                                                KoumokuKekka_Tyousa = KoumokuKekka_Tyousa & ","
                                            End If
                                        Else
                                            'レコード内容が上記以外の場合
                                            Select Case fcol(0)
                                                ' Name and similar record types fill only FilterData
                                                ' columns 1 to 4 and pad the rest with blanks, so
                                                ' their rows line up with the SI, IY and TO rows.
                                                Case "SY"
                                                    '傷病名でフィルタ設定があった場合の値を作成
                                                    KoumokuKekka_Tyousa = ",一致," & FilterData(SihariKoumokuCnt, 1) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & ",,,,,,,,,,"
                                                Case "SB"
                                                    KoumokuKekka_Tyousa = ",一致," & FilterData(SihariKoumokuCnt, 1) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & ",,,,,,,,,,"
                                                Case "SI"
                                                    '診療行為でフィルタ設定がありレセプト内に該当行為があった場合の値を作成
                                                    Dim MSGCnt As Integer

                                                    'マスタファイルを検索し、一致する内容のレコードNoを求める。
                                                    MSGCnt = GetMstSRecNo(FilterData(SihariKoumokuCnt, 3))

                                                    'レコードNoが取得できていればマスタの名称も出力する
                                                    If MSGCnt <> 99999999 Then
                                                        ' Six trailing blanks take the place of the three
                                                        ' comment pairs, so this row has the same column
                                                        ' count as the comment-flag path.
                                                        KoumokuKekka_Tyousa = ",一致," & FilterData(SihariKoumokuCnt, 1) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & "," & MstSData(MSGCnt, 3) & "," & FilterData(SihariKoumokuCnt, 9) & "," & FilterData(SihariKoumokuCnt, 12) & ",,,,,,"
                                                    Else
                                                        KoumokuKekka_Tyousa = ",一致," & FilterData(SihariKoumokuCnt, 1) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & ",," & FilterData(SihariKoumokuCnt, 9) & "," & FilterData(SihariKoumokuCnt, 12) & ",,,,,,"
                                                    End If
                                                Case "SK"
                                                    KoumokuKekka_Tyousa = ",一致," & FilterData(SihariKoumokuCnt, 1) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & ",,,,,,,,,,"
                                                Case "IY"
                                                    '医薬品でフィルタ設定がありレセプト内に該当行為があった場合の値を作成
                                                    Dim MIYCnt As Integer

                                                    MIYCnt = GetMstYRecNo(FilterData(SihariKoumokuCnt, 3))

                                                    If MIYCnt <> 99999999 Then
                                                        KoumokuKekka_Tyousa = ",一致," & FilterData(SihariKoumokuCnt, 1) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & "," & MstYData(MIYCnt, 3) & "," & FilterData(SihariKoumokuCnt, 9) & "," & FilterData(SihariKoumokuCnt, 12) & ",,,,,,"
                                                    Else
                                                        KoumokuKekka_Tyousa = ",一致," & FilterData(SihariKoumokuCnt, 1) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & ",," & FilterData(SihariKoumokuCnt, 9) & "," & FilterData(SihariKoumokuCnt, 12) & ",,,,,,"
                                                    End If
                                                ' Same price rule as the comment path: the master
                                                ' price, or the record's field 8 when the master
                                                ' price is missing or zero.
                                                Case "TO"
                                                    '特定器材でフィルタ設定がありレセプト内に該当行為があった場合の値を作成
                                                    Dim MTOCnt As Integer
                                                    Dim DisTenkenKingaku As String

                                                    MTOCnt = GetMstTRecNo(FilterData(SihariKoumokuCnt, 3))

                                                    If MTOCnt = 99999999 OrElse MstTData(MTOCnt, 4) = 0 Then
                                                        DisTenkenKingaku = CDbl(fcol(8))
                                                    Else
                                                        DisTenkenKingaku = CDbl(MstTData(MTOCnt, 4))
                                                    End If

                                                    If MTOCnt <> 99999999 Then
                                                        KoumokuKekka_Tyousa = ",一致," & FilterData(SihariKoumokuCnt, 1) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & "," & MstTData(MTOCnt, 3) & "," & DisTenkenKingaku & "," & FilterData(SihariKoumokuCnt, 12) & ",,,,,,"
                                                    Else
                                                        KoumokuKekka_Tyousa = ",一致," & FilterData(SihariKoumokuCnt, 1) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & "," & FilterData(SihariKoumokuCnt, 11) & ",," & DisTenkenKingaku & "," & FilterData(SihariKoumokuCnt, 12) & ",,,,,,"
                                                    End If
                                                ' Comment and burden-category records fill the same
                                                ' four columns as the name records.
                                                Case "CO"
                                                    'コメントでフィルタ設定がありレセプト内に該当行為があった場合の値を作成
                                                    KoumokuKekka_Tyousa = ",一致," & FilterData(SihariKoumokuCnt, 1) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & ",,,,,,,,,,"
                                                Case "BU"
                                                    '負担区分明細でフィルタ設定がありレセプト内に該当行為があった場合の値を作成
                                                    KoumokuKekka_Tyousa = ",一致," & FilterData(SihariKoumokuCnt, 1) & "," & FilterData(SihariKoumokuCnt, 2) & "," & FilterData(SihariKoumokuCnt, 3) & "," & FilterData(SihariKoumokuCnt, 4) & ",,,,,,,,,,"
                                                Case Else
                                                    'それ以外の場合
                                                    MsgBox("エラー：002")
                                            End Select
                                        End If

                                        ' The text can still contain 不一致 only if no case above
                                        ' replaced the default; then the burden column is left
                                        ' empty, otherwise FilterData column 14 is appended.
                                        If InStr(KoumokuKekka_Tyousa, "不一致") >= 1 Then
                                            '調査中レセプトに該当するデータがない場合
                                            KoumokuKekka_Tyousa = KoumokuKekka_Tyousa & ","
                                        Else
                                            KoumokuKekka_Tyousa = KoumokuKekka_Tyousa & "," & FilterData(SihariKoumokuCnt, 14)
                                        End If

                                        ' The special inpatient filter adds RezeptInfo columns 42
                                        ' and 43, matching the two extra header columns.
                                        If SpecialFilterNyuTaiin = 0 Then
                                            PrintLine(FilterLISTBAT_OUTFileNo, FilterLISTBAT_Item & KoumokuKekka_Tyousa & "," & FilterName & "," & KouhiTaisyo(0) & "," & KouhiTaisyo(1) & "," & KouhiTaisyo(2) & "," & KouhiTaisyo(3))
                                        Else
                                            PrintLine(FilterLISTBAT_OUTFileNo, FilterLISTBAT_Item & KoumokuKekka_Tyousa & "," & FilterName & "," & KouhiTaisyo(0) & "," & KouhiTaisyo(1) & "," & KouhiTaisyo(2) & "," & KouhiTaisyo(3) & "," & RezeptInfo(RezeptNOCnt, 42) & "," & RezeptInfo(RezeptNOCnt, 43))
                                        End If
                                        FilterLISTBAT_Item_Count = FilterLISTBAT_Item_Count + 1
                                        ' Counts the rows written for this entry, so the fallback
                                        ' row below is only used when there were none.
                                        SihariCnt = SihariCnt + 1
                                    End If
                                    SihariKoumokuCnt = SihariKoumokuCnt + 1
                                Loop
                                ' When the entry has no flagged item, one row with the 不一致 default
                                ' is written so that the receipt still appears in the list.
                                If SihariCnt = 0 Then
                                    '一件でも引っかかっていた場合は空のレコードを書き込まない
                                    If SpecialFilterNyuTaiin = 0 Then
                                        PrintLine(FilterLISTBAT_OUTFileNo, FilterLISTBAT_Item & KoumokuKekka_Tyousa & "," & FilterName & "," & KouhiTaisyo(0) & "," & KouhiTaisyo(1) & "," & KouhiTaisyo(2) & "," & KouhiTaisyo(3))
                                    Else
                                        PrintLine(FilterLISTBAT_OUTFileNo, FilterLISTBAT_Item & KoumokuKekka_Tyousa & "," & FilterName & "," & KouhiTaisyo(0) & "," & KouhiTaisyo(1) & "," & KouhiTaisyo(2) & "," & KouhiTaisyo(3) & "," & RezeptInfo(RezeptNOCnt, 42) & "," & RezeptInfo(RezeptNOCnt, 43))
                                    End If

                                    FilterLISTBAT_Item_Count = FilterLISTBAT_Item_Count + 1
                                End If
                            Else
                                'フィルタ一致条件
                                If SpecialFilterNyuTaiin = 0 Then
                                    ' In match mode the result columns are the fixed 一致 text,
                                    ' giving exactly one row per entry.
                                    PrintLine(FilterLISTBAT_OUTFileNo, FilterLISTBAT_Item & KoumokuKekka & "," & FilterName & "," & KouhiTaisyo(0) & "," & KouhiTaisyo(1) & "," & KouhiTaisyo(2) & "," & KouhiTaisyo(3))
                                Else
                                    PrintLine(FilterLISTBAT_OUTFileNo, FilterLISTBAT_Item & KoumokuKekka & "," & FilterName & "," & KouhiTaisyo(0) & "," & KouhiTaisyo(1) & "," & KouhiTaisyo(2) & "," & KouhiTaisyo(3) & "," & RezeptInfo(RezeptNOCnt, 42) & "," & RezeptInfo(RezeptNOCnt, 43))
                                End If

                                FilterLISTBAT_Item_Count = FilterLISTBAT_Item_Count + 1
                            End If
                            ' Moves to the next cmbDispMeisai entry; the loop ends after index
                            ' Items.Count - 1.
                            MesisaiItemCount = MesisaiItemCount + 1
                        Loop
                    End If

                    ' Searches again from the receipt after Cnt; a return value of 0 ends this
                    ' filter file's pass.
                    Cnt = DispRezeptNoCheck(Cnt + 1, 2) '配列番号を渡し、その次のレセプトが該当するか調べる
                Loop
                ' The filter UI and FilterSyubetu are reset after each file, so every file starts
                ' from the same state before the next FilterFileRead.
                btnReleaseFilterSet.BackColor = System.Drawing.SystemColors.Control
                btnReleaseFilterSet.Enabled = False
                mnuFindFilterRelease.Enabled = False
                stsStatusStr.Text = ""
                FilterSyubetu = 0
            Next
            ' The output is closed here, before the row count is checked, so the file can be
            ' deleted below if no rows were written.
            FileClose(FilterLISTBAT_OUTFileNo)
            FilterName = ""

            'フィルタを外す
            FilterClear()
            ' Sets column 4 back to "1" for rows 0 through UBound(RezeptInfo) - 1, so the marks
            ' left by the last filter no longer hide receipts.
            For ctr As Integer = 0 To UBound(RezeptInfo) - 1
                RezeptInfo(ctr, 4) = "1"
            Next

            '入力内容をバックアップ
            Call JyuranInfoGet()

            FileClose(FilterLISTBAT_OUTFileNo)
            ' The batch flag is lowered before the saved receipt is loaded again.
            FilterBatFlag = False

            '表示していたレセプトに戻す
            txtDispRezeptNow.Text = CStr(wDispRezeptNo)
            DispRezeptNo = wDispRezeptNo
            TenkenKekkaStop = False
            ' Shows the receipt and tab that were displayed before the run, using the values saved
            ' before the Try.
            GetMeisai(wDispRezeptNo, wMeisaiTabNo)

            ' A file that holds only the header is deleted and the user is told that nothing
            ' matched; otherwise the number of data rows is reported.
            If FilterLISTBAT_Item_Count = 0 Then
                'フィルタリストファイルを削除
                FileIO.FileSystem.DeleteFile(FilterLISTBAT_OUTFile)
                '処理が完了した事を知らせる
                MsgBox("フィルタ条件に該当するレセプトはありませんでした。", _
                       MsgBoxStyle.Information, _
                       "フィルタリスト一括保存")
            Else
                '処理が完了した事を知らせる
                MsgBox("フィルタリストを " & FilterLISTBAT_Item_Count & "件出力し、一括保存を完了しました。", _
                      MsgBoxStyle.Information, _
                      "フィルタリスト一括保存")
            End If

        Catch ex As Exception
            '処理を中断し、フィルタ表示を解除
            FilterName = ""

            'フィルタを外す
            FilterClear()
            ' The same cleanup as the success path, so the receipt marks are reset whichever way
            ' the run ends.
            For ctr As Integer = 0 To UBound(RezeptInfo) - 1
                RezeptInfo(ctr, 4) = "1"
            Next

            '入力内容をバックアップ
            Call JyuranInfoGet()

            'ファイルを閉じる処理
            FileClose()

            ' The FileClose call above, with no argument, closes every file opened with FileOpen,
            ' including the output file, whatever its number.
            FilterBatFlag = False

            '表示していたレセプトに戻す
            Me.txtDispRezeptNow.Text = CStr(wDispRezeptNo)
            DispRezeptNo = wDispRezeptNo
            TenkenKekkaStop = False
            GetMeisai(wDispRezeptNo, wMeisaiTabNo)
            ' Reports RezeptNOCnt + 1 as the receipt number; if the failure happens before any
            ' receipt was reached, it still holds 0 and shows 1.
            MsgBox("フィルタリストの保存中に、" & RezeptNOCnt + 1 & "番目のレセプトでエラーが発生しました。" & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical, "フィルタリスト一括保存")
        End Try
        ' Runs after both the success and the error path, so the wait cursor never stays on.
        Me.Cursor = Cursors.Default

        '表示していたフィルタ内容を解除
        If btnReleaseFilterSet.Enabled = False Then
            ' The status text is cleared only when no filter is left active.
            stsStatusStr.Text = ""
        End If

        '処理が完了した事を知らせる
        stsProcess.Value = 0
        ' Redraws the status bar after the progress bar has been set back to zero.
        stsStatusBar.Refresh()
	End Sub
	
End Class
