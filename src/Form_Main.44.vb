' Exports the entries that pass the current filter to a CSV file the user picks. After guard
' checks and confirmations, it walks the filtered entries in ascending order through
' DispRezeptNoCheck. Each entry is loaded into the form with GetMeisai, and its values are read
' back from RezeptInfo, the form's labels and module-level variables such as KyuWari and
' K1Hutanjya. One line is written per item in cmbDispMeisai. When FilterSyubetu is 2, there is
' instead one line per flagged detail record in RezeptData. The displayed entry number, the
' selected cmbDispMeisai index and TenkenKekkaStop are saved first and restored on both success
' and error, so the form returns to what the user was viewing.
Option Strict Off
Option Explicit On

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menu handler for saving the filter list. The cheap state checks (nothing loaded, no filter
    ''' active) run before MemoGet and the long-running confirmation, so those cases exit without
    ''' side effects.
    ''' </summary>
    Private Sub mnuFileFilterListSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileFilterListSave.Click
        ' Zero-based row index of the entry being written. It is declared outside the Try so that
        ' the Catch block can report k + 1 as the entry where the error happened.
        Dim k As Integer

        ' RezeptMax of 0 means no entries are loaded. Continuing would also set the progress bar
        ' Maximum to -1 below.
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "フィルタリスト保存")
            Exit Sub
        End If

        ' The enabled state of the release-filter button serves as the flag that a filter is
        ' currently applied.
        If btnReleaseFilterSet.Enabled = False Then
            MsgBox("フィルタが設定されていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "フィルタリスト保存")
            Exit Sub
        End If

        ' MemoGet runs while the user's current entry is still displayed, before GetMeisai
        ' switches the form to other entries.
        Call MemoGet()

        ' The loop below has no cancel path, so the user must agree up front. Answering No leaves
        ' everything unchanged.
        If MsgBox("フィルタリストの保存は時間がかかります。" & vbCrLf & "処理を中断することは出来ませんが、開始してもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "フィルタリスト保存") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' A non-empty RezeptInfo(0, 33) is treated as reference mode, which has to be left before
        ' exporting. SansyoInfoClear then redisplays CheckRezeptNo so the form is in its normal
        ' state.
        If RezeptInfo(0, 33) <> "" Then
            If MsgBox("現在参照モードですが、フィルタ設定をする場合、参照モードを終了する必要があります。" & vbCrLf & "参照モードを終了しますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "フィルタ設定") = MsgBoxResult.No Then
                Exit Sub
            End If

            Call SansyoInfoClear()
            DispRezeptNo = CheckRezeptNo
            txtDispRezeptNow.Text = CStr(CheckRezeptNo)
            GetMeisai(CheckRezeptNo, DispRezeptContentsBakNo)
        End If

        Dim FN_List As String = ""
        With SaveFileDialog1
            .AddExtension = True
            .Filter = "カンマ区切り形式(*.csv)|*.csv"
            .FilterIndex = 0
            ' SFD_RezeptListFolder persists across calls and is updated after a successful choice,
            ' so the dialog reopens in the last folder used.
            .InitialDirectory = SFD_RezeptListFolder  'カレントフォルダ指定
            .OverwritePrompt = True
            ' The suggested file name is the active filter's name plus .csv, or blank when the
            ' filter has no name.
            If FilterName <> "" Then
                .FileName = FilterName & ".csv"
            Else
                .FileName = ""
            End If
            .Title = "フィルタリストを保存するファイルを指定してください。"
            ' Any result other than Cancel is taken as a chosen file name.
            If .ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                FN_List = .FileName
            Else
                Exit Sub
            End If
        End With

        If Trim(FN_List) = "" Then
            Exit Sub
        End If
        ' Only the last three characters are compared, after lowercasing. "x.UKE" is rejected, and
        ' so is a name ending in "uke" without a dot, such as "listuke".
        If Microsoft.VisualBasic.Right(Trim(LCase(FN_List)), 3) = "uke" Then
            MsgBox("ファイルの種類（拡張子）がＵＫＥのファイルには書き込めません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "フィルタリスト保存")
            Exit Sub
        End If

        ' Keeps the folder part including its trailing backslash. For example, "C:\out\a.csv"
        ' gives "C:\out\". With no backslash, InStrRev returns 0 and the folder becomes "".
        SFD_RezeptListFolder = Mid(FN_List, 1, InStrRev(FN_List, "\")) 'カレントフォルダ取得

        ' The current entry number and sub-item selection are saved because the loop overwrites
        ' both while loading every entry.
        Dim buDispRezeptNo As Integer = DispRezeptNo '一時バッファ
        Dim buLastSelectMeisai As Integer = cmbDispMeisai.SelectedIndex '一時バッファ
        Dim FileNum_List As Integer = FreeFile()
        ' Counts the data lines written, not counting the header. It is shown in the completion
        ' message.
        Dim i_o As Integer = 0
        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            ' TenkenKekkaStop stays True for the whole export and is reset to False on both the
            ' success and error paths.
            TenkenKekkaStop = True
            stsProcess.Minimum = 0
            stsProcess.Value = 0
            ' The progress range 0..RezeptMax-1 matches the zero-based k assigned to
            ' stsProcess.Value in the loop.
            stsProcess.Maximum = RezeptMax - 1
            stsStatusStr.Text = "フィルタリストを保存中..."
            stsStatusBar.Refresh()
            ' Output mode replaces any existing file. The overwrite prompt in the dialog is the
            ' only confirmation for that.
            FileOpen(FileNum_List, FN_List, OpenMode.Output)
            ' The optional header sections are appended in the same order as the data lines build
            ' their fields: base columns, the detail columns when FilterSyubetu is 2, the four
            ' 給付対象 amounts, then the admission and discharge dates when SpecialFilterNyuTaiin is
            ' 1. Keep both sides in step when adding a column.
            Dim PrintStr As String = "社国,レセプト表示番号,レセプト区分,明細内容,カルテ番号,氏名,性別,生年月日,診療年月,診療科,入外,給付割合,保険,記号,番号,市町村,老人受,公費①,公受①,公費②,公受②,公費③,公受③,公費④,公受④,職務上事由,特記事項,診療実日数,公費①日数,公費②日数,公費③日数,公費④日数,保険請求点数,公費①請求点数,公費②請求点数,公費③請求点数,公費④請求点数,一部負担金,公費①一部負担金,公費②一部負担金,公費③一部負担金,公費④一部負担金,保険食事(回･日),保険食事請求(円),保険標準負担額,公費①食事(回･日),公費①食事請求(円),公費①標準負担額,公費②食事(回･日),公費②食事請求(円),公費②標準負担額,公費③食事(回･日),公費③食事請求(円),公費③標準負担額,公費④食事(回･日),公費④食事請求(円),公費④標準負担額,レセプト種別"
            If FilterSyubetu = 2 Then
                PrintStr = PrintStr & ",条件,種別,区分・ICD-10,レセ電コード・分類,内容,数量,単位,基本点数・金額,回数,コメントコード①,コメント①,コメントコード②,コメント②,コメントコード③,コメント③,負担区分"
            End If
            PrintStr = PrintStr & ",公費①給付対象一部負担金,公費②給付対象一部負担金,公費③給付対象一部負担金,公費④給付対象一部負担金"
            If SpecialFilterNyuTaiin = 1 Then
                PrintStr = PrintStr & ",入院年月日,退院年月日"
            End If
            PrintLine(FileNum_List, PrintStr)

            ' The loop treats the result as a one-based entry number and 0 as the end. Each later
            ' call starts searching at i + 1, so entries are visited once each, in ascending
            ' order.
            Dim i As Integer = DispRezeptNoCheck(1, 2)
            Do While i <> 0

                k = i - 1
                stsProcess.Value = k

                ' Entries whose RezeptInfo column 4 is "0" produce no output line at all.
                If RezeptInfo(k, 4) <> "0" Then

                    Dim li As Integer = 0
                    txtDispRezeptNow.Text = CStr(k + 1)
                    DispRezeptNo = k + 1
                    ' Loads the entry into the labels and cmbDispMeisai with item 0 selected.
                    ' Every label read below depends on this load having happened.
                    Call GetMeisai(DispRezeptNo, 0)

                    '***加入日***
                    Dim strKamei As String = ""
                    ' CInt throws when column 13 is not numeric, and the Catch then ends the whole
                    ' export. Values of 42204 or more build the text from columns 36 to 38.
                    ' Smaller values use Kamei indexed by column 14, and leave the text empty when
                    ' column 14 is blank.
                    If CInt(RezeptInfo(k, 13)) >= 42204 Then
                        strKamei = MakeOutKamei(RezeptInfo(k, 36), RezeptInfo(k, 37), RezeptInfo(k, 38))
                    ElseIf Trim(RezeptInfo(k, 14)) <> "" Then
                        strKamei = Kamei(CInt(RezeptInfo(k, 14)))
                    End If

                    ' One pass runs per cmbDispMeisai item. Item 0 is already selected by
                    ' GetMeisai, and later items are selected before their labels are read, so
                    ' each pass reads the values shown for that item.
                    While li <= cmbDispMeisai.Items.Count - 1
                        If li <> 0 Then
                            cmbDispMeisai.SelectedIndex = li
                        End If

                        ' Column 10 equal to "1" writes 社保, and anything else writes 国保. The item
                        ' text goes into the third field for item 0 and into the fourth field for
                        ' later items. For example, li 0 gives "社保,<no>,<item>,," and li 2 gives
                        ' "社保,<no>,,<item>,".
                        If RezeptInfo(k, 10) = "1" Then
                            If li = 0 Then
                                PrintStr = "社保," & RezeptInfo(k, 0) & "," & cmbDispMeisai.SelectedItem & ",," & RezeptInfo(k, 5) & "," & RezeptInfo(k, 6) & ","
                            Else
                                PrintStr = "社保," & RezeptInfo(k, 0) & ",," & cmbDispMeisai.SelectedItem & "," & RezeptInfo(k, 5) & "," & RezeptInfo(k, 6) & ","
                            End If
                        Else
                            If li = 0 Then
                                PrintStr = "国保," & RezeptInfo(k, 0) & "," & cmbDispMeisai.SelectedItem & ",," & RezeptInfo(k, 5) & "," & RezeptInfo(k, 6) & ","
                            Else
                                PrintStr = "国保," & RezeptInfo(k, 0) & ",," & cmbDispMeisai.SelectedItem & "," & RezeptInfo(k, 5) & "," & RezeptInfo(k, 6) & ","
                            End If
                        End If

                        ' Column 15 equal to "0" writes 外来, and any other value writes 入院. The
                        ' text from the top of the entry is written only when column 13 is 42204
                        ' or more or column 14 is numeric. Otherwise the field is left empty, so
                        ' the column count never changes.
                        If RezeptInfo(k, 15) = "0" Then
                            If CInt(RezeptInfo(k, 13)) >= 42204 Then
                                PrintStr = PrintStr & RezeptInfo(k, 7) & "," & RezeptInfo(k, 8) & "," & RezeptInfo(k, 13) & "," & strKamei & "," & "外来" & ","
                            ElseIf RezeptInfo(k, 14) <> "" And IsNumeric(RezeptInfo(k, 14)) Then
                                PrintStr = PrintStr & RezeptInfo(k, 7) & "," & RezeptInfo(k, 8) & "," & RezeptInfo(k, 13) & "," & strKamei & "," & "外来" & ","
                            Else
                                PrintStr = PrintStr & RezeptInfo(k, 7) & "," & RezeptInfo(k, 8) & "," & RezeptInfo(k, 13) & "," & "" & "," & "外来" & ","
                            End If
                        Else
                            If CInt(RezeptInfo(k, 13)) >= 42204 Then
                                PrintStr = PrintStr & RezeptInfo(k, 7) & "," & RezeptInfo(k, 8) & "," & RezeptInfo(k, 13) & "," & strKamei & "," & "入院" & ","
                            ElseIf RezeptInfo(k, 14) <> "" And IsNumeric(RezeptInfo(k, 14)) Then
                                PrintStr = PrintStr & RezeptInfo(k, 7) & "," & RezeptInfo(k, 8) & "," & RezeptInfo(k, 13) & "," & strKamei & "," & "入院" & ","
                            Else
                                PrintStr = PrintStr & RezeptInfo(k, 7) & "," & RezeptInfo(k, 8) & "," & RezeptInfo(k, 13) & "," & "" & "," & "入院" & ","
                            End If
                        End If

                        '作成するフィルタ結果.csvに対しての
                        '「レセプト各明細事にパラメータ」（＞診療年月以降）
                        PrintStr = PrintStr & KyuWari & "," & lblHokenNo.Text & "," & lblHokenKigou.Text & "," & lblHokenBangou.Text & "," & lblRojinNo.Text & "," & lblRojinBangou.Text & ","
                        ' These per-payer values are module-level variables, not labels. They hold
                        ' whatever the most recent display load left in them.
                        PrintStr = PrintStr & K1Hutanjya & "," & K1Jyukyusya & "," & K2Hutanjya & "," & K2Jyukyusya & "," & K3Hutanjya & "," & K3Jyukyusya & "," & K4Hutanjya & "," & K4Jyukyusya & ","
                        ' Line breaks in the label text are replaced by "::" so that one entry
                        ' never spans several CSV lines.
                        PrintStr = PrintStr & Replace(lblJiyuu.Text, vbCrLf, "::") & "," & Replace(lblTokki.Text, vbCrLf, "::") & ","
                        ' Removing 日 and narrowing turns label text such as "１２日" into "12". The
                        ' other label values are narrowed the same way so that digits come out
                        ' half-width.
                        PrintStr = PrintStr & StrConv(Replace(lblSinryoHODay.Text, "日", ""), vbNarrow) & "," & K1day & "," & K2day & "," & K3day & "," & K4day & "," & StrConv(lblHOSeikyuTen.Text, vbNarrow) & "," & StrConv(lblK1SeikyuTen.Text, vbNarrow) & "," & StrConv(lblK2SeikyuTen.Text, vbNarrow) & "," & StrConv(lblK3SeikyuTen.Text, vbNarrow) & "," & StrConv(lblK4SeikyuTen.Text, vbNarrow) & ","
                        PrintStr = PrintStr & StrConv(lblHOHutanKin.Text, vbNarrow) & "," & StrConv(lblK1HutanKin.Text, vbNarrow) & "," & StrConv(lblK2HutanKin.Text, vbNarrow) & "," & StrConv(lblK3HutanKin.Text, vbNarrow) & "," & StrConv(lblK4HutanKin.Text, vbNarrow) & ","
                        PrintStr = PrintStr & StrConv(lblHOSyokujiKai.Text, vbNarrow) & "," & StrConv(lblHOSyokujiSeikyuKin.Text, vbNarrow) & "," & StrConv(lblHOSyokujiHyojyun.Text, vbNarrow) & ","
                        PrintStr = PrintStr & StrConv(lblK1SyokujiKai.Text, vbNarrow) & "," & StrConv(lblK1SyokujiSeikyuKin.Text, vbNarrow) & "," & StrConv(lblK1SyokujiHyojyun.Text, vbNarrow) & ","
                        PrintStr = PrintStr & StrConv(lblK2SyokujiKai.Text, vbNarrow) & "," & StrConv(lblK2SyokujiSeikyuKin.Text, vbNarrow) & "," & StrConv(lblK2SyokujiHyojyun.Text, vbNarrow) & ","
                        PrintStr = PrintStr & StrConv(lblK3SyokujiKai.Text, vbNarrow) & "," & StrConv(lblK3SyokujiSeikyuKin.Text, vbNarrow) & "," & StrConv(lblK3SyokujiHyojyun.Text, vbNarrow) & ","
                        ' The base part ends without a trailing comma. Every section appended
                        ' later starts with its own comma.
                        PrintStr = PrintStr & StrConv(lblK4SyokujiKai.Text, vbNarrow) & "," & StrConv(lblK4SyokujiSeikyuKin.Text, vbNarrow) & "," & StrConv(lblK4SyokujiHyojyun.Text, vbNarrow) & "," & RezeptInfo(k, 17)

                        If FilterSyubetu = 2 Then
                            ' This default is one 不一致 field followed by fourteen empty ones. It is
                            ' written as-is when no detail record of the sub-item is flagged.
                            Dim PrintStr2 As String = ",不一致,,,,,,,,,,,,,,"
                            Dim iCount As Integer = 0
                            Dim loopIndex As Integer = 0
                            ' RezeptInfo column 3 is used as the RezeptData line index of the
                            ' entry's start. For sub-item n, the scan steps forward until n RE or
                            ' TR lines have been passed. For example, SelectedIndex 2 stops v on
                            ' the second RE/TR line after the start.
                            Dim v As Integer = CInt(RezeptInfo(k, 3))
                            If cmbDispMeisai.SelectedIndex <> 0 Then
                                While loopIndex <> cmbDispMeisai.SelectedIndex
                                    v = v + 1
                                    If Mid(RezeptData(v), 1, 2) = "RE" Or Mid(RezeptData(v), 1, 2) = "TR" Then
                                        loopIndex = loopIndex + 1
                                    End If
                                End While
                            End If

                            ' Detail scanning begins on the line after that header. It stops at
                            ' the next RE or GO record, or after the last row of FilterData, whose
                            ' rows share the same index v as RezeptData.
                            v = v + 1
                            While (Mid(RezeptData(v), 1, 2) <> "RE") And (Mid(RezeptData(v), 1, 2) <> "GO") And (v <= UBound(FilterData, 1))
                                ' A line is written when either flag array marks this record. When
                                ' FilterDataComment marks it, the comment branch is used even if
                                ' FilterData does too.
                                If (FilterData(v, 0) = "1") Or (FilterDataComment(v, 0) = "1") Then
                                    ' The record type is the first comma-separated field of the
                                    ' raw line. The TO case also reads field 8 from it.
                                    Dim csvHugou As String() = Split(RezeptData(v), ",")

                                    If FilterDataComment(v, 0) = "1" Then
                                        Select Case csvHugou(0)
                                            Case "SI"
                                                ' When GetMstSRecNo does not return 99999999, the
                                                ' name in column 3 of that master row fills the name
                                                ' field. Otherwise the field is left empty. The IY
                                                ' and TO cases follow the same pattern with their
                                                ' own master tables.
                                                Dim MstSRecNo As Integer = GetMstSRecNo(FilterData(v, 3))
                                                If MstSRecNo <> 99999999 Then
                                                    PrintStr2 = ",一致," & FilterDataComment(v, 10) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & MstSData(MstSRecNo, 3) & "," & FilterData(v, 9) & "," & FilterData(v, 12) & ","
                                                Else
                                                    PrintStr2 = ",一致," & FilterDataComment(v, 10) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & "" & "," & FilterData(v, 9) & "," & FilterData(v, 12) & ","
                                                End If
                                            Case "IY"
                                                Dim MstYRecNo As Integer = GetMstYRecNo(FilterData(v, 3))
                                                If MstYRecNo <> 99999999 Then
                                                    PrintStr2 = ",一致," & FilterDataComment(v, 10) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & MstYData(MstYRecNo, 3) & "," & FilterData(v, 9) & "," & FilterData(v, 12) & ","
                                                Else
                                                    PrintStr2 = ",一致," & FilterDataComment(v, 10) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & "" & "," & FilterData(v, 9) & "," & FilterData(v, 12) & ","
                                                End If
                                            Case "TO"
                                                Dim MstTRecNo As Integer = GetMstTRecNo(FilterData(v, 3))
                                                Dim MstTDataTensuu As String
                                                ' The point value comes from master column 4 when
                                                ' that row exists and is nonzero. Otherwise it comes
                                                ' from field 8 of the record. For example, a master
                                                ' value of 0 with a record field of "150" writes
                                                ' 150. OrElse keeps MstTData from being indexed with
                                                ' 99999999.
                                                If MstTRecNo = 99999999 OrElse CDbl(MstTData(MstTRecNo, 4)) = 0 Then
                                                    MstTDataTensuu = CDbl(csvHugou(8))
                                                Else
                                                    MstTDataTensuu = CDbl(MstTData(MstTRecNo, 4))
                                                End If
                                                If MstTRecNo <> 99999999 Then
                                                    PrintStr2 = ",一致," & FilterDataComment(v, 10) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & MstTData(MstTRecNo, 3) & "," & MstTDataTensuu & "," & FilterData(v, 12) & ","
                                                Else
                                                    PrintStr2 = ",一致," & FilterDataComment(v, 10) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & "" & "," & MstTDataTensuu & "," & FilterData(v, 12) & ","
                                                End If
                                            Case Else
                                                ' Record types other than SI, IY and TO show this
                                                ' numbered message. Processing then continues with
                                                ' whatever PrintStr2 already holds.
                                                MsgBox("エラー：001")
                                        End Select
                                        ' Three comment code/text pairs follow, and each pair is
                                        ' left empty when its flag column (1, 4 or 7) is not "1".
                                        ' The last pair has no trailing comma because the burden
                                        ' field appended below brings its own separator.
                                        If FilterDataComment(v, 1) = "1" Then
                                            PrintStr2 = PrintStr2 & FilterDataComment(v, 2) & "," & FilterDataComment(v, 3) & ","
                                        Else
                                            PrintStr2 = PrintStr2 & "" & "," & "" & ","
                                        End If
                                        If FilterDataComment(v, 4) = "1" Then
                                            PrintStr2 = PrintStr2 & FilterDataComment(v, 5) & "," & FilterDataComment(v, 6) & ","
                                        Else
                                            PrintStr2 = PrintStr2 & "" & "," & "" & ","
                                        End If
                                        If FilterDataComment(v, 7) = "1" Then
                                            PrintStr2 = PrintStr2 & FilterDataComment(v, 8) & "," & FilterDataComment(v, 9) & ""
                                        Else
                                            PrintStr2 = PrintStr2 & "" & "," & ""
                                        End If
                                    Else
                                        ' SY, SB, SK, CO and BU fill only the first four
                                        ' FilterData columns and pad the rest with empty fields.
                                        ' SI, IY and TO also add quantity, master name, value and
                                        ' count. Each case yields the same number of fields.
                                        Select Case csvHugou(0)
                                            Case "SY"
                                                PrintStr2 = ",一致," & FilterData(v, 1) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & ","
                                            Case "SB"
                                                PrintStr2 = ",一致," & FilterData(v, 1) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & ","
                                            Case "SI"
                                                Dim MstSRecNo As Integer = GetMstSRecNo(FilterData(v, 3))
                                                If MstSRecNo <> 99999999 Then
                                                    PrintStr2 = ",一致," & FilterData(v, 1) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & MstSData(MstSRecNo, 3) & "," & FilterData(v, 9) & "," & FilterData(v, 12) & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & ""
                                                Else
                                                    PrintStr2 = ",一致," & FilterData(v, 1) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & "" & "," & FilterData(v, 9) & "," & FilterData(v, 12) & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & ""
                                                End If
                                            Case "SK"
                                                PrintStr2 = ",一致," & FilterData(v, 1) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & ","
                                            Case "IY"
                                                Dim MstYRecNo As Integer = GetMstYRecNo(FilterData(v, 3))
                                                If MstYRecNo <> 99999999 Then
                                                    PrintStr2 = ",一致," & FilterData(v, 1) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & MstYData(MstYRecNo, 3) & "," & FilterData(v, 9) & "," & FilterData(v, 12) & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & ""
                                                Else
                                                    PrintStr2 = ",一致," & FilterData(v, 1) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & "" & "," & FilterData(v, 9) & "," & FilterData(v, 12) & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & ""
                                                End If
                                            Case "TO"
                                                Dim MstTRecNo As Integer = GetMstTRecNo(FilterData(v, 3))
                                                Dim MstTDataTensuu As String
                                                If MstTRecNo = 99999999 OrElse CDbl(MstTData(MstTRecNo, 4)) = 0 Then
                                                    MstTDataTensuu = CDbl(csvHugou(8))
                                                Else
                                                    MstTDataTensuu = CDbl(MstTData(MstTRecNo, 4))
                                                End If
                                                If MstTRecNo <> 99999999 Then
                                                    PrintStr2 = ",一致," & FilterData(v, 1) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & MstTData(MstTRecNo, 3) & "," & MstTDataTensuu & "," & FilterData(v, 12) & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & ""
                                                Else
                                                    PrintStr2 = ",一致," & FilterData(v, 1) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & FilterData(v, 11) & "," & "" & "," & MstTDataTensuu & "," & FilterData(v, 12) & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & ""
                                                End If
                                            Case "CO"
                                                PrintStr2 = ",一致," & FilterData(v, 1) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & ","
                                            Case "BU"
                                                PrintStr2 = ",一致," & FilterData(v, 1) & "," & FilterData(v, 2) & "," & FilterData(v, 3) & "," & FilterData(v, 4) & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & "," & "" & ","
                                            Case Else
                                                MsgBox("エラー：002")
                                        End Select
                                    End If
                                    ' Lines that still carry 不一致 get an empty burden field. Lines
                                    ' that matched get FilterData column 14.
                                    If InStr(PrintStr2, "不一致") >= 1 Then
                                        PrintStr2 = PrintStr2 & ","
                                    Else
                                        PrintStr2 = PrintStr2 & "," & FilterData(v, 14)
                                    End If
                                    ' The four 給付対象 amounts come last, matching the header section
                                    ' that was appended after the detail columns.
                                    PrintStr2 = PrintStr2 & "," & KouhiTaisyo(0) & "," & KouhiTaisyo(1) & "," & KouhiTaisyo(2) & "," & KouhiTaisyo(3)
                                    ' With SpecialFilterNyuTaiin set to 1, RezeptInfo columns 42
                                    ' and 43 are added to match the two extra header columns.
                                    If SpecialFilterNyuTaiin = 0 Then
                                        PrintLine(FileNum_List, PrintStr & PrintStr2)
                                    Else
                                        PrintLine(FileNum_List, PrintStr & PrintStr2 & "," & RezeptInfo(k, 42) & "," & RezeptInfo(k, 43))
                                    End If
                                    ' i_o counts lines across the whole export. iCount counts only
                                    ' the lines written for the current sub-item.
                                    i_o = i_o + 1
                                    iCount = iCount + 1
                                End If

                                v = v + 1

                            End While

                            ' When no detail line matched, one 不一致 line is still written, so every
                            ' sub-item of the entry appears in the file.
                            If iCount = 0 Then
                                PrintStr2 = PrintStr2 & "," & "" & "," & KouhiTaisyo(0) & "," & KouhiTaisyo(1) & "," & KouhiTaisyo(2) & "," & KouhiTaisyo(3)
                                If SpecialFilterNyuTaiin = 0 Then
                                    PrintLine(FileNum_List, PrintStr & PrintStr2)
                                Else
                                    PrintLine(FileNum_List, PrintStr & PrintStr2 & "," & RezeptInfo(k, 42) & "," & RezeptInfo(k, 43))
                                End If
                                i_o = i_o + 1
                            End If
                        Else
                            ' For any other FilterSyubetu, exactly one line is written per
                            ' sub-item, holding the base fields plus the amount and date sections.
                            PrintStr = PrintStr & "," & KouhiTaisyo(0) & "," & KouhiTaisyo(1) & "," & KouhiTaisyo(2) & "," & KouhiTaisyo(3)
                            If SpecialFilterNyuTaiin = 0 Then
                                PrintLine(FileNum_List, PrintStr)
                            Else
                                PrintLine(FileNum_List, PrintStr & "," & RezeptInfo(k, 42) & "," & RezeptInfo(k, 43))
                            End If
                            i_o = i_o + 1
                        End If

                        li = li + 1
                    End While
                End If

                ' Searching resumes after the current entry. A result of 0 ends the loop.
                i = DispRezeptNoCheck(i + 1, 2)
            Loop
            ' The file is closed before the display is restored, so the completion message appears
            ' only after the file is complete.
            FileClose(FileNum_List)
            txtDispRezeptNow.Text = CStr(buDispRezeptNo)
            DispRezeptNo = buDispRezeptNo
            TenkenKekkaStop = False
            ' Reloads the entry the user had open and reselects the sub-item that was selected
            ' before the export.
            Call GetMeisai(buDispRezeptNo, buLastSelectMeisai)
            MsgBox("フィルタリストを " & i_o & "件出力し、保存を完了しました。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "フィルタリスト保存")
        Catch e2 As Exception
            ' On error, the same number is closed, and the lines already written stay in the file.
            ' The saved display state is then restored just as on success.
            FileClose(FileNum_List)
            txtDispRezeptNow.Text = CStr(buDispRezeptNo)
            DispRezeptNo = buDispRezeptNo
            TenkenKekkaStop = False
            Call GetMeisai(buDispRezeptNo, buLastSelectMeisai)
            ' Reports the one-based position k + 1 together with the exception text, so the user
            ' can locate the entry that stopped the export.
            MsgBox("フィルタリストの保存中に、" & CStr(k + 1) & "番目のレセプトでエラーが発生しました。" & vbCrLf & e2.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "フィルタリスト保存")
        End Try

        ' Cursor and progress are reset after the Try block, so they run on both the success and
        ' error paths.
        Me.Cursor = Windows.Forms.Cursors.Default
        ' The status text is cleared only if the release-filter button is disabled by this point.
        ' Otherwise it is left as is.
        If btnReleaseFilterSet.Enabled = False Then
            stsStatusStr.Text = ""
        End If
        stsProcess.Value = 0
        stsStatusBar.Refresh()

    End Sub

End Class
