' Loads one or more receipt text files, concatenates their lines into RezeptData, and builds a
' per-receipt summary table in RezeptInfo, then refreshes the form for the first receipt. The
' first pass reads every file, keeps each file's path, size and timestamp, and counts RE rows so
' RezeptInfo can be sized. The second pass splits each line on commas (quotes removed) and
' dispatches on its first field. An RE row opens a new receipt entry, and the HO, RO, KO, SN, BU,
' NI, SJ and KK rows that follow fill that entry's columns. IR and GO rows set a break flag so the
' next RE always opens a new entry, and they also feed the title-bar totals. The entry-opening
' steps must run in order: the totals and RezeptMax are complete only after the loop, and only
' then are JyuranInfoGet, DispRezeptNoCheck and GetMeisai called.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------------------------
    ' レセプトファイルの読込処理
    '----------------------------------------------------------------------------------------------------------
    Private Sub ReadRezeptFile(ByVal FPath() As String, ByVal DispFlag As Integer)

        '●註釈、ファイル名、NFN処理など
        '各レセプトデータの先頭（RE行）の先頭と２行目をレセプト情報配列に格納しておく必要がある。
        '(0)処理対象を示す配列インデックス　(1)ファイル全体のインデックス番号　（2)件数番号　
        '(3)データの先頭行の行番号　（4）再レセかをチェックする。（５）カルテNo	
        '(6)保険者番号　(7)患者ID　(8)カルテNo２　(9)薬局等コード　(10)患者名　(11)患者生年月日(12)保険情報コード　(13)保険・公費負担者番号１
        '(14)記号・番号　(15)本人・家族　(16)患者の状態　(17)カルテNO３(18)診療科　(19)担当医ID　(20)担当医氏名
        '(21)診療年月開始　(22)診療年月日終り　(23)自由診療別　(24)自社保区分　(25)カードプノ・使用期限,NFN＊４
        '(26)限度額適用認定証適用区分　(27)医療機関コード(19開始から)　(28)カルテNo(26から)　(29)6ヶ月後状態　(30)カルテNOの生データ　
        '(31)請求年月（レセプトのRE行の２項目目を、入力された西暦のまま）　(32)レセ番号（全体通し）
        '(33)診療科名　(34)担当医ID、
        '(35)レセプト作成ソフトの使用者ID　(36)自由診療区分　（37)カードプノ・使用期限,NFN、診療報酬改定後の第１レコード（文字数により自由診療が入る）
        '(38)診療報酬改定後の第２レコード（文字数により自由診療が入る)　(39)診療報酬改定後の第３レコード（文字数により自由診療が入る)
        '(40)更生医療（レコードKO）の２項目目
        '(41)被爆者
        '(42)公害
        '(43)診療年月開始　(44)診療年月日終り 漢数字付き
        '(45)分類コード
        '(46)分類名称

        '●ファイルの存在チェック（過去に前の関数でチェックしているため省略）

        '●変数
        Dim tmpPath As String 'ファイル読み込み用
        ' Every file is decoded with the encoding for code page 0, which is the process's default
        ' ANSI code page; ReadAllLines below uses it for each path.
        Dim tmpEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(0)  'ファイル名がシフトJISの場合
        Dim tmpData() As String 'レセプトデータを入れる
        Dim tmpJigyoTrim As String 'トリム後事業所コード
        Dim tmpArray() As String 'データを分割する際に使用する
        Dim tmpRezeptFirstCount As Integer = 0, tmpCount As Integer = 0 'データ数、ファイルの行数カウント
        Dim tmpCountEx As Integer = 0 'RE単位のレセプト件数
        Dim tmpIdx As Integer 'レセプト情報配列の処理対象インデックス
        Dim tmpNenngappi As String

        '----------------------------------

        '基本マスタが設定されていない場合は処理を行わない
        If MasterFile(0, 0) = "" Then
            ' Leaves before any form state is touched, so the previously loaded data and the
            ' filter buttons stay as they were.
            MsgBox("基本マスタが設定されていません。先に設定を行ってください。", MsgBoxStyle.Information, "レセプトファイル読み込み")
            Exit Sub
        End If

        '{カーソルを砂時計に}
        Me.Cursor = Cursors.WaitCursor

        '{点検結果を非表示にする} 2/24
        pnlTenkenKekkaArea.Visible = False
        ' The check-result panel and both of its menu items are hidden, so results from an earlier
        ' load are not shown against new data.
        mnuViewTenkenKekka.Visible = False
        mnuViewTenkenKekkaLine.Visible = False

        '{フィルタ種別を初期化}
        FilterSyubetu = 0
        '{フィルタ単位を初期化}
        FilterTanni = 0

        'フィルタ絞込ボタンを元に戻す
        btnFilterSet.Enabled = True
        mnuFindFilterSet.Enabled = True
        btnFilterSet.BackColor = Color.LightGreen

        'DPC見えるかボタンを元に戻す
        btnDPCCoding.BackColor = System.Drawing.SystemColors.Control

        'ボタンを元に戻す
        btnReleaseFilterSet.Enabled = False
        mnuFindFilterRelease.Enabled = False
        btnReleaseFilterSet.BackColor = System.Drawing.SystemColors.Control

        ' The filter buttons and the FilterSet flag are reset together, so the UI matches a state
        ' with no filter applied.
        FilterSet = False

        'ボタンを元に戻す
        btnReturnRezeptGuide.BackColor = System.Drawing.SystemColors.Control
        btnReturnRezeptGuide.Enabled = False

        ' Both request-month values are cleared here because the IR branch treats an empty
        ' SeikyuNenGetuNew as "no IR row seen yet".
        SeikyuNenGetu = ""
        SeikyuNenGetuNew = ""
        ' レセプト管理情報配列の初期化
        RezeptInfoCnt = 0
        ' The three per-file arrays start with two slots. Each accepted file grows them to
        ' RezeptInfoCnt + 1, so one spare slot always stays past the last used index.
        ReDim RezeptInfoPath(1)
        ReDim RezeptInfoSize(1)
        ReDim RezeptInfoDate(1)

        '{プログレスバーを初期化する}
        stsProcess.Minimum = 0
        stsProcess.Value = 0
        ' Maximum is the number of elements in FPath, and the bar steps once per file read; an
        ' empty path ends the loop early, so the bar can stop short of full.
        stsProcess.Maximum = UBound(FPath) + 1

        Try
            ' Paths are read in array order, and the first empty string ends the list, so any
            ' paths after it are ignored.
            For Each tmpPath In FPath
                If tmpPath = "" Then
                    Exit For
                End If
                '{ステータスバーへ表示}
                stsStatusStr.Text = tmpPath & " 読み込み中..."
                stsStatusBar.Refresh()

                ' An empty file gives an array with no elements, so the tmpData(0) test below
                ' raises and the Catch block reports it.
                tmpData = System.IO.File.ReadAllLines(tmpPath, tmpEnc)
                ' 選択されたファイルが正しい形式であることを確認
                If Mid(tmpData(0), 1, 3) <> "IR," And Mid(tmpData(0), 1, 3) <> "RE," Then
                    ' A first line that starts with neither IR, nor RE, stops the whole load. The
                    ' cursor and status bar are restored here because this exit bypasses the
                    ' normal cleanup at the end.
                    MsgBox("レセプトファイルの読み込みに失敗しました。" & ControlChars.CrLf & _
                          "指定された " & tmpPath & _
                        " は正しいレセプトファイルではありません。", MsgBoxStyle.Exclamation, "レセプトファイル読み込み")
                    stsStatusStr.Text = ""
                    stsProcess.Value = 0
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Else
                    ' Preserve keeps the entries of files accepted earlier. The new slot is filled
                    ' at index RezeptInfoCnt, and the counter then moves past it.
                    ReDim Preserve RezeptInfoPath(RezeptInfoCnt + 1)
                    ReDim Preserve RezeptInfoSize(RezeptInfoCnt + 1)
                    ReDim Preserve RezeptInfoDate(RezeptInfoCnt + 1)
                    RezeptInfoPath(RezeptInfoCnt) = tmpPath
                    ' Size comes from FileInfo.Length in bytes, and the timestamp from
                    ' FileDateTime; both are taken after the format check succeeds.
                    RezeptInfoSize(RezeptInfoCnt) = My.Computer.FileSystem.GetFileInfo(tmpPath).Length
                    RezeptInfoDate(RezeptInfoCnt) = FileDateTime(tmpPath)
                    RezeptInfoCnt += 1
                End If
                '{データの配列追加}
                ReDim Preserve RezeptData(tmpRezeptFirstCount + UBound(tmpData))
                'RE行のカウント、データの追加
                For tmpCount = 0 To UBound(tmpData)
                    ' This first pass only counts lines starting with RE, so the count is an upper
                    ' bound on the entries the second pass creates.
                    If Mid(tmpData(tmpCount), 1, 2) = "RE" Then
                        tmpCountEx = tmpCountEx + 1
                    End If
                    ' RezeptData was grown to tmpRezeptFirstCount + UBound(tmpData), which is
                    ' exactly one slot per line of this file. Example: with 10 lines already
                    ' stored and a 5-line file, the upper bound becomes 14 and indexes 10 to 14
                    ' are filled.
                    RezeptData(tmpRezeptFirstCount) = tmpData(tmpCount)
                    tmpRezeptFirstCount = tmpRezeptFirstCount + 1
                Next
                stsProcess.Value += 1
            Next
        Catch ex As Exception
            ' Any exception while reading, including a missing file or an empty first line, ends
            ' the load here after the status and cursor are reset.
            MsgBox("レセプトファイルの読み込み中にエラーが発生しました。" & ControlChars.CrLf & ex.Message, MsgBoxStyle.Critical, "レセプトファイル読み込み")

            stsStatusStr.Text = ""
            stsProcess.Value = 0

            '{マウスのカーソルを元に戻す}
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        ' まとめデータ用の配列を作成
        ReDim FilterData(UBound(RezeptData), 15)
        ReDim FilterDataComment(UBound(RezeptData), 10)
        'まとめデータの初期化
        For tmpCount = 0 To UBound(RezeptData)
            'データが０の場合、０件処理対象
            FilterData(tmpCount, 0) = "0"
            ' The "0" in column 0 marks the row as not yet selected by any filter.
            FilterDataComment(tmpCount, 0) = "0"
        Next

        ' SyaKoku starts at "0" so the IR branch can tell that no IR row has been seen yet;
        ' TotalKensu and TotalTensu build up from the GO rows.
        SyaKoku = "0"
        TotalKensu = 0 '各カルテ単位の件数
        TotalTensu = 0 'カルテ単位の点数
        '{ステータスバーへ表示}
        stsStatusStr.Text = "レセプトデータ解析中..."
        stsStatusBar.Refresh()

        ' レセプト情報配列の初期化
        ReDim RezeptInfo(tmpCountEx, 45)

        ' Columns 42 and 43 start as empty strings so the emptiness tests and "・" concatenation in
        ' the RE and BU branches work from a blank value.
        For tmpCount = 0 To UBound(RezeptInfo)
            RezeptInfo(tmpCount, 42) = ""
            RezeptInfo(tmpCount, 43) = ""
        Next

        tmpJigyoTrim = ""
        tmpNenngappi = ""

        '患者ID設定用
        Dim tmpKarteNo As String
        '患者ID設定用（保険レコードの１つ上）
        Dim tmpKarteNoKikan As String

        'ブレーク行判定用（同時発行、再レセプトフラグ）
        Dim tmpBreakFlag As Boolean = False

        '件数を再度カウント（前出は、ファイルの件数カウント用）
        tmpCountEx = 0

        '{プログレスバーを初期化する}
        stsProcess.Minimum = 0
        stsProcess.Value = 0
        ' The second pass steps the bar once per stored line, so Maximum is the total line count
        ' of all files.
        stsProcess.Maximum = tmpRezeptFirstCount
        '請求年月初期化
        SeikyuNenGetu = ""
        ' Makes sure the warning about short RE rows appears at most once per load, however many
        ' receipts trigger it.
        Dim tmpDispDaiTekKaizeiInfo As Boolean = False
        For tmpCount = 0 To tmpRezeptFirstCount - 1
            '分割
            tmpArray = Split(Replace(RezeptData(tmpCount), """", ""), ",")
            'タイトル指定がある場合
            Select Case tmpArray(0)
                ' IR fields become the global facility values, so with several files the title
                ' shows the values from the last IR row.
                Case Is = "IR"
                    ' IR field 5 is kept as a fallback value for column 14 of the following
                    ' receipts when their RE field 17 is blank.
                    tmpJigyoTrim = tmpArray(5)
                    KenNo = tmpArray(2)
                    KikanCode = tmpArray(4)
                    KikanName = Trim(tmpArray(6))
                    KikanTel = Trim(tmpArray(9))
                    ' SyaKoku becomes "3" as soon as two IR rows disagree, and then stays "3".
                    ' Example: IR rows with field 1 of "1" and then "2" give "0" to "1" to "3".
                    SyaKokuNow = tmpArray(1)
                    If SyaKoku <> "3" Then
                        If SyaKoku = "0" Then
                            SyaKoku = tmpArray(1)
                        ElseIf SyaKoku <> tmpArray(1) Then
                            SyaKoku = "3"
                        End If
                    End If

                    ' SeikyuNenGetu holds the converted IR field 7 and is copied into column 31 of
                    ' each receipt that follows this IR row.
                    SeikyuNenGetu = SEItoWA(tmpArray(7))

                    ' SeikyuNenGetuNew keeps the largest converted value seen, compared as
                    ' integers. Example: "43001" followed by "42912" leaves "43001". Empty values
                    ' are skipped.
                    If SeikyuNenGetuNew = "" Then
                        SeikyuNenGetuNew = SeikyuNenGetu
                    Else
                        If SeikyuNenGetu <> "" Then
                            If CInt(SeikyuNenGetu) > CInt(SeikyuNenGetuNew) Then
                                SeikyuNenGetuNew = SeikyuNenGetu
                            End If
                        End If
                    End If
                    ' An IR row forces the next RE to open a new entry even when its field 1
                    ' matches the previous RE.
                    tmpBreakFlag = True
                Case Is = "RE"
                    ' An RE row opens a new entry only when its field 1 differs from the last RE's
                    ' or when the break flag is set. An RE repeating the same field 1 with no IR
                    ' or GO between is skipped whole, and later rows keep filling the earlier
                    ' entry.
                    If (tmpNenngappi <> tmpArray(1) Or tmpBreakFlag = True) Then
                        tmpCountEx += 1
                        ' tmpIdx stays on this entry until the next opening RE, and every detail
                        ' branch below writes through it.
                        tmpIdx = tmpCountEx - 1
                        tmpNenngappi = tmpArray(1)
                        ' KikanByosyo is overwritten by each RE with a non-blank field 12, so the
                        ' last such receipt decides the label chosen at the end.
                        If Trim(tmpArray(12)) <> "" Then '利用期間が設定されている場合
                            KikanByosyo = CInt(tmpArray(12))
                        End If
                        ' レセプト管理番号（まとめ用・ＤＢ登録用）
                        RezeptInfo(tmpIdx, 0) = tmpCountEx
                        ' 全体のインデックス番号
                        RezeptInfo(tmpIdx, 3) = tmpCount
                        ' 再レセプトフラグにひとまず「１」を設定する
                        RezeptInfo(tmpIdx, 4) = "1"
                        ' 患者ID１（将来的に統合されたＤＢに移行するための処置）
                        ' レアケースだが保険証にカルテ番号がない場合（国保多数）、そのレコードは考慮しない
                        If SpecialSetting = 0 Then
                            ' SpecialSetting decides which MakeKarteNo variant (second argument 0
                            ' or 1) feeds columns 5 and 28. Only the combination of SpecialSetting
                            ' 1 and SpecialIDUseSearchOnly 1 stores different variants in the two
                            ' columns.
                            tmpKarteNo = MakeKarteNo(tmpArray(13), 0)
                            RezeptInfo(tmpIdx, 5) = tmpKarteNo
                            RezeptInfo(tmpIdx, 28) = tmpKarteNo
                        ElseIf SpecialSetting = 1 And SpecialIDUseSearchOnly = 1 Then
                            ' Column 5 uses variant 0 and column 28 variant 1, so searches can
                            ' match on either form.
                            RezeptInfo(tmpIdx, 5) = MakeKarteNo(tmpArray(13), 0)
                            '保険レコードの１つ上の行
                            RezeptInfo(tmpIdx, 28) = MakeKarteNo(tmpArray(13), 1)
                        Else
                            tmpKarteNoKikan = MakeKarteNo(tmpArray(13), 1)
                            RezeptInfo(tmpIdx, 5) = tmpKarteNoKikan
                            RezeptInfo(tmpIdx, 28) = tmpKarteNoKikan
                        End If
                        ' 患者生のカルテナンバー
                        If IsNumeric(tmpArray(13)) Then
                            ' Numeric values go through CDec, so leading zeros are dropped:
                            ' "00123" is stored as 123. Other values are only trimmed.
                            RezeptInfo(tmpIdx, 30) = CDec(tmpArray(13))
                        Else
                            RezeptInfo(tmpIdx, 30) = Trim(tmpArray(13))
                        End If
                        RezeptInfo(tmpIdx, 6) = Trim(tmpArray(4))
                        RezeptInfo(tmpIdx, 7) = tmpArray(5)
                        ' 生年月日
                        RezeptInfo(tmpIdx, 8) = SEItoWA(tmpArray(6))
                        ' 診療年月
                        RezeptInfo(tmpIdx, 13) = SEItoWA(tmpArray(3))
                        ' An RE with a non-blank field 8 adds that converted date to column 42,
                        ' formatted by Nengappi and widened when SpecialFilterNyuTaiinType is 0,
                        ' raw otherwise.
                        If Trim(tmpArray(8)) <> "" Then
                            If RezeptInfo(tmpIdx, 42) = "" Then
                                If SpecialFilterNyuTaiinType = 0 Then
                                    RezeptInfo(tmpIdx, 42) = StrConv(Nengappi(SEItoWA(tmpArray(8)), 0), VbStrConv.Wide) '20150311
                                Else
                                    RezeptInfo(tmpIdx, 42) = SEItoWA(tmpArray(8))
                                End If
                            Else
                                If SpecialFilterNyuTaiinType = 0 Then
                                    RezeptInfo(tmpIdx, 42) = RezeptInfo(tmpIdx, 42) & "・" & StrConv(Nengappi(SEItoWA(tmpArray(8)), 0), VbStrConv.Wide)
                                Else
                                    RezeptInfo(tmpIdx, 42) = RezeptInfo(tmpIdx, 42) & "・" & SEItoWA(tmpArray(8))
                                End If
                                ' When column 42 already held a date, column 43 also gets a
                                ' separator appended, so it ends up with one separator for each
                                ' extra RE date.
                                RezeptInfo(tmpIdx, 43) = RezeptInfo(tmpIdx, 43) & "･"
                            End If
                        End If

                        ' The year is worked out from the column 13 string: its first character
                        ' selects Seireki(n - 1), characters 2 and 3 are added, and 1 is
                        ' subtracted. Characters 4 and 5 are the month. Column 8 is decoded the
                        ' same way.
                        Dim nHosYear As Integer = Seireki(CInt(Mid(RezeptInfo(tmpIdx, 13), 1, 1)) - 1) + CInt(Mid(RezeptInfo(tmpIdx, 13), 2, 2)) - 1
                        Dim nHosMonth As Integer = CInt(Mid(RezeptInfo(tmpIdx, 13), 4, 2))
                        Dim nNyuYear As Integer = Seireki(CInt(Mid(RezeptInfo(tmpIdx, 8), 1, 1)) - 1) + CInt(Mid(RezeptInfo(tmpIdx, 8), 2, 2)) - 1
                        ' Column 9 gets a whole-year difference that drops one year when the
                        ' column 8 month is later than the column 13 month. Example: "42204" and
                        ' "40510" give years Seireki(3)+21 and Seireki(3)+4, and since 5 > 4 the
                        ' result is 17 - 1 = 16.
                        If CInt(Mid(RezeptInfo(tmpIdx, 8), 4, 2)) > nHosMonth Then
                            RezeptInfo(tmpIdx, 9) = CStr(nHosYear - nNyuYear - 1)
                        Else
                            RezeptInfo(tmpIdx, 9) = CStr(nHosYear - nNyuYear)
                        End If

                        ' A row with at least 19 fields and a single-character field 18 copies
                        ' fields 18 and 19 into columns 1 and 2. Otherwise column 1 becomes "9"
                        ' when field 8 is empty and "8" when it is not.
                        If UBound(tmpArray) >= 18 Then
                            If Len(tmpArray(18)) = 1 Then
                                ' 保険の場合の処理(保険分類及びNFN処理)
                                RezeptInfo(tmpIdx, 1) = tmpArray(18)
                                RezeptInfo(tmpIdx, 2) = tmpArray(19)
                                RezeptInfo(tmpIdx, 15) = "1"
                            Else
                                ' それ以外のデータ処理
                                If tmpArray(8) = "" Then
                                    ' For the "9" and "8" cases column 2 is blank, and column 15
                                    ' is "0" only for "9".
                                    RezeptInfo(tmpIdx, 1) = "9"
                                    RezeptInfo(tmpIdx, 15) = "0"
                                    RezeptInfo(tmpIdx, 2) = ""
                                Else
                                    RezeptInfo(tmpIdx, 1) = "8"
                                    RezeptInfo(tmpIdx, 15) = "1"
                                    RezeptInfo(tmpIdx, 2) = ""
                                End If
                            End If
                        Else
                            If tmpArray(8) = "" Then
                                RezeptInfo(tmpIdx, 1) = "9"
                                RezeptInfo(tmpIdx, 15) = "0"
                                RezeptInfo(tmpIdx, 2) = ""
                            Else
                                RezeptInfo(tmpIdx, 1) = "8"
                                RezeptInfo(tmpIdx, 15) = "1"
                                RezeptInfo(tmpIdx, 2) = ""
                            End If
                        End If

                        ' SyaKokuNow is the field 1 value of the most recent IR row, so every
                        ' receipt records the IR section it came from.
                        RezeptInfo(tmpIdx, 10) = SyaKokuNow
                        ' Column 14 takes RE field 17 when present and otherwise the IR field 5
                        ' kept in tmpJigyoTrim.
                        If tmpArray(17) <> "" Then
                            RezeptInfo(tmpIdx, 14) = tmpArray(17)
                        Else
                            RezeptInfo(tmpIdx, 14) = tmpJigyoTrim
                        End If
                        ' For entries whose column 13 value is 42204 or more, columns 36 to 38 are
                        ' filled with five-field groups joined by ":". Example: fields
                        ' "A","B","","","" give "A:B:::". Below that value all three columns stay
                        ' blank.
                        If CInt(RezeptInfo(tmpIdx, 13)) >= 42204 Then
                            ' Column 1 values above 3 read three groups from fields 21 to 35. The
                            ' other branch reads a single group from fields 23 to 27.
                            If CInt(RezeptInfo(tmpIdx, 1)) > CDbl("3") Then
                                ' A full row needs at least 32 fields. Shorter rows fill what they
                                ' have and pad the missing groups with "::::".
                                If UBound(tmpArray) >= 31 Then
                                    RezeptInfo(tmpIdx, 36) = tmpArray(21) & ":" & tmpArray(22) & ":" & tmpArray(23) & ":" & tmpArray(24) & ":" & tmpArray(25)
                                    RezeptInfo(tmpIdx, 37) = tmpArray(26) & ":" & tmpArray(27) & ":" & tmpArray(28) & ":" & tmpArray(29) & ":" & tmpArray(30)
                                    RezeptInfo(tmpIdx, 38) = tmpArray(31) & ":" & tmpArray(32) & ":" & tmpArray(33) & ":" & tmpArray(34) & ":" & tmpArray(35)
                                Else
                                    ' The compatibility notice is shown once, and processing
                                    ' continues whatever the user does.
                                    If Not tmpDispDaiTekKaizeiInfo Then
                                        MsgBox("診療報酬改定のレセプト電算仕様に対応していない可能性があります。" & ControlChars.CrLf & _
                                        "点検用データであれば問題ありませんが、請求用のデータの場合はご確認ください。" & ControlChars.CrLf & "処理を続行します。", MsgBoxStyle.Information, "レセプトファイル読み込み")
                                        tmpDispDaiTekKaizeiInfo = True
                                    End If
                                    ' Rows with at least 27 fields get two real groups. Rows with
                                    ' at least 22 fields get one.
                                    If UBound(tmpArray) >= 26 Then
                                        RezeptInfo(tmpIdx, 36) = tmpArray(21) & ":" & tmpArray(22) & ":" & tmpArray(23) & ":" & tmpArray(24) & ":" & tmpArray(25)
                                        RezeptInfo(tmpIdx, 37) = tmpArray(26) & ":" & tmpArray(27) & ":" & tmpArray(28) & ":" & tmpArray(29) & ":" & tmpArray(30)
                                        RezeptInfo(tmpIdx, 38) = "::::"
                                    ElseIf UBound(tmpArray) >= 21 Then
                                        RezeptInfo(tmpIdx, 36) = tmpArray(21) & ":" & tmpArray(22) & ":" & tmpArray(23) & ":" & tmpArray(24) & ":" & tmpArray(25)
                                        RezeptInfo(tmpIdx, 37) = "::::"
                                        RezeptInfo(tmpIdx, 38) = "::::"
                                    Else
                                        ' Rows with fewer than 22 fields put column 14 in front of
                                        ' four empty slots, so the column still holds five
                                        ' ":"-separated parts.
                                        RezeptInfo(tmpIdx, 36) = RezeptInfo(tmpIdx, 14) & "::::"
                                        RezeptInfo(tmpIdx, 37) = "::::"
                                        RezeptInfo(tmpIdx, 38) = "::::"
                                    End If
                                End If
                            Else
                                ' This branch needs at least 24 fields; with fewer, the same
                                ' notice and column 14 padding are used.
                                If UBound(tmpArray) >= 23 Then
                                    RezeptInfo(tmpIdx, 36) = tmpArray(23) & ":" & tmpArray(24) & ":" & tmpArray(25) & ":" & tmpArray(26) & ":" & tmpArray(27)
                                    RezeptInfo(tmpIdx, 37) = "::::"
                                    RezeptInfo(tmpIdx, 38) = "::::"
                                Else
                                    If Not tmpDispDaiTekKaizeiInfo Then
                                        MsgBox("診療報酬改定のレセプト電算仕様に対応していない可能性があります。" & ControlChars.CrLf & _
                                        "点検用データであれば問題ありませんが、請求用のデータの場合はご確認ください。" & ControlChars.CrLf & "処理を続行します。", MsgBoxStyle.Information, "レセプトファイル読み込み")
                                        tmpDispDaiTekKaizeiInfo = True
                                    End If
                                    RezeptInfo(tmpIdx, 36) = RezeptInfo(tmpIdx, 14) & "::::"
                                    RezeptInfo(tmpIdx, 37) = "::::"
                                    RezeptInfo(tmpIdx, 38) = "::::"
                                End If
                            End If
                        Else
                            RezeptInfo(tmpIdx, 36) = ""
                            RezeptInfo(tmpIdx, 37) = ""
                            RezeptInfo(tmpIdx, 38) = ""
                        End If
                        ' Columns 17, 19 and 24 are direct copies of RE fields 2, 11 and 1. Column
                        ' 24 therefore holds the same value used for the break test above.
                        RezeptInfo(tmpIdx, 17) = tmpArray(2)
                        RezeptInfo(tmpIdx, 19) = tmpArray(11)
                        RezeptInfo(tmpIdx, 24) = tmpArray(1)
                        RezeptInfo(tmpIdx, 25) = ""
                        ' From 42004 onward, column 26 comes from field 18 for column 1 values of
                        ' 8 or higher and from field 20 otherwise. Earlier entries leave column 26
                        ' unset.
                        If CInt(RezeptInfo(tmpIdx, 13)) >= 42004 Then
                            ' Column 1 is converted with CInt here, so it must hold a number by
                            ' this point.
                            If CInt(RezeptInfo(tmpIdx, 1)) >= 8 Then
                                ' 一般の場合の認定証適用区分
                                RezeptInfo(tmpIdx, 26) = tmpArray(18)
                            Else
                                ' 保険の場合の公費併用／指定分
                                RezeptInfo(tmpIdx, 26) = tmpArray(20)
                            End If
                        End If
                        ' 6ヶ月後の状態を０に初期化
                        RezeptInfo(tmpIdx, 29) = "0"
                        ' Columns 12, 16 and 27 are still unset on a new entry, so these tests set
                        ' the defaults "", "0" and "0". The KO, HO and RO branches rely on those
                        ' defaults to accumulate or to fill only once.
                        If Not IsNumeric(RezeptInfo(tmpIdx, 12)) Then
                            RezeptInfo(tmpIdx, 12) = ""
                        End If
                        If Not IsNumeric(RezeptInfo(tmpIdx, 16)) Then
                            RezeptInfo(tmpIdx, 16) = "0"
                        End If
                        If Not IsNumeric(RezeptInfo(tmpIdx, 27)) Then
                            RezeptInfo(tmpIdx, 27) = "0"
                        End If
                        ' 請求年月
                        RezeptInfo(tmpIdx, 31) = SeikyuNenGetu

                        RezeptInfo(tmpIdx, 33) = ""
                        RezeptInfo(tmpIdx, 34) = ""
                        ' Column 35 takes RE field 10 unless it already holds a number.
                        If Not IsNumeric(RezeptInfo(tmpIdx, 35)) Then
                            'レセプトコンピュータ使用者ID
                            RezeptInfo(tmpIdx, 35) = tmpArray(10)
                        End If
                        RezeptInfo(tmpIdx, 39) = ""
                        RezeptInfo(tmpIdx, 40) = ""

                        ' Columns 39 and 40 are filled only when column 13, compared as a string,
                        ' is at least "43004". Types 8 and 9 read fields 36 and 37, and the others
                        ' read fields 28 and 29, each only when the row is long enough.
                        If RezeptInfo(tmpIdx, 13) >= "43004" Then
                            If RezeptInfo(tmpIdx, 1) = "8" Or RezeptInfo(tmpIdx, 1) = "9" Then
                                If UBound(tmpArray) >= 36 Then
                                    RezeptInfo(tmpIdx, 39) = tmpArray(36)
                                    RezeptInfo(tmpIdx, 40) = tmpArray(37)
                                End If
                            Else
                                If UBound(tmpArray) >= 28 Then
                                    RezeptInfo(tmpIdx, 39) = tmpArray(28)
                                    RezeptInfo(tmpIdx, 40) = tmpArray(29)
                                End If
                            End If
                        End If
                        ' Clearing the flag means a following RE with the same field 1 is treated
                        ' as part of this receipt until an IR or GO row sets it again.
                        tmpBreakFlag = False
                    End If
                ' HO and RO overwrite column 11 on every such row, so the last one wins. Columns
                ' 27 and 16 are filled only while they still hold the "0" default.
                Case Is = "HO"
                    '公費負担者番号・本人家族・負担率
                    RezeptInfo(tmpIdx, 11) = tmpArray(1)
                    If RezeptInfo(tmpIdx, 27) = "0" Then
                        '医療機関コード
                        RezeptInfo(tmpIdx, 27) = Trim(tmpArray(4))
                    End If
                    If RezeptInfo(tmpIdx, 16) = "0" Then
                        '公費負担者番号2
                        RezeptInfo(tmpIdx, 16) = Trim(tmpArray(5))
                    End If
                    RezeptInfo(tmpIdx, 18) = tmpArray(9)
                    RezeptInfo(tmpIdx, 23) = ""
                ' RO differs from HO only in setting column 23 from field 11, where HO clears it
                ' and sets column 18 from field 9.
                Case Is = "RO"
                    RezeptInfo(tmpIdx, 11) = tmpArray(1)
                    If RezeptInfo(tmpIdx, 27) = "0" Then
                        '医療機関コード
                        RezeptInfo(tmpIdx, 27) = Trim(tmpArray(4))
                    End If
                    If RezeptInfo(tmpIdx, 16) = "0" Then
                        '公費負担者番号2
                        RezeptInfo(tmpIdx, 16) = Trim(tmpArray(5))
                    End If
                    RezeptInfo(tmpIdx, 23) = tmpArray(11)
                ' KO keeps the larger of the stored value and a numeric field 4 in column 27.
                ' Example: stored "12" and field "30" give "30". A non-numeric field 4 leaves it
                ' unchanged.
                Case Is = "KO"
                    If RezeptInfo(tmpIdx, 27) = "0" Then
                        '医療機関コード
                        RezeptInfo(tmpIdx, 27) = Trim(tmpArray(4))
                    ElseIf IsNumeric(tmpArray(4)) Then
                        If CInt(tmpArray(4)) > CInt(RezeptInfo(tmpIdx, 27)) Then
                            RezeptInfo(tmpIdx, 27) = Trim(tmpArray(4))
                        End If
                    End If

                    ' Column 12 collects the first two characters of field 1 from each KO row in
                    ' order. Example: "12…" and then "51…" give "1251".
                    RezeptInfo(tmpIdx, 12) = RezeptInfo(tmpIdx, 12) & Mid(tmpArray(1), 1, 2)
                    If RezeptInfo(tmpIdx, 16) = "0" Then
                        RezeptInfo(tmpIdx, 16) = Trim(tmpArray(5))
                    End If
                ' SN overwrites column 41 with field 6, so the last SN row of a receipt is kept.
                Case Is = "SN"
                    RezeptInfo(tmpIdx, 41) = tmpArray(6)
                ' BU sets column 22 from field 1 and appends its field 2 and field 3 dates to
                ' columns 42 and 43, joining them with "・" when a value is already present.
                Case Is = "BU"
                    RezeptInfo(tmpIdx, 22) = tmpArray(1)
                    If RezeptInfo(tmpIdx, 42) = "" Then
                        If SpecialFilterNyuTaiinType = 0 Then
                            RezeptInfo(tmpIdx, 42) = StrConv(Nengappi(SEItoWA(tmpArray(2)), 0), VbStrConv.Wide) '20150311
                            RezeptInfo(tmpIdx, 43) = StrConv(Nengappi(SEItoWA(tmpArray(3)), 0), VbStrConv.Wide)
                        Else
                            RezeptInfo(tmpIdx, 42) = SEItoWA(tmpArray(2))
                            RezeptInfo(tmpIdx, 43) = SEItoWA(tmpArray(3))
                        End If
                    Else
                        If SpecialFilterNyuTaiinType = 0 Then
                            RezeptInfo(tmpIdx, 42) = RezeptInfo(tmpIdx, 42) & "・" & StrConv(Nengappi(SEItoWA(tmpArray(2)), 0), VbStrConv.Wide)
                            RezeptInfo(tmpIdx, 43) = RezeptInfo(tmpIdx, 43) & "・" & StrConv(Nengappi(SEItoWA(tmpArray(3)), 0), VbStrConv.Wide)
                        Else
                            RezeptInfo(tmpIdx, 42) = RezeptInfo(tmpIdx, 42) & "・" & SEItoWA(tmpArray(2))
                            RezeptInfo(tmpIdx, 43) = RezeptInfo(tmpIdx, 43) & "・" & SEItoWA(tmpArray(3))
                        End If
                    End If
                ' NI and SJ only raise flags in columns 21 and 20. A receipt without these rows
                ' leaves the columns unset.
                Case Is = "NI"
                    ' 入院データがあるレセプトかどうかを示す項目
                    RezeptInfo(tmpIdx, 21) = "1"
                Case Is = "SJ"
                    RezeptInfo(tmpIdx, 20) = "1"
                ' KK stores field 3 in column 34 only when it is non-blank. Column 34 was blanked
                ' when the entry opened.
                Case Is = "KK"
                    If Trim(tmpArray(3)) <> "" Then
                        RezeptInfo(tmpIdx, 34) = tmpArray(3)
                    End If
                ' GO fields 1 and 2 are added to the load-wide totals shown in the title. Blank
                ' fields are skipped, and non-numeric text makes CInt raise.
                Case Is = "GO"
                    If Trim(tmpArray(1)) <> "" Then
                        TotalKensu = TotalKensu + CInt(tmpArray(1))
                    End If
                    If Trim(tmpArray(2)) <> "" Then
                        TotalTensu = TotalTensu + CInt(tmpArray(2))
                    End If

                    ' レコードの読み込み（終了点設定）
                    tmpBreakFlag = True
            End Select

            stsProcess.Value += 1
        Next

        ' RezeptMax is the number of entries actually opened, which can be fewer than the RE count
        ' used to size RezeptInfo.
        RezeptMax = tmpCountEx
        ' The title date comes from the largest request month seen across all IR rows, not from
        ' the last one.
        Dim tmpDispTitle As String = StrConv(Nengappi(SeikyuNenGetuNew, 0), VbStrConv.Wide)
        ' タイトルバーの表示
        Dim tmpDispSyaKoku As String = ""
        ' The bracket label follows SyaKoku: "3" when the IR rows disagreed, "0" when no IR row
        ' was read at all.
        Select Case SyaKoku
            Case Is = CStr(1)
                tmpDispSyaKoku = "［社保］"
            Case Is = CStr(2)
                tmpDispSyaKoku = "［国保］"
            Case Is = CStr(3)
                tmpDispSyaKoku = "［社保・国保］"
            Case Is = CStr(0)
                tmpDispSyaKoku = "［その他］"
        End Select
        ' The title combines the request month, the insurer label, the GO totals and the facility
        ' values from the last IR row, followed by ProcName and ProcVer.
        Me.Text = tmpDispTitle & tmpDispSyaKoku & "全件：" & CStr(TotalKensu) & "件 / " & CStr(TotalTensu) & _
            "点 - 県番[" & KenNo & "] 医コ[" & KikanCode & "] " & KikanName & " " & KikanTel & _
            " - " & ProcName & " Ver." & ProcVer
        ' A KikanByosyo value of 200 or more switches the label text. The value is the one left by
        ' the last RE with a non-blank field 12, or whatever it held before this load.
        If KikanByosyo >= 200 Then
            lblGSaisin.Text = "　外 来 診療料"
        Else
            lblGSaisin.Text = "　再　　　　診"
        End If

        ' データ解析終了
        ' ステータスバーの表示を元に戻す
        stsStatusStr.Text = ""
        stsProcess.Value = 0

        '{マウスのカーソルを元に戻す}
        Me.Cursor = Cursors.Default

        '{レセプト管理件数画面}
        txtDispRezeptMax.Text = CStr(RezeptMax)

        ' JyuranInfoGet is called only after RezeptInfo and RezeptMax are complete.
        JyuranInfoGet()

        '{レセプト明細件数画面}
        DispRezeptNo = DispRezeptNoCheck(1, 2)
        txtDispRezeptNow.Text = CStr(DispRezeptNo)
        ' DispRezeptNoCheck(1, 2) chooses the receipt number that is both shown in the text box
        ' and passed to GetMeisai.
        GetMeisai(DispRezeptNo, 0)

    End Sub
End Class
