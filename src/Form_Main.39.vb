' Filters the claims loaded for the main form in two stages. The first stage checks each claim's
' header columns in RezeptInfo against the shared filter settings and writes "1" or "0" into
' column 4. When content condition set 1 has an entry, the second stage groups the surviving
' claims and scans their RezeptData lines against up to five condition sets. It writes per-line
' results to ModuleMain.FilterData and FilterDataComment, and drops whole groups that fail.
' FilterCnt is shared by both stages: it counts processed claims in the first and claims with a
' marked line in the second.
Option Explicit On

Imports ERezept2.ModuleCode


Partial Public Class Form_Main
    Inherits Form


    ''' <summary>
    ''' Takes no parameters and reads every setting from shared fields. Its result lives in
    ''' RezeptInfo column 4, FilterCnt, FilterSyubetu, ModuleMain.FilterData and FilterDataComment.
    ''' After the initial reset, a claim is only ever dropped by writing "0"; no later step writes
    ''' "1" back. Each check can therefore only narrow the result, and the order of the checks does
    ''' not change which claims survive, only which check raises first.
    ''' </summary>
    Private Sub DetFilSetKanjya()

        'レセプトのフィルタフラグを初期化
        Dim ii As Integer, rr As Integer
        ' i, j and k are reused by several unrelated loops in both stages, so each loop that
        ' depends on one of them sets it itself before use.
        Dim i As Integer, j As Integer, k As Integer
        Dim flgFilterSet As Boolean
        ' sData holds the comparison word of the numeric content checks: "等しい", "以上" or "以下".
        Dim sData As String

        Cursor.Current = Cursors.WaitCursor

        ' Set 1 decides whether the content stage runs at all; sets 2 to 5 are looked at only when
        ' set 1 has an entry in its first row. FilterSyubetu becomes 2 when content conditions
        ' exist and 1 when only header conditions apply.
        If FilterContents1(0, 0) <> "" Then
            flgFilterSet = True
        Else
            flgFilterSet = False
        End If

        If flgFilterSet = True Then
            FilterSyubetu = 2 '診療
        Else
            FilterSyubetu = 1 '患者
        End If

        '-----------------------------------------------------------------------------------
        ' 【基本条件のフィルター】
        '-----------------------------------------------------------------------------------
        For rr = 0 To UBound(RezeptInfo) - 1
            ' Every claim starts as passing. This reset covers rows 0 to UBound(RezeptInfo) - 1,
            ' while the checks below cover rows 0 to RezeptMax - 1.
            RezeptInfo(rr, 4) = "1"
        Next rr
        For rr = 0 To UBound(RezeptData) - 1
            ' FilterData here is the shared ModuleMain array. The local array of the same name
            ' declared inside the content stage exists only in that block, so these two lines
            ' clear the line markers and comment markers left by the previous run.
            FilterData(rr, 0) = "0"
            FilterDataComment(rr, 0) = "0"
        Next rr
        ' FilterCnt restarts at zero here and again at the start of the content stage, so its
        ' final value always belongs to the last stage that ran.
        FilterCnt = 0

        ' An exception drops the failing claim and the loop goes on with the next one. CInt and
        ' CDec raise on a blank or non-numeric column, for example the age in column 9 or the
        ' points in column 16.
        Try
            ' Every check below runs even after an earlier one has already dropped the claim. A
            ' later CInt can therefore still raise for a claim that already failed, and that claim
            ' then also shows an error message.
            For rr = 0 To RezeptMax - 1
                Try
                'フィルタ１　請求状況
                If RezeptInfo(rr, 10) = "1" And FilterSeikyu = 2 Then
                    ' Column 10 is expected to hold "1" or "2". FilterSeikyu 1 drops claims whose
                    ' column 10 is "2", and FilterSeikyu 2 drops those with "1". Any other
                    ' setting, or any other column value, leaves the claim alone.
                    RezeptInfo(rr, 4) = "0"
                ElseIf RezeptInfo(rr, 10) = "2" And FilterSeikyu = 1 Then
                    RezeptInfo(rr, 4) = "0"
                End If

                'フィルタ２　入院外来区分
                Select Case FilterNyuGai
                    Case 2  '外来
                        If RezeptInfo(rr, 15) <> "0" Then RezeptInfo(rr, 4) = "0"
                    Case 1  '入院
                        If RezeptInfo(rr, 15) <> "1" Then RezeptInfo(rr, 4) = "0"
                    Case 3  '訪問診療
                        If RezeptInfo(rr, 1) <> "8" Then RezeptInfo(rr, 4) = "0"
                    Case 4  '薬局
                        ' Column 1 goes through CInt here, so a non-numeric value raises and drops
                        ' the claim.
                        If CInt(RezeptInfo(rr, 1)) >= 4 Then RezeptInfo(rr, 4) = "0"
                End Select

                '※フィルタ(診療科)
                If FilterKa <> "0" Then
                    ' FilterKa "0" turns this check off; otherwise it is a comma list of codes.
                    ' Column 14 and each list item are compared as integers, so "07" matches "7".
                    ' A claim with a blank or non-numeric column 14 is dropped without a
                    ' comparison. A blank list item, as from a trailing comma, makes CInt raise
                    ' once the loop reaches it, and that drops the claim.
                    If IsNumeric(RezeptInfo(rr, 14)) Then
                        '診療科コードあり
                        Dim KaData() As String = Split(FilterKa, ",")
                        Dim flgKaSelect As Boolean = False
                        Dim KaCode As String
                        For Each KaCode In KaData
                            If CInt(RezeptInfo(rr, 14)) = CInt(KaCode) Then
                                flgKaSelect = True
                                Exit For
                            End If
                        Next
                        If flgKaSelect = False Then
                            RezeptInfo(rr, 4) = "0"
                        End If
                    Else
                        '診療科コードなし
                        RezeptInfo(rr, 4) = "0"
                    End If
                End If

                '※フィルタ(診療科2)
                If FilterKa2Cnt <> 0 Then
                    Dim flgKaSelect As Boolean

                    'フィルタ内容(世帯区分・和暦・性別・年・区分)'20190717追加
                    i = 0
                    flgKaSelect = False
                    ' FilterKa2Type picks which columns are compared with entries 0 to
                    ' FilterKa2Cnt - 1 of FilterKa2. Type 0 uses any of columns 36, 37 and 38,
                    ' type 1 uses column 36 only, and type 2 works like type 0 but cancels a hit
                    ' when column 37 is "::::". The entries are tried in order until one hits.
                    ' With any other type the flag stays False and the claim is dropped.
                    Select Case FilterKa2Type
                        Case 0
                            Do While flgKaSelect = False And i <= FilterKa2Cnt - 1

                                'データ世帯区分(36) 
                                '診療科2(37〜) ※第一診療科
                                '診療科2(40〜) ※第二診療科
                                '診療科2(43〜) ※第三診療科


                                'フィルタ1:New2:診療科(付加版(世帯区分足し))

                                'データチェックループ
                                'ここでフラグ(なかったら[RezeptInfo(rr,4) = "0"])
                                For j = 0 To 2
                                    ' All three columns are compared even after a hit; the Do loop
                                    ' ends only after the whole entry has been checked, because
                                    ' its condition reads the flag.
                                    If RezeptInfo(rr, 36 + j) = FilterKa2(i) Then
                                        flgKaSelect = True
                                    End If
                                Next

                                i = i + 1
                            Loop
                        Case 1
                            Do While flgKaSelect = False And i <= FilterKa2Cnt - 1
                                'フィルタ1:New2:診療科(付加版(世帯区分足し))

                                If RezeptInfo(rr, 36) = FilterKa2(i) Then
                                    flgKaSelect = True
                                End If


                                i = i + 1
                            Loop
                        Case 2
                            Do While flgKaSelect = False And i <= FilterKa2Cnt - 1

                                'データ世帯区分(36) 
                                '診療科2(37〜) ※第一診療科
                                '診療科2(40〜) ※第二診療科
                                '診療科2(43〜) ※第三診療科


                                'フィルタ1:New2:診療科(付加版(世帯区分足し))

                                'データチェックループ
                                'ここでフラグ(なかったら[RezeptInfo(rr,4) = "0"])
                                For j = 0 To 2
                                    If RezeptInfo(rr, 36 + j) = FilterKa2(i) Then
                                        flgKaSelect = True
                                    End If
                                Next
                                ' The cancel is applied for every entry, so under type 2 a claim
                                ' whose column 37 is "::::" can never pass this check, whichever
                                ' entry it matches.
                                If flgKaSelect = True And RezeptInfo(rr, 37) = "::::" Then
                                    flgKaSelect = False
                                End If

                                i = i + 1
                            Loop
                    End Select

                    If flgKaSelect = False Then
                        RezeptInfo(rr, 4) = "0"
                    End If
                End If


                '７５歳(老人)の場合
                If FilterRojin = 1 Or FilterKourei = 1 Or FilterTaisyoku = 1 Or FilterMisyu = 1 Then
                    '７５歳の時
                    If FilterRojin = 1 And Mid(RezeptInfo(rr, 17), 2, 1) <> "3" Then
                        ' Column 17 is read by position with Mid: character 2 and character 4. The
                        ' four flags combine as AND. Example: "1327" has "3" at position 2 and "7"
                        ' at position 4. It passes FilterRojin, fails FilterKourei because
                        ' position 2 is "3", fails FilterTaisyoku because position 2 is not "4",
                        ' and fails FilterMisyu because position 4 is neither "3" nor "4".
                        RezeptInfo(rr, 4) = "0"
                    End If
                    '後期高齢者の時
                    If FilterKourei = 1 Then
                        ' FilterKourei keeps a claim only when position 4 is "7", "8", "9" or "0"
                        ' and position 2 is not "3"; any other character at position 4 drops it
                        ' straight away.
                        Select Case Mid(RezeptInfo(rr, 17), 4, 1)
                            Case "7", "8", "9", "0"
                                If Mid(RezeptInfo(rr, 17), 2, 1) = "3" Then RezeptInfo(rr, 4) = "0"
                            Case Else
                                RezeptInfo(rr, 4) = "0"
                        End Select
                    End If
                    '退職者の時
                    If FilterTaisyoku = 1 And Mid(RezeptInfo(rr, 17), 2, 1) <> "4" Then
                        RezeptInfo(rr, 4) = "0"
                    End If
                    '未就学者の時
                    If FilterMisyu = 1 And Mid(RezeptInfo(rr, 17), 4, 1) <> "3" And Mid(RezeptInfo(rr, 17), 4, 1) <> "4" Then
                        RezeptInfo(rr, 4) = "0"
                    End If
                End If
                ' The range applies only when both bounds are filled; a single bound is ignored.
                ' The bounds and the claim's number are compared as Decimal, and both ends are
                ' inclusive.
                If FilterKarteIDSt <> "" And FilterKarteIDEd <> "" Then
                    '患者番号範囲指定あり
                    Dim PatiIDData As String
                    ' FilterEditKarteID 0 takes column 30 unchanged. Any other value uses column
                    ' 28, and falls back to column 5 when column 28 is blank. A numeric value goes
                    ' through CDec and back to text, so "000150" becomes "150". A non-numeric
                    ' value is only trimmed and is then dropped by the IsNumeric test below.
                    If FilterEditKarteID = 0 Then
                        PatiIDData = RezeptInfo(rr, 30)
                    Else
                        '記録条件区分
                        If RezeptInfo(rr, 28) <> "" Then
                            If IsNumeric(RezeptInfo(rr, 28)) = True Then
                                PatiIDData = CStr(CDec(RezeptInfo(rr, 28)))
                            Else
                                PatiIDData = Trim(RezeptInfo(rr, 28))
                            End If
                        Else
                            '紐付患者番号
                            If IsNumeric(RezeptInfo(rr, 5)) Then
                                PatiIDData = CStr(CDec(RezeptInfo(rr, 5)))
                            Else
                                PatiIDData = Trim(RezeptInfo(rr, 5))
                            End If
                        End If
                    End If
                    ' Example: bounds "100" and "200" with column 28 "000150" give 150, which lies
                    ' within the range, so the claim stays. A non-numeric bound makes CDec raise
                    ' for every claim, and each claim is then dropped with its own message.
                    If IsNumeric(PatiIDData) = False Then
                        RezeptInfo(rr, 4) = "0"
                    ElseIf CDec(PatiIDData) < CDec(FilterKarteIDSt) Or CDec(FilterKarteIDEd) < CDec(PatiIDData) Then
                        RezeptInfo(rr, 4) = "0"
                    End If
                End If

                '性別
                If RezeptInfo(rr, 7) = "2" And FilterSei = 1 Then
                    ' FilterSei 1 drops claims whose column 7 is "2", and FilterSei 2 drops those
                    ' with "1". Any other value in column 7 passes under either setting.
                    RezeptInfo(rr, 4) = "0"
                ElseIf RezeptInfo(rr, 7) = "1" And FilterSei = 2 Then
                    RezeptInfo(rr, 4) = "0"
                End If

                '年齢
                If CInt(RezeptInfo(rr, 9)) < FilterNenreiSt Or FilterNenreiEd < CInt(RezeptInfo(rr, 9)) Then
                    ' The age in column 9 must lie within FilterNenreiSt to FilterNenreiEd, both
                    ' ends inclusive. This check has no off switch, so the two bounds must span
                    ' every age that should pass.
                    RezeptInfo(rr, 4) = "0"
                End If

                '保険種別
                If FilterHoken <> "" Then
                    ' FilterHokenJoken 0 keeps a claim when column 11 contains FilterHoken
                    ' anywhere. FilterHokenJoken 1 keeps it only when the trimmed column 11 equals
                    ' FilterHoken exactly. Any other FilterHokenJoken applies nothing even though
                    ' FilterHoken is set.
                    If FilterHokenJoken = 0 And InStr(RezeptInfo(rr, 11), FilterHoken) = 0 Then
                        '含む
                        RezeptInfo(rr, 4) = "0"
                    ElseIf FilterHokenJoken = 1 And Trim(RezeptInfo(rr, 11)) <> FilterHoken Then
                        '等しいい
                        RezeptInfo(rr, 4) = "0"
                    End If
                End If

                '公費種別
                If FilterKouhi(0) <> "" Or FilterKouhi(1) <> "" Then
                    Dim flg1 As Boolean, flg2 As Boolean

                    ' Column 12 is read as a run of two-character codes. A claim with a blank
                    ' column 12 is dropped here unless column 11 begins with "12".
                    If RezeptInfo(rr, 12) = "" And Mid(RezeptInfo(rr, 11), 1, 2) <> "12" Then RezeptInfo(rr, 4) = "0"

                    ' A blank filter entry counts as already met. An entry of "12" is also met by
                    ' column 11 beginning with "12", without looking at column 12.
                    If FilterKouhi(0) = "" Or (Mid(RezeptInfo(rr, 11), 1, 2) = "12" And FilterKouhi(0) = "12") Then
                        flg1 = True
                    Else
                        flg1 = False
                    End If
                    If FilterKouhi(1) = "" Or (Mid(RezeptInfo(rr, 11), 1, 2) = "12" And FilterKouhi(1) = "12") Then
                        flg2 = True
                    Else
                        flg2 = False
                    End If

                    i = 1
                    ' Walks column 12 two characters at a time until both entries are met.
                    ' Example: column 12 "1021" with entries "21" and "" starts with flg2 True,
                    ' reads "10" and then "21", sets flg1 and passes. Len / 2 is a Double, so an
                    ' odd trailing character is never read: a length of 5 reads pairs 1 and 2
                    ' only.
                    Do While i <= Len(RezeptInfo(rr, 12)) / 2 And (flg1 = False Or flg2 = False)
                        Dim kouhi As String
                        kouhi = Mid(RezeptInfo(rr, 12), 2 * (i - 1) + 1, 2)
                        If kouhi = FilterKouhi(0) Then flg1 = True
                        If kouhi = FilterKouhi(1) Then flg2 = True
                        i = i + 1
                    Loop
                    If flg1 = False Or flg2 = False Then RezeptInfo(rr, 4) = "0"
                End If

                '点数
                If CInt(RezeptInfo(rr, 16)) < FilterTenSt Or FilterTenEd < CInt(RezeptInfo(rr, 16)) Then
                    ' The points in column 16 must lie within FilterTenSt to FilterTenEd, both
                    ' inclusive. Like the age check, this check is always applied.
                    RezeptInfo(rr, 4) = "0"
                End If

                '初診
                If RezeptInfo(rr, 20) <> "1" And FilterSyoki = 1 Then
                    ' FilterSyoki, FilterNikkei and FilterMemo act only when set to 1. The first
                    ' two then require column 20 or column 21 to be "1", and the memo filter
                    ' requires a non-blank column 25.
                    RezeptInfo(rr, 4) = "0"
                End If

                '日計
                If RezeptInfo(rr, 21) <> "1" And FilterNikkei = 1 Then
                    RezeptInfo(rr, 4) = "0"
                End If

                'メモ
                If RezeptInfo(rr, 25) = "" And FilterMemo = 1 Then
                    RezeptInfo(rr, 4) = "0"
                End If

                '点検フィルタ
                If FilterTenken = 1 Then
                    ' FilterTenken 1 and 2 select opposite values of column 29, and
                    ' SpecialCheckLabel 1 swaps them. With label 1, setting 1 keeps claims whose
                    ' column 29 is not "0"; with any other label it keeps those whose column 29 is
                    ' not "1". Setting 2 does the reverse.
                    If SpecialCheckLabel = 1 Then
                        If RezeptInfo(rr, 29) = "0" Then RezeptInfo(rr, 4) = "0"
                    Else
                        If RezeptInfo(rr, 29) = "1" Then RezeptInfo(rr, 4) = "0"
                    End If
                End If
                If FilterTenken = 2 Then
                    If SpecialCheckLabel = 1 Then
                        If RezeptInfo(rr, 29) = "1" Then RezeptInfo(rr, 4) = "0"
                    Else
                        If RezeptInfo(rr, 29) = "0" Then RezeptInfo(rr, 4) = "0"
                    End If
                End If

                '点検結果フィルタ
                If FilterTenkenKekka = 1 Then
                    'あり
                    If pnlTenkenKekkaArea.Visible = True Then
                        ' TenkenKekkaCheck decides per claim: setting 1 keeps claims where it
                        ' returns True, and setting 2 keeps those where it returns False. While
                        ' pnlTenkenKekkaArea is hidden, either setting drops every claim without
                        ' calling TenkenKekkaCheck.
                        If TenkenKekkaCheck(rr) = False Then RezeptInfo(rr, 4) = "0"
                    Else
                        RezeptInfo(rr, 4) = "0"
                    End If
                ElseIf FilterTenkenKekka = 2 Then
                    'なし
                    If pnlTenkenKekkaArea.Visible = True Then
                        If TenkenKekkaCheck(rr) = True Then RezeptInfo(rr, 4) = "0"
                    Else
                        RezeptInfo(rr, 4) = "0"
                    End If
                End If

                '事由
                If FilterJiyuu(0) <> "" Or FilterJiyuu(1) <> "" Or FilterJiyuu(2) <> "" Then
                    ' The code in column 18 is compared as an integer with each non-blank
                    ' FilterJiyuu entry, and one hit is enough. A blank column 18 is dropped
                    ' before the comparison, so CInt never sees it.
                    If RezeptInfo(rr, 18) = "" Then
                        RezeptInfo(rr, 4) = "0"
                    Else
                        Dim flgJiyuu As Boolean
                        flgJiyuu = False
                        For i = 0 To 2
                            If FilterJiyuu(i) <> "" Then
                                If CInt(RezeptInfo(rr, 18)) = CInt(FilterJiyuu(i)) Then
                                    flgJiyuu = True
                                End If
                            End If
                        Next
                        If flgJiyuu = False Then
                            RezeptInfo(rr, 4) = "0"
                        End If
                    End If
                End If

                '特記
                If FilterTokki(0) <> "" Then
                    Dim str As String
                    Dim flgTokki As Boolean
                    ' A blank column 19 drops the claim here. The loop below then makes no pass,
                    ' because its bound works out to -1.
                    If RezeptInfo(rr, 19) = "" Then RezeptInfo(rr, 4) = "0"

                    flgTokki = False
                    ' Column 19 is read as two-character codes, each compared as an integer. A
                    ' filter entry "99" matches any code of 20 or more. FilterTokki(2) is tried
                    ' only when FilterTokki(1) is filled. Example: column 19 "0325" with
                    ' FilterTokki(0) = "99" first reads 3, which misses, then 25, which is at
                    ' least 20, so the claim stays.
                    For i = 0 To Len(RezeptInfo(rr, 19)) / 2 - 1
                        str = Mid(RezeptInfo(rr, 19), i * 2 + 1, 2)
                        If CInt(str) = CInt(FilterTokki(0)) Or (CInt(str) >= 20 And FilterTokki(0) = "99") Then
                            flgTokki = True
                            Exit For
                        End If
                        If FilterTokki(1) <> "" Then
                            If CInt(str) = CInt(FilterTokki(1)) Or (CInt(str) >= 20 And FilterTokki(1) = "99") Then
                                flgTokki = True
                                Exit For
                            End If
                            If FilterTokki(2) <> "" Then
                                If CInt(str) = CInt(FilterTokki(2)) Or (CInt(str) >= 20 And FilterTokki(2) = "99") Then
                                    flgTokki = True
                                    Exit For
                                End If
                            End If
                        End If
                    Next i
                    If flgTokki = False Then RezeptInfo(rr, 4) = "0"
                End If

                '標準負担額減額認定適用区分
                If FilterHyojyunHutanKubun <> "" Then
                    ' FilterHyojyunHutanKubun is read as a set of the digits "1" to "4", and
                    ' column 35 must equal one of the digits present. Example: the filter "13"
                    ' keeps column 35 "3" and drops "2". A blank column 35 is dropped.
                    If RezeptInfo(rr, 35) <> "" Then
                        Dim flg As Boolean
                        flg = False

                        If InStr(FilterHyojyunHutanKubun, "1") <> 0 And RezeptInfo(rr, 35) = "1" Then flg = True
                        If InStr(FilterHyojyunHutanKubun, "2") <> 0 And RezeptInfo(rr, 35) = "2" Then flg = True
                        If InStr(FilterHyojyunHutanKubun, "3") <> 0 And RezeptInfo(rr, 35) = "3" Then flg = True
                        If InStr(FilterHyojyunHutanKubun, "4") <> 0 And RezeptInfo(rr, 35) = "4" Then flg = True

                        If flg = False Then
                            RezeptInfo(rr, 4) = "0"
                        End If
                    Else
                        RezeptInfo(rr, 4) = "0"
                    End If
                End If

                'DPC入院区分
                If FilterDPCNyuinKubun <> "" Then
                    ' Uses the same digit test for "1" to "3" on column 34, with one difference: a
                    ' blank column 34 passes.
                    If RezeptInfo(rr, 34) <> "" Then
                        Dim flg As Boolean
                        flg = False

                        If InStr(FilterDPCNyuinKubun, "1") <> 0 And RezeptInfo(rr, 34) = "1" Then flg = True
                        If InStr(FilterDPCNyuinKubun, "2") <> 0 And RezeptInfo(rr, 34) = "2" Then flg = True
                        If InStr(FilterDPCNyuinKubun, "3") <> 0 And RezeptInfo(rr, 34) = "3" Then flg = True

                        If flg = False Then
                            RezeptInfo(rr, 4) = "0"
                        End If
                    End If
                End If

                ' FilterCnt counts every claim the loop gets through, whether or not it passed. So
                ' the test at 413 skips the content stage only when no claim was processed, that
                ' is when RezeptMax is 0 or every claim raised.
                FilterCnt = FilterCnt + 1
                Catch ex As Exception
                    RezeptInfo(rr, 4) = "0"
                    MsgBox(CStr(rr + 1) & "件目を処理中にエラーが発生しました。" & vbCrLf & ex.Message,
                           MsgBoxStyle.Critical,
                           "基本条件フィルタ処理")
                End Try
            Next rr
        Catch ex As Exception
            MsgBox(CStr(rr + 1) & "件目を処理中にエラーが発生しました。" & vbCrLf & ex.Message,
                   MsgBoxStyle.Critical,
                   "基本条件フィルタ処理")
        End Try

        ' The content stage runs only when set 1 has a condition and at least one claim got
        ' through the first stage without an error. Claims already at "0" take no part in it and
        ' keep their result.
        If FilterCnt <> 0 And flgFilterSet = True Then
            '------------------------------------------------------------------------------
            '【診療のフィルター】
            '------------------------------------------------------------------------------
            FilterCnt = 0
            Dim ListCnt As Integer = 0
            Dim flgXMLCodeKanjyaSelected As Boolean
            ' Groups are built in these arrays, with one slot per possible group. tmpListXMLCode
            ' holds the keys: column 0 is the claim key and column 1 is the second key or "00000".
            ' tmpListKubun holds the line count. tmpListStRecData holds the comma-joined
            ' "start,end" RezeptData line pairs, and tmpListEdRecData holds the matching claim
            ' indices in the same order.
            Dim tmpListXMLCode(RezeptMax, 2) As String                  '[i,0]=リストの番号否,[i,1]=診療識別否
            Dim tmpListKubun(RezeptMax) As Integer
            Dim tmpListStRecData(RezeptMax) As String
            Dim tmpListEdRecData(RezeptMax) As String
            Dim SyoriRecNoStr As String

            tmpListXMLCode(0, 0) = ""
            tmpListKubun(0) = 0

            'リストのコードデータの取り直し
            For rr = 0 To RezeptMax - 1
                ' Reset for every claim, so a match found for the previous claim does not carry
                ' over.
                flgXMLCodeKanjyaSelected = False
                If RezeptInfo(rr, 4) <> "0" Then
                    'コードの条件があるか、数値かどうかチェックし、検索するコードを変数に入れておく
                    k = 0
                    ' The group key is column 28, or column 5 when column 28 is blank. A numeric
                    ' key is normalised through CLng, so "0042" and "42" fall into the same group,
                    ' while text is only trimmed.
                    If RezeptInfo(rr, 28) <> "" Then
                        If IsNumeric(RezeptInfo(rr, 28)) = True Then
                            SyoriRecNoStr = CStr(CLng(RezeptInfo(rr, 28)))
                        Else
                            SyoriRecNoStr = Trim(RezeptInfo(rr, 28))
                        End If
                    Else
                        If IsNumeric(RezeptInfo(rr, 5)) = True Then
                            SyoriRecNoStr = CStr(CLng(RezeptInfo(rr, 5)))
                        Else
                            SyoriRecNoStr = Trim(RezeptInfo(rr, 5))
                        End If
                    End If

                    ' Linear search of the groups found so far. With FilterTanni 1 the key alone
                    ' decides; with 2, the key and column 13 must both match; with any other value
                    ' no group is ever reused. When nothing matches, k ends at ListCnt, which
                    ' becomes the index of the new group.
                    If ListCnt <> 0 Then
                        Do While k < ListCnt
                            If tmpListXMLCode(k, 0) = SyoriRecNoStr Then
                                'フィルタ(同じXMLファイルだったら、すでに検索されたと仮定して、その位置から検索する
                                If ModuleMain.FilterTanni = 1 Then
                                    flgXMLCodeKanjyaSelected = True
                                    Exit Do
                                ElseIf ModuleMain.FilterTanni = 2 Then
                                    If tmpListXMLCode(k, 1) = RezeptInfo(rr, 13) Then
                                        flgXMLCodeKanjyaSelected = True
                                        Exit Do
                                    End If
                                End If
                            End If
                            k = k + 1
                        Loop
                    End If

                    ' Only a new group stores its keys; a group found by the search keeps the keys
                    ' it was created with. With FilterTanni 1 the second key is fixed at "00000".
                    If flgXMLCodeKanjyaSelected = False Then
                        '今の始まりのインデックス番号，終りのインデックス番号を入れておく
                        tmpListXMLCode(k, 0) = SyoriRecNoStr
                        If ModuleMain.FilterTanni = 1 Then
                            tmpListXMLCode(k, 1) = "00000"
                        ElseIf ModuleMain.FilterTanni = 2 Then
                            tmpListXMLCode(k, 1) = RezeptInfo(rr, 13)
                        End If
                    End If

                    ' A claim's lines run from its column 3 up to the line before the next claim's
                    ' column 3, or up to UBound(RezeptData) - 1 for the last claim. Example: a
                    ' column 3 of "10" followed by "15" adds the pair "10,14" and adds 5 to the
                    ' group's count. The next claim is read even when it failed, since only its
                    ' start line is used.
                    If rr <> (RezeptMax - 1) Then
                        tmpListKubun(k) += CInt(RezeptInfo(rr + 1, 3)) - CInt(RezeptInfo(rr, 3))
                        If tmpListStRecData(k) <> "" Then
                            tmpListStRecData(k) += "," & RezeptInfo(rr, 3) & "," & CStr(CInt(RezeptInfo(rr + 1, 3)) - 1)
                            tmpListEdRecData(k) += "," & CStr(rr)
                        Else
                            tmpListStRecData(k) = RezeptInfo(rr, 3) & "," & CStr(CInt(RezeptInfo(rr + 1, 3)) - 1)
                            tmpListEdRecData(k) = CStr(rr)
                        End If
                    Else
                        ' For the last claim the added count is end minus start, which is one less
                        ' than the number of its lines.
                        tmpListKubun(k) += (UBound(RezeptData) - 1) - CInt(RezeptInfo(rr, 3))
                        If tmpListStRecData(k) <> "" Then
                            tmpListStRecData(k) += "," & RezeptInfo(rr, 3) & "," & CStr(UBound(RezeptData) - 1)
                            tmpListEdRecData(k) += "," & CStr(rr)
                        Else
                            tmpListStRecData(k) = RezeptInfo(rr, 3) & "," & CStr(UBound(RezeptData) - 1)
                            tmpListEdRecData(k) = CStr(rr)
                        End If
                    End If

                    ' The group count grows only when k points one past the existing groups, that
                    ' is when a new group was just opened.
                    If k = ListCnt Then ListCnt += 1
                End If
            Next rr

            Dim XMLCodeNodeRecNum As Integer()
            Dim XMLCodeNodeRecXMLNum As String()
            ReDim XMLCodeNodeRecNum(1)          'XmlCodeNode位置
            ReDim XMLCodeNodeRecXMLNum(1)
            Dim TmpXmlCodeNodeRecData As String
            Dim FilterDataCnt As Integer

            Dim k2 As Integer
            Dim Tensuu As String
            Dim FilterData(,) As String
            Dim TenkenListData(,) As String
            Dim commentFlgArrayFlg() As Boolean
            Dim commentDataSet() As Boolean
            Dim commentCode() As String
            Dim realCommentData() As String
            Dim flg As Boolean
            Dim CheckCommentFlg As Boolean
            Dim flgTen As Boolean
            Dim flgTani As Boolean
            Dim flgKai As Boolean
            Dim flgSu As Boolean
            Dim flgFilterSet3 As Boolean

            FilterDataCnt = 0
            ' The shared results are rebuilt with one row per RezeptData line and 15 columns.
            ' ReDim without Preserve discards the markers written in the first stage, so column 0
            ' starts as Nothing, which VB string comparison treats like "".
            ReDim ModuleMain.FilterData(UBound(RezeptData), 14)
            ReDim FilterDataComment(UBound(RezeptData), 10)
            ' FilterDataComment has 11 columns per line: a hit flag in column 0, three slots of
            ' flag, code and text in columns 1 to 9 whose flags start at "0", and a kind label in
            ' column 10.
            For ii = 0 To UBound(FilterDataComment)
                FilterDataComment(ii, 1) = "0"
                FilterDataComment(ii, 4) = "0"
                FilterDataComment(ii, 7) = "0"
            Next

            ' ArrayFlg holds the verdict of each of the five sets for the current group, and is
            ' set again for every group below.
            Dim ArrayFlg() As Boolean = {True, True, True, True, True}

            Dim sytyokSelect As Integer
            Dim flgLoop As Integer = 0
            ' flgLoop is the index of the highest filled set among sets 2 to 5, and the set loop
            ' below runs from 0 to flgLoop. A set with a lower index is evaluated even when its
            ' first row is blank.
            If FilterContents5(0, 0) <> "" Then
                flgLoop = 4
            ElseIf FilterContents4(0, 0) <> "" Then
                flgLoop = 3
            ElseIf FilterContents3(0, 0) <> "" Then
                flgLoop = 2
            ElseIf FilterContents2(0, 0) <> "" Then
                flgLoop = 1
            End If

            stsStatusStr.Text = "フィルタ処理中..."
            ' The bar advances once per group, not once per claim or line.
            stsProcess.Maximum = ListCnt - 1
            stsProcess.Minimum = 0
            stsProcess.Value = 0
            Try
                'レセプトごとに当てはめていく
                For i = 0 To ListCnt - 1
                    Try
                    ' ReDim to n gives n + 1 entries, one more than the summed count of the group.
                    ReDim XMLCodeNodeRecNum(tmpListKubun(i))
                    ReDim XMLCodeNodeRecXMLNum(tmpListKubun(i))

                    Dim XCNRDataSetCnt As Integer = 0

                    Dim SpData() As String
                    Dim RecData() As String

                    ' SpData and RecData were built from the same claims in the same order, so
                    ' entry k of RecData owns pairs 2k and 2k + 1 of SpData.
                    SpData = Split(tmpListStRecData(i), ",")
                    RecData = Split(tmpListEdRecData(i), ",")
                    k = 0

                    '行データ数回ループ
                    For Each TmpXmlCodeNodeRecData In RecData
                        Dim StRecNo As Integer
                        Dim EdRecNo As Integer
                        StRecNo = CInt(SpData(k * 2))
                        EdRecNo = CInt(SpData(k * 2 + 1))
                        ' Only claims still passing add their lines. XMLCodeNodeRecNum then lists
                        ' RezeptData line indices claim by claim in ascending order, and
                        ' XCNRDataSetCnt is the number of entries filled.
                        If RezeptInfo(CInt(TmpXmlCodeNodeRecData), 4) <> "0" Then
                            For k2 = StRecNo To EdRecNo
                                XMLCodeNodeRecNum(XCNRDataSetCnt) = k2
                                ' Stored one-based, hence the - 1 wherever it indexes RezeptInfo.
                                XMLCodeNodeRecXMLNum(XCNRDataSetCnt) = CStr(CInt(TmpXmlCodeNodeRecData) + 1)
                                XCNRDataSetCnt += 1
                            Next
                        End If
                        k += 1
                    Next

                    ' Set per group before the set loop, so the bar shows the group about to be
                    ' checked.
                    stsProcess.Value = i

                    '日計,点数フィルタ設定
                    If FilterContents1(0, 0) <> "" Then
                        'フィルタがあり
                        ArrayFlg(0) = False
                    Else
                        ' ArrayFlg(n) starts False for a set with conditions and True for an empty
                        ' one. A set above flgLoop, which the set loop never reaches, therefore
                        ' keeps True and does not block the group at the end.
                        ArrayFlg(0) = True
                    End If
                    If FilterContents2(0, 0) <> "" Then
                        'フィルタがあり
                        ArrayFlg(1) = False
                    Else
                        ArrayFlg(1) = True
                    End If
                    If FilterContents3(0, 0) <> "" Then
                        'フィルタがあり
                        ArrayFlg(2) = False
                    Else
                        ArrayFlg(2) = True
                    End If
                    If FilterContents4(0, 0) <> "" Then
                        'フィルタがあり
                        ArrayFlg(3) = False
                    Else
                        ArrayFlg(3) = True
                    End If
                    If FilterContents5(0, 0) <> "" Then
                        'フィルタがあり
                        ArrayFlg(4) = False
                    Else
                        ArrayFlg(4) = True
                    End If

                    '行ごとに設定チェック
                    For sytyokSelect = 0 To flgLoop
                        Dim FilterLoopDataMaxNum As Integer

                        Select Case sytyokSelect
                            Case 0
                                ' FilterData is a local that now refers to the selected
                                ' FilterContents array. Conditions are rows 0 to UBound - 1, so
                                ' the last row of each array is never checked. Case Else is not
                                ' reached, because sytyokSelect never exceeds 4.
                                FilterData = FilterContents1
                                FilterLoopDataMaxNum = UBound(FilterData) - 1
                            Case 1
                                FilterData = FilterContents2
                                FilterLoopDataMaxNum = UBound(FilterData) - 1
                            Case 2
                                FilterData = FilterContents3
                                FilterLoopDataMaxNum = UBound(FilterData) - 1
                            Case 3
                                FilterData = FilterContents4
                                FilterLoopDataMaxNum = UBound(FilterData) - 1
                            Case 4
                                FilterData = FilterContents5
                                FilterLoopDataMaxNum = UBound(FilterData) - 1
                            Case Else
                                FilterData = FilterContents5
                                FilterLoopDataMaxNum = 0
                        End Select

                        ' ReDim Preserve keeps the rows and widens each row to 16 columns by
                        ' allocating a new array. The totals written to columns 10 to 13 below
                        ' therefore go to this copy and leave the FilterContents array unchanged.
                        ReDim Preserve FilterData(UBound(FilterData), 15)
                        ReDim commentFlgArrayFlg(FilterLoopDataMaxNum)

                        ' Per condition, commentFlgArrayFlg holds its matched flag. Column 10 is
                        ' the lowest unit price seen; it starts at "99999999" so that the first
                        ' price replaces it. Column 11 is the highest price, column 12 the summed
                        ' count, and column 13 the summed price times count.
                        For ii = 0 To FilterLoopDataMaxNum
                            commentFlgArrayFlg(ii) = False
                            FilterData(ii, 10) = "99999999"
                            FilterData(ii, 11) = "0"
                            FilterData(ii, 12) = "0"
                            FilterData(ii, 13) = "0"
                        Next

                        FilterDataCnt = XCNRDataSetCnt - 1

                        ' TenkenListData has one row per gathered line, indexed like
                        ' XMLCodeNodeRecNum. Column 0 is the row's state: "0" for no hit, "1" for
                        ' a hit, and "2" for a hit on an SI, IY or TO line whose price columns
                        ' were filled. Columns 1 to 14 are later copied to the same columns of
                        ' ModuleMain.FilterData.
                        ReDim TenkenListData(tmpListKubun(i), 14)
                        For ii = 0 To UBound(TenkenListData)
                            TenkenListData(ii, 0) = "0"
                        Next ii
                        ' Tensuu carries the last non-blank count seen in column 6 across lines
                        ' and is cleared only per set. A line with a blank column 6 therefore uses
                        ' the count of the line checked just before it, which is the next line in
                        ' file order because the scan runs backwards.
                        Tensuu = ""
                        ' CheckCommentFlg becomes True once any comment condition of this set
                        ' matches any line, and then the numeric checks are skipped for the whole
                        ' set.
                        CheckCommentFlg = False

                        'データチェックループ(最下層(Index=0)から)
                        For k = XCNRDataSetCnt - 1 To 0 Step -1
                            ' FilterDataCnt holds the RezeptData line index of the current row and
                            ' serves as the row of FilterDataComment.
                            FilterDataCnt = XMLCodeNodeRecNum(k)

                            For k2 = 0 To FilterLoopDataMaxNum
                                'フィルタデータの分割(,のカンマ区切り)
                                '０：傷病名名称部分（項目名），１：傷病名コード，２：傷病名名称コメント，３：医療行為名称
                                Dim CheckData() As String
                                ' The line is split on commas, and column 0 is its record type,
                                ' such as "SY", "SB", "SI", "SK", "IY", "TO", "CO", "BU" or "SJ".
                                ' Each category below reads only the record types it handles.
                                CheckData = Split(RezeptData(XMLCodeNodeRecNum(k)), ",")

                                Dim RecCodeName As String
                                ' Reset for every condition, so a record type that a category does
                                ' not read is searched with an empty name, and InStr finds nothing
                                ' in it.
                                RecCodeName = ""

                                ' flg is this condition's result for this line and starts False
                                ' for every pair of line and condition.
                                flg = False

                                ' Column 0 of a condition names its category, column 1 holds a
                                ' chosen code, and column 3 holds a search text that is used only
                                ' when no code is chosen.
                                Select Case FilterData(k2, 0)
                                    Case "傷病"
                                        Dim CLongCode As Integer = 99999999
                                        'フィルタデータの(傷病名名称 , 傷病名ｺｰﾄﾞ, 傷病名名称)を分割
                                        Select Case CheckData(0)
                                            Case "SY", "SB"
                                                'レセ電コード=傷病名コード
                                                If CheckData(1) <> "0000999" Then
                                                    ' The master lookups return 99999999 when the code
                                                    ' is not found, and the name then shows the raw code
                                                    ' as "？（" & code & "）". The code "0000999" skips the
                                                    ' master and takes its name from column 5 of an SY
                                                    ' line or column 3 of an SB line.
                                                    CLongCode = GetSyobyoName(CheckData(1))
                                                    If CLongCode <> 99999999 Then
                                                        RecCodeName = MstBData(CLongCode, 1)
                                                    Else
                                                        RecCodeName = "？（" & CheckData(1) & "）"
                                                    End If
                                                    If CheckData(0) = "SY" Then
                                                        If CheckData(4) <> "" Then
                                                            ' Replace puts the disease name in place of every
                                                            ' comma in the text that GetSyusyokuName returns for
                                                            ' the code in column 4 of an SY line or column 2 of
                                                            ' an SB line.
                                                            RecCodeName = Replace(ModuleCode.GetSyusyokuName(CheckData(4)), ",", RecCodeName)
                                                        End If
                                                    Else
                                                        If CheckData(2) <> "" Then
                                                            RecCodeName = Replace(ModuleCode.GetSyusyokuName(CheckData(2)), ",", RecCodeName)
                                                        End If
                                                    End If
                                                Else
                                                    If CheckData(0) = "SY" Then
                                                        RecCodeName = CheckData(5)
                                                    Else
                                                        RecCodeName = CheckData(3)
                                                    End If
                                                End If
                                                ' Column 7 is appended after a full-width space when
                                                ' present, and column 6 "01" appends " (主)". Both
                                                ' the search and the stored name include these
                                                ' additions.
                                                If UBound(CheckData) >= 7 Then
                                                    If Trim(CheckData(7)) <> "" Then
                                                        RecCodeName = RecCodeName & "　" & Trim(CheckData(7))
                                                    End If
                                                End If
                                                If CheckData(6) = "01" Then RecCodeName = RecCodeName & " (主)"

                                                ' A chosen code must equal column 1 exactly. Without
                                                ' a code, a search text containing no space, half-
                                                ' or full-width, is a plain case-sensitive substring
                                                ' test on the name.
                                                If FilterData(k2, 1) <> "" Then
                                                    If FilterData(k2, 1) = CheckData(1) Then flg = True
                                                Else
                                                    'コード選択が無い時
                                                    '検索文字列の所に半角スペースが見つかったかどうか(AND検索かどうか)
                                                    If InStr(Replace(FilterData(k2, 3), "　", " "), " ") = 0 Then
                                                        '空白がなければAND検索をしないので普通の検索
                                                        If InStr(RecCodeName, FilterData(k2, 3)) >= 1 Then flg = True
                                                    Else
                                                        'スペースによって検索文字列を検索
                                                        Dim strCheckData As String
                                                        Dim FreewordFlg As Boolean
                                                        FreewordFlg = True
                                                        ' With spaces, the text is split into terms; each
                                                        ' term must appear in the name, and a term starting
                                                        ' with "<NOT>" must not. Only the name is uppercased
                                                        ' and has "ー" replaced by "－"; the terms are used as
                                                        ' typed. Example: "ABC <NOT>X" keeps "ABCD" and
                                                        ' rejects "ABCX". An empty term, from two spaces in
                                                        ' a row, is found in any non-empty name.
                                                        For Each strCheckData In Split(Replace(FilterData(k2, 3), "　", " "), " ")
                                                            If Mid(strCheckData, 1, 5) = "<NOT>" Then
                                                                'NOT検索のとき
                                                                If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), Replace(strCheckData, "<NOT>", "")) >= 1 Then
                                                                    FreewordFlg = False
                                                                End If
                                                            Else
                                                                If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), strCheckData) = 0 Then
                                                                    FreewordFlg = False
                                                                End If
                                                            End If
                                                        Next
                                                        '普通の検索
                                                        If FreewordFlg = True Then
                                                            flg = True
                                                        End If
                                                    End If
                                                End If
                                            Case Else
                                                flg = False
                                        End Select

                                        If flg = True Then
                                            '傷病名が一致したので、検査項目を￥(0)にしておく
                                            commentFlgArrayFlg(k2) = True
                                            TenkenListData(k, 0) = "1"
                                            TenkenListData(k, 1) = "傷病名"
                                            If CLongCode <> 99999999 Then
                                                TenkenListData(k, 2) = MstBData(CLongCode, 4)
                                            Else
                                                TenkenListData(k, 2) = ""
                                            End If
                                            TenkenListData(k, 3) = CheckData(1)           'コード
                                            TenkenListData(k, 4) = RecCodeName           '名称
                                            TenkenListData(k, 5) = ""           '数量
                                            TenkenListData(k, 6) = ""           '回数
                                            TenkenListData(k, 7) = ""           '点数
                                            TenkenListData(k, 8) = ""           '略号
                                            TenkenListData(k, 9) = ""           '警告
                                            TenkenListData(k, 10) = ""           '左
                                            TenkenListData(k, 11) = ""           '点数単価
                                            TenkenListData(k, 12) = ""           '数量・回数
                                            TenkenListData(k, 13) = ""           '数量・点数
                                            TenkenListData(k, 14) = ""           'コメント
                                        End If
                                    Case "診療" 'リストの診療行為コードとの比較

                                        Dim CLongCode As Integer = 99999999
                                        Dim CheckCode As String = ""
                                        Select Case CheckData(0)
                                            Case "SI"
                                                'レセ電コード=診療行為コード
                                                CLongCode = GetMstSRecNo(CheckData(3))
                                                CheckCode = CheckData(3)
                                                If CLongCode <> 99999999 Then
                                                    RecCodeName = MstSData(CLongCode, 1)
                                                Else
                                                    RecCodeName = "？（" & CheckData(3) & "）"
                                                End If
                                            Case "SK"
                                                CheckCode = CheckData(1)

                                                If CheckData(1) <> "" Then
                                                    '点数マスタデータ取り出し添字用関数実行
                                                    CLongCode = GetMstSRecNo(CheckData(1))
                                                    If CLongCode <> 99999999 Then
                                                        RecCodeName = MstSData(CLongCode, 1)
                                                    Else
                                                        RecCodeName = "？（" & CheckData(1) & "）"
                                                    End If
                                                End If
                                                If RecCodeName = "" And CheckData(6) <> "" Then
                                                    RecCodeName = CheckData(6)
                                                End If

                                        End Select

                                        If FilterData(k2, 1) <> "" Then
                                            If FilterData(k2, 1) = CheckCode Then flg = True
                                        Else
                                            'コード選択が無い時
                                            '検索文字列の所に半角スペースが見つかったかどうか(AND検索かどうか)
                                            If InStr(Replace(FilterData(k2, 3), "　", " "), " ") = 0 Then
                                                '空白がなければAND検索をしないので普通の検索
                                                If InStr(RecCodeName, FilterData(k2, 3)) >= 1 Then flg = True
                                            Else
                                                'スペースによって検索文字列を検索
                                                Dim strCheckData As String
                                                Dim FreewordFlg As Boolean
                                                FreewordFlg = True
                                                For Each strCheckData In Split(Replace(FilterData(k2, 3), "　", " "), " ")
                                                    If Mid(strCheckData, 1, 5) = "<NOT>" Then
                                                        'NOT検索のとき
                                                        If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), Replace(strCheckData, "<NOT>", "")) >= 1 Then
                                                            FreewordFlg = False
                                                        End If
                                                    Else
                                                        If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), strCheckData) = 0 Then
                                                            FreewordFlg = False
                                                        End If
                                                    End If
                                                Next
                                                '普通の検索
                                                If FreewordFlg = True Then
                                                    flg = True
                                                End If
                                            End If
                                        End If

                                        ' Column 6 updates Tensuu for every line that has it, hit
                                        ' or not, so it also feeds the count of rows checked
                                        ' later.
                                        If UBound(CheckData) >= 6 Then
                                            If CheckData(6) <> "" Then
                                                Tensuu = CheckData(6)
                                            End If
                                        End If

                                        If flg = True Then
                                            'あったので、検査項目(0)にしておく
                                            commentFlgArrayFlg(k2) = True
                                            TenkenListData(k, 1) = "診療行為"
                                            If CLongCode <> 99999999 Then
                                                TenkenListData(k, 2) = MstSData(CLongCode, 8)
                                            Else
                                                TenkenListData(k, 2) = ""
                                            End If
                                            ' An SI hit makes the row "2". A row already "1" from
                                            ' an earlier condition of this set stays "1" unless
                                            ' the set's FilterJoken is 1.
                                            If CheckData(0) = "SI" Then
                                                'レセ電から
                                                If TenkenListData(k, 0) = "1" Then
                                                    If ModuleMain.FilterJoken(sytyokSelect) = 1 Then
                                                        TenkenListData(k, 0) = "2"
                                                    End If
                                                Else
                                                    TenkenListData(k, 0) = "2"
                                                End If
                                                TenkenListData(k, 3) = CheckCode          'コード
                                                TenkenListData(k, 4) = RecCodeName           '名称
                                                TenkenListData(k, 5) = ""           '数量
                                                TenkenListData(k, 6) = ""           '回数
                                                TenkenListData(k, 7) = ""           '点数 
                                                TenkenListData(k, 8) = ""           '略号
                                                If CLongCode <> 99999999 Then
                                                    TenkenListData(k, 9) = MstSData(CLongCode, 6)           '警告
                                                Else
                                                    TenkenListData(k, 9) = ""           '警告
                                                End If
                                                TenkenListData(k, 10) = ""           '左
                                                If CheckData(4) = "" Then
                                                    CheckData(4) = "1"
                                                End If
                                                ' The unit price is column 4, taken as "1" when
                                                ' blank. Column 13 is price times count, and is left
                                                ' blank when the count is not numeric. Example:
                                                ' price "12.5" and count "3" give "37.5".
                                                TenkenListData(k, 11) = CheckData(4)           '点数単価
                                                TenkenListData(k, 12) = Tensuu           '数量・回数
                                                If IsNumeric(Tensuu) Then
                                                    TenkenListData(k, 13) = CStr(CSng(CDbl(CheckData(4)) * CInt(Tensuu)))           '数量・点数
                                                End If
                                                TenkenListData(k, 14) = CheckData(2)

                                                '集計
                                                '点数
                                                Dim RecTen As String
                                                RecTen = CheckData(4)
                                                If CheckData(4) = "" Then
                                                    RecTen = "1"
                                                End If
                                                ' The totals gather over every line of the group
                                                ' that hits this condition. With the example above,
                                                ' the condition gains 3 in column 12 and 37.5 in
                                                ' column 13, and column 10 drops to 12.5 if that is
                                                ' the lowest price so far.
                                                If CSng(RecTen) < CSng(FilterData(k2, 10)) Then
                                                    FilterData(k2, 10) = RecTen
                                                End If
                                                If CSng(RecTen) > CSng(FilterData(k2, 11)) Then
                                                    FilterData(k2, 11) = RecTen
                                                End If
                                                '回数
                                                If IsNumeric(Tensuu) Then
                                                    FilterData(k2, 12) = CStr(CInt(FilterData(k2, 12)) + CInt(Tensuu))
                                                End If
                                                '点数
                                                If IsNumeric(Tensuu) Then
                                                    FilterData(k2, 13) = CStr(CSng(FilterData(k2, 13)) + CSng(RecTen) * CInt(Tensuu))
                                                End If
                                            Else
                                                'レセ電診療行為コードから
                                                TenkenListData(k, 0) = "1"

                                                TenkenListData(k, 3) = CheckData(1)           'レセ電コード(診療行為コード)
                                                TenkenListData(k, 4) = RecCodeName           'レセ電名称(診療行為名称)
                                                TenkenListData(k, 5) = ""           '数量
                                                TenkenListData(k, 6) = ""           '回数
                                                TenkenListData(k, 7) = ""           '点数
                                                TenkenListData(k, 8) = ""           '略号
                                                TenkenListData(k, 9) = ""           '警告
                                                TenkenListData(k, 10) = ""           '左
                                                TenkenListData(k, 11) = ""           '点数単価
                                                TenkenListData(k, 12) = ""           '数量・回数
                                                TenkenListData(k, 13) = ""           '数量・点数
                                                TenkenListData(k, 14) = ""           'コメント
                                            End If
                                        End If
                                    Case "医薬" 'リストの医薬品コードとの比較

                                        Dim CLongCode As Integer = 99999999
                                        Dim CheckCode As String = ""
                                        'レセ電コード=医薬品コード
                                        If CheckData(0) = "IY" Then
                                            CLongCode = GetMstYRecNo(CheckData(3))
                                            CheckCode = CheckData(3)
                                            If CLongCode <> 99999999 Then
                                                RecCodeName = MstYData(CLongCode, 1)
                                            Else
                                                RecCodeName = "？（" & CheckData(3) & "）"
                                            End If
                                        End If

                                        If FilterData(k2, 1) <> "" Then
                                            If FilterData(k2, 1) = CheckCode Then flg = True
                                        Else
                                            'コード選択が無い時
                                            '検索文字列の所に半角スペースが見つかったかどうか(AND検索かどうか)
                                            If InStr(Replace(FilterData(k2, 3), "　", " "), " ") = 0 Then
                                                '空白がなければAND検索をしないので普通の検索
                                                If InStr(RecCodeName, FilterData(k2, 3)) >= 1 Then flg = True
                                            Else
                                                'スペースによって検索文字列を検索
                                                Dim strCheckData As String
                                                Dim FreewordFlg As Boolean
                                                FreewordFlg = True
                                                For Each strCheckData In Split(Replace(FilterData(k2, 3), "　", " "), " ")
                                                    If Mid(strCheckData, 1, 5) = "<NOT>" Then
                                                        'NOT検索のとき
                                                        If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), Replace(strCheckData, "<NOT>", "")) >= 1 Then
                                                            FreewordFlg = False
                                                        End If
                                                    Else
                                                        If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), strCheckData) = 0 Then
                                                            FreewordFlg = False
                                                        End If
                                                    End If
                                                Next
                                                '普通の検索
                                                If FreewordFlg = True Then
                                                    flg = True
                                                End If
                                            End If
                                        End If

                                        If UBound(CheckData) >= 6 Then
                                            If CheckData(6) <> "" Then
                                                Tensuu = CheckData(6)
                                            End If
                                        End If

                                        If flg = True Then
                                            'あったので、検査項目(0)にしておく
                                            commentFlgArrayFlg(k2) = True
                                            ' An IY hit follows the same "1" or "2" rule as an SI
                                            ' hit. Its price, count and totals are worked out the
                                            ' same way, and its warning column comes from column 4
                                            ' of the drug master.
                                            If TenkenListData(k, 0) = "1" Then
                                                If ModuleMain.FilterJoken(sytyokSelect) = 1 Then
                                                    TenkenListData(k, 0) = "2"
                                                End If
                                            Else
                                                TenkenListData(k, 0) = "2"
                                            End If
                                            TenkenListData(k, 1) = "医薬品"
                                            TenkenListData(k, 2) = ""           '医薬品なし
                                            TenkenListData(k, 3) = CheckData(3)           'コード
                                            TenkenListData(k, 4) = RecCodeName           '名称
                                            TenkenListData(k, 5) = ""           '数量
                                            TenkenListData(k, 6) = ""           '回数
                                            TenkenListData(k, 7) = ""           '点数
                                            TenkenListData(k, 8) = ""           '略号
                                            If CLongCode <> 99999999 Then
                                                TenkenListData(k, 9) = MstYData(CLongCode, 4)           '警告
                                            Else
                                                TenkenListData(k, 9) = ""           '警告
                                            End If
                                            TenkenListData(k, 10) = ""           '左
                                            If CheckData(4) = "" Then
                                                CheckData(4) = "1"
                                            End If
                                            TenkenListData(k, 11) = CheckData(4)           '点数単価
                                            TenkenListData(k, 12) = Tensuu           '数量・回数
                                            ' Here the count is not tested with IsNumeric. A blank
                                            ' or non-numeric Tensuu makes CInt raise and drops the
                                            ' group's claims.
                                            TenkenListData(k, 13) = CStr(CSng(CDbl(CheckData(4)) * CInt(Tensuu)))           '数量・点数
                                            TenkenListData(k, 14) = CheckData(2)

                                            '集計
                                            '点数
                                            Dim RecTen As String
                                            RecTen = CheckData(4)
                                            If CheckData(4) = "" Then RecTen = "1"
                                            If CSng(RecTen) < CSng(FilterData(k2, 10)) Then
                                                FilterData(k2, 10) = RecTen
                                            End If
                                            If CSng(RecTen) > CSng(FilterData(k2, 11)) Then
                                                FilterData(k2, 11) = RecTen
                                            End If
                                            '回数
                                            FilterData(k2, 12) = CStr(CInt(FilterData(k2, 12)) + CInt(Tensuu))
                                            '点数
                                            FilterData(k2, 13) = CStr(CSng(FilterData(k2, 13)) + CSng(RecTen) * CInt(Tensuu))
                                        End If
                                    Case "材料" 'リストの材料コードとの比較

                                        Dim CLongCode As Integer = 99999999
                                        Dim CheckCode As String = ""
                                        'レセ電コード=医療材料コード
                                        If CheckData(0) = "TO" Then
                                            If CheckData(3) <> "777770000" Then
                                                CLongCode = GetMstTRecNo(CheckData(3))
                                                CheckCode = CheckData(3)
                                                If CLongCode <> 99999999 Then
                                                    If CheckData(10) = "" And CheckData(9) = "" Then
                                                        RecCodeName = MstTData(CLongCode, 1)
                                                    Else
                                                        RecCodeName = CheckData(9)
                                                        If CheckData(10) <> "" Then
                                                            RecCodeName = CheckData(10)
                                                        End If
                                                    End If
                                                Else
                                                    RecCodeName = "？（" & CheckData(3) & "）"
                                                End If
                                            Else
                                                RecCodeName = CheckData(9)
                                                If CheckData(10) <> "" Then
                                                    RecCodeName = CheckData(10)
                                                End If
                                            End If
                                        End If

                                        If FilterData(k2, 1) <> "" Then
                                            If FilterData(k2, 1) = CheckCode Then flg = True
                                        Else
                                            'コード選択が無い時
                                            '検索文字列の所に半角スペースが見つかったかどうか(AND検索かどうか)
                                            If InStr(Replace(FilterData(k2, 3), "　", " "), " ") = 0 Then
                                                '空白がなければAND検索をしないので普通の検索
                                                If InStr(RecCodeName, FilterData(k2, 3)) >= 1 Then flg = True
                                            Else
                                                'スペースによって検索文字列を検索
                                                Dim strCheckData As String
                                                Dim FreewordFlg As Boolean
                                                FreewordFlg = True
                                                For Each strCheckData In Split(Replace(FilterData(k2, 3), "　", " "), " ")
                                                    If Mid(strCheckData, 1, 5) = "<NOT>" Then
                                                        'NOT検索のとき
                                                        If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), Replace(strCheckData, "<NOT>", "")) >= 1 Then
                                                            FreewordFlg = False
                                                        End If
                                                    Else
                                                        If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), strCheckData) = 0 Then
                                                            FreewordFlg = False
                                                        End If
                                                    End If
                                                Next
                                                '普通の検索
                                                If FreewordFlg = True Then
                                                    flg = True
                                                End If
                                            End If
                                        End If

                                        If UBound(CheckData) >= 6 Then
                                            If CheckData(6) <> "" Then
                                                Tensuu = CheckData(6)
                                            End If
                                        End If


                                        If flg = True Then
                                            'あったので、検査項目(0)にしておく
                                            commentFlgArrayFlg(k2) = True
                                            If TenkenListData(k, 0) = "1" Then
                                                If ModuleMain.FilterJoken(sytyokSelect) = 1 Then
                                                    TenkenListData(k, 0) = "2"
                                                End If
                                            Else
                                                TenkenListData(k, 0) = "2"
                                            End If
                                            TenkenListData(k, 1) = "医療材料"
                                            TenkenListData(k, 2) = ""           '医療材料区分なし
                                            TenkenListData(k, 3) = CheckData(3)           'コード
                                            TenkenListData(k, 4) = RecCodeName           '名称
                                            TenkenListData(k, 5) = ""           '数量
                                            TenkenListData(k, 6) = ""           '回数
                                            TenkenListData(k, 7) = ""           '点数
                                            TenkenListData(k, 8) = ""           '略号
                                            ' The unit column takes column 4 of the master row.
                                            ' For a code not in the master it takes column 8 as a
                                            ' number, so "010" shows as "10", and a non-numeric
                                            ' column 8 raises.
                                            If CLongCode <> 99999999 Then
                                                TenkenListData(k, 9) = MstTData(CLongCode, 4)           '単位
                                            ElseIf Trim(CheckData(8)) <> "" Then
                                                TenkenListData(k, 9) = CStr(CDbl(CheckData(8)))
                                            Else
                                                TenkenListData(k, 9) = ""           '単位
                                            End If
                                            TenkenListData(k, 10) = ""           '左
                                            If CheckData(4) = "" Then
                                                CheckData(4) = "1"
                                            End If
                                            TenkenListData(k, 11) = CheckData(4)           '点数単価
                                            TenkenListData(k, 12) = Tensuu           '数量・回数
                                            TenkenListData(k, 13) = CStr(CSng(CDbl(CheckData(4)) * CInt(Tensuu)))           '数量・点数
                                            TenkenListData(k, 14) = CheckData(2)

                                            '集計
                                            '点数
                                            Dim RecTen As String
                                            RecTen = CheckData(4)
                                            If CheckData(4) = "" Then RecTen = "1"
                                            If CSng(RecTen) < CSng(FilterData(k2, 10)) Then
                                                FilterData(k2, 10) = RecTen
                                            End If
                                            If CSng(RecTen) > CSng(FilterData(k2, 11)) Then
                                                FilterData(k2, 11) = RecTen
                                            End If
                                            '回数
                                            FilterData(k2, 12) = CStr(CInt(FilterData(k2, 12)) + CInt(Tensuu))
                                            '点数
                                            FilterData(k2, 13) = CStr(CSng(FilterData(k2, 13)) + CSng(RecTen) * CInt(Tensuu))
                                        End If
                                    Case "ｺﾒﾝﾄ"
                                        ' Each comment condition starts with three slot flags at
                                        ' False and with empty code and text slots.
                                        ReDim commentDataSet(2)
                                        ReDim commentCode(3)
                                        ReDim realCommentData(3)

                                        Select Case CheckData(0)
                                            Case "CO"
                                                ' A CO line is a comment of its own: its text comes
                                                ' from GetCommentName with columns 3 and 4, a chosen
                                                ' code is compared with column 3, and a hit is
                                                ' recorded like a disease hit.
                                                RecCodeName = Trim(GetCommentName(CheckData(3), CheckData(4)))
                                                If FilterData(k2, 1) <> "" Then
                                                    If FilterData(k2, 1) = CheckData(3) Then flg = True
                                                Else
                                                    If InStr(Replace(FilterData(k2, 3), "　", " "), " ") = 0 Then
                                                        '空白がなければフリーワード検索をしないので普通の検索
                                                        If InStr(RecCodeName, FilterData(k2, 3)) >= 1 Then flg = True
                                                    Else
                                                        'スペースによって検索文字列を検索
                                                        Dim strCheckData As String
                                                        Dim FreewordFlg As Boolean
                                                        FreewordFlg = True
                                                        For Each strCheckData In Split(Replace(FilterData(k2, 3), "　", " "), " ")
                                                            If Mid(strCheckData, 1, 5) = "<NOT>" Then
                                                                'NOT検索のとき
                                                                If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), Replace(strCheckData, "<NOT>", "")) >= 1 Then
                                                                    FreewordFlg = False
                                                                End If
                                                            Else
                                                                If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), strCheckData) = 0 Then
                                                                    FreewordFlg = False
                                                                End If
                                                            End If
                                                        Next
                                                        '普通の検索
                                                        If FreewordFlg = True Then
                                                            flg = True
                                                        End If
                                                    End If
                                                End If

                                                If flg = True Then
                                                    'あったので、検査項目(0)にしておく
                                                    commentFlgArrayFlg(k2) = True
                                                    TenkenListData(k, 0) = "1"
                                                    TenkenListData(k, 1) = "コメント"
                                                    TenkenListData(k, 2) = ""           'コメントなし
                                                    TenkenListData(k, 3) = CheckData(3)           'コード
                                                    TenkenListData(k, 4) = RecCodeName           '名称
                                                    TenkenListData(k, 5) = ""           '数量
                                                    TenkenListData(k, 6) = ""           '回数
                                                    TenkenListData(k, 7) = ""           '点数
                                                    TenkenListData(k, 8) = ""           '略号
                                                    TenkenListData(k, 9) = ""           '警告
                                                    TenkenListData(k, 10) = ""           '左
                                                    TenkenListData(k, 11) = ""           '点数単価
                                                    TenkenListData(k, 12) = ""           '数量・回数
                                                    TenkenListData(k, 13) = ""           '数量・点数
                                                    TenkenListData(k, 14) = CheckData(2)           'コメント
                                                End If
                                            Case "SI", "IY", "TO"
                                                '診療コメント
                                                If CInt(tmpListXMLCode(i, 1)) >= 42004 Then
                                                    Select Case CheckData(0)
                                                        Case "SI", "IY"
                                                            'コメントラベル
                                                            'レセ電コード=診療行為コード
                                                            If CheckData(7) <> "" Then
                                                                commentCode(0) = CheckData(7)           'コード
                                                                realCommentData(0) = Trim(GetCommentName(CheckData(7), CheckData(8)))                'コメント
                                                            Else
                                                                commentCode(0) = ""
                                                                realCommentData(0) = ""
                                                            End If
                                                            If CheckData(9) <> "" Then
                                                                commentCode(1) = CheckData(9)           'コード
                                                                realCommentData(1) = Trim(GetCommentName(CheckData(9), CheckData(10)))                'コメント
                                                            Else
                                                                commentCode(1) = ""
                                                                realCommentData(1) = ""
                                                            End If
                                                            If CheckData(11) <> "" Then
                                                                commentCode(2) = CheckData(11)           'コード
                                                                realCommentData(2) = Trim(GetCommentName(CheckData(11), CheckData(12)))                'コメント
                                                            Else
                                                                commentCode(2) = ""
                                                                realCommentData(2) = ""
                                                            End If

                                                        Case "TO"
                                                            'コメントラベル
                                                            'レセ電コード=医療材料コード
                                                            If CheckData(11) <> "" Then
                                                                commentCode(0) = CheckData(11)           'コード
                                                                ' Unlike the SI and IY slots, TO comment texts are
                                                                ' stored without Trim, so surrounding spaces take
                                                                ' part in the search.
                                                                realCommentData(0) = GetCommentName(CheckData(11), CheckData(12))           'コメント
                                                            Else
                                                                commentCode(0) = ""
                                                                realCommentData(0) = ""
                                                            End If
                                                            If CheckData(13) <> "" Then
                                                                commentCode(1) = CheckData(13)           'コード
                                                                realCommentData(1) = GetCommentName(CheckData(13), CheckData(14))           'コメント
                                                            Else
                                                                commentCode(1) = ""
                                                                realCommentData(1) = ""
                                                            End If
                                                            If CheckData(15) <> "" Then
                                                                commentCode(2) = CheckData(15)           'コード
                                                                realCommentData(2) = GetCommentName(CheckData(15), CheckData(16))           'コメント
                                                            Else
                                                                commentCode(2) = ""
                                                                realCommentData(2) = ""
                                                            End If
                                                    End Select
                                                End If

                                                'フィルタコメント設定
                                                '------------------------------------------------------------------------------------------------------------
                                                If realCommentData(0) <> "" Then
                                                    For ii = 0 To 2
                                                        If FilterData(k2, 1) <> "" Then
                                                            If FilterData(k2, 1) = commentCode(ii) Then
                                                                commentDataSet(ii) = True
                                                            End If
                                                        ElseIf realCommentData(ii) <> "" Then
                                                            If InStr(Replace(FilterData(k2, 3), "　", " "), " ") = 0 Then
                                                                '空白がなければフリーワード検索をしないので普通の検索
                                                                If InStr(realCommentData(ii), FilterData(k2, 3)) >= 1 Then commentDataSet(ii) = True
                                                            Else
                                                                'スペースによって検索文字列を検索
                                                                Dim strCheckData As String
                                                                Dim FreewordFlg As Boolean
                                                                FreewordFlg = True
                                                                For Each strCheckData In Split(Replace(FilterData(k2, 3), "　", " "), " ")
                                                                    If Mid(strCheckData, 1, 5) = "<NOT>" Then
                                                                        'NOT検索のとき
                                                                        If InStr(Trim(Replace(StrConv(realCommentData(ii), vbUpperCase), "ー", "－")), Replace(strCheckData, "<NOT>", "")) >= 1 Then
                                                                            FreewordFlg = False
                                                                        End If
                                                                    Else
                                                                        If InStr(Trim(Replace(StrConv(realCommentData(ii), vbUpperCase), "ー", "－")), strCheckData) = 0 Then
                                                                            FreewordFlg = False
                                                                        End If
                                                                    End If
                                                                Next
                                                                '普通の検索
                                                                If FreewordFlg = True Then
                                                                    commentDataSet(ii) = True
                                                                End If
                                                            End If
                                                        End If
                                                    Next
                                                    ' Any single slot hit makes the condition match for
                                                    ' this line.
                                                    For ii = 0 To 2
                                                        If commentDataSet(ii) = True Then
                                                            flg = True
                                                        End If
                                                    Next

                                                    If flg = True Then
                                                        '一致した場合、検査結果をセット
                                                        commentFlgArrayFlg(k2) = True
                                                        ' A comment hit sets CheckCommentFlg for the whole
                                                        ' set, so the numeric checks below are skipped for
                                                        ' every condition of the set.
                                                        CheckCommentFlg = True

                                                        ' The line's row in FilterDataComment gets "1" in
                                                        ' column 0 and, for each slot that hit, its flag,
                                                        ' code and text. Slots that missed keep whatever an
                                                        ' earlier condition stored. Column 10 labels the
                                                        ' kind of line.
                                                        FilterDataComment(FilterDataCnt, 0) = "1"
                                                        If commentDataSet(0) Then
                                                            FilterDataComment(FilterDataCnt, 1) = "1"
                                                            FilterDataComment(FilterDataCnt, 2) = commentCode(0)
                                                            FilterDataComment(FilterDataCnt, 3) = realCommentData(0)
                                                        End If
                                                        If commentDataSet(1) Then
                                                            FilterDataComment(FilterDataCnt, 4) = "1"
                                                            FilterDataComment(FilterDataCnt, 5) = commentCode(1)
                                                            FilterDataComment(FilterDataCnt, 6) = realCommentData(1)
                                                        End If
                                                        If commentDataSet(2) Then
                                                            FilterDataComment(FilterDataCnt, 7) = "1"
                                                            FilterDataComment(FilterDataCnt, 8) = commentCode(2)
                                                            FilterDataComment(FilterDataCnt, 9) = realCommentData(2)
                                                        End If

                                                        'コメントリスト更新
                                                        Select Case CheckData(0)
                                                            Case "SI"
                                                                FilterDataComment(FilterDataCnt, 10) = "診療コメント"
                                                                ' For the comment's own line, columns 2 to 14 of the
                                                                ' result row are filled from the master, as for an
                                                                ' SI hit. Columns 0 and 1 are left unchanged, so the
                                                                ' row counts as a hit only if another condition
                                                                ' marked it.
                                                                Dim CLongCode2 As Integer = 99999999
                                                                CLongCode2 = GetMstSRecNo(CheckData(3))
                                                                If CLongCode2 <> 99999999 Then
                                                                    RecCodeName = MstSData(CLongCode2, 1)
                                                                Else
                                                                    RecCodeName = "？（" & CheckData(3) & "）"
                                                                End If
                                                                If CheckData(6) <> "" Then
                                                                    Tensuu = CheckData(6)
                                                                End If
                                                                If CLongCode2 <> 99999999 Then
                                                                    TenkenListData(k, 2) = MstSData(CLongCode2, 8)
                                                                Else
                                                                    TenkenListData(k, 2) = ""
                                                                End If           '医療行為区分
                                                                TenkenListData(k, 3) = CheckData(3)           'コード
                                                                TenkenListData(k, 4) = RecCodeName           '名称
                                                                TenkenListData(k, 5) = ""           '数量
                                                                TenkenListData(k, 6) = ""           '回数
                                                                TenkenListData(k, 7) = ""           '点数
                                                                TenkenListData(k, 8) = ""           '略号
                                                                TenkenListData(k, 9) = If(CLongCode2 <> 99999999, MstSData(CLongCode2, 6), "")           '警告
                                                                TenkenListData(k, 10) = ""           '左
                                                                If CheckData(4) = "" Then
                                                                    CheckData(4) = "1"
                                                                End If
                                                                TenkenListData(k, 11) = CheckData(4)           '点数単価
                                                                TenkenListData(k, 12) = Tensuu           '数量・回数
                                                                TenkenListData(k, 13) = CStr(CSng(CDbl(CheckData(4)) * CInt(Tensuu)))           '数量・点数
                                                                TenkenListData(k, 14) = CheckData(2)           'コメント

                                                            Case "IY"
                                                                FilterDataComment(FilterDataCnt, 10) = "医薬コメント"
                                                                'タイトルコード(医薬コメント(診療行為コード)) = コメント(3)
                                                                '------------------------------------------------------------
                                                                Dim CLongCode2 As Integer = 99999999
                                                                'レセ電コード=医薬品コード
                                                                If CheckData(0) = "IY" Then
                                                                    CLongCode2 = GetMstYRecNo(CheckData(3))
                                                                    If CLongCode2 <> 99999999 Then
                                                                        RecCodeName = MstYData(CLongCode2, 1)
                                                                    Else
                                                                        RecCodeName = "？（" & CheckData(3) & "）"
                                                                    End If
                                                                End If
                                                                TenkenListData(k, 2) = ""           '医薬品分類なし
                                                                TenkenListData(k, 3) = CheckData(3)           'コード
                                                                TenkenListData(k, 4) = RecCodeName           '名称
                                                                TenkenListData(k, 5) = ""           '数量
                                                                TenkenListData(k, 6) = ""           '回数
                                                                TenkenListData(k, 7) = ""           '点数
                                                                TenkenListData(k, 8) = ""           '略号
                                                                TenkenListData(k, 9) = If(CLongCode2 <> 99999999, MstYData(CLongCode2, 4), "")           '警告
                                                                TenkenListData(k, 10) = ""           '左
                                                                If CheckData(4) = "" Then
                                                                    CheckData(4) = "1"
                                                                End If
                                                                TenkenListData(k, 11) = CheckData(4)           '点数単価
                                                                TenkenListData(k, 12) = Tensuu           '数量・回数
                                                                TenkenListData(k, 13) = CStr(CSng(CDbl(CheckData(4)) * CInt(Tensuu)))           '数量・点数
                                                                TenkenListData(k, 14) = CheckData(2)           'コメント
                                                                '------------------------------------------------------------
                                                            Case "TO"
                                                                FilterDataComment(FilterDataCnt, 10) = "材料コメント"
                                                                'タイトルコード(材料コメント(診療行為コード)) = コメント(3)
                                                                '------------------------------------------------------------
                                                                Dim CLongCode2 As Integer = 99999999
                                                                If CheckData(0) = "TO" Then
                                                                    If CheckData(3) <> "777770000" Then
                                                                        CLongCode2 = GetMstTRecNo(CheckData(3))
                                                                        If CLongCode2 <> 99999999 Then
                                                                            If CheckData(10) = "" And CheckData(9) = "" Then
                                                                                RecCodeName = MstTData(CLongCode2, 1)
                                                                            Else
                                                                                RecCodeName = CheckData(9)
                                                                                If CheckData(10) <> "" Then
                                                                                    RecCodeName = CheckData(10)
                                                                                End If
                                                                            End If
                                                                        Else
                                                                            RecCodeName = "？（" & CheckData(3) & "）"
                                                                        End If
                                                                    Else
                                                                        RecCodeName = CheckData(9)
                                                                        If CheckData(10) <> "" Then
                                                                            RecCodeName = CheckData(10)
                                                                        End If
                                                                    End If
                                                                End If
                                                                TenkenListData(k, 2) = ""           '医療材料区分なし
                                                                TenkenListData(k, 3) = CheckData(3)           'コード
                                                                TenkenListData(k, 4) = RecCodeName           '名称
                                                                TenkenListData(k, 5) = ""           '数量
                                                                TenkenListData(k, 6) = ""           '回数
                                                                TenkenListData(k, 7) = ""           '点数
                                                                TenkenListData(k, 8) = ""           '略号
                                                                TenkenListData(k, 9) = If(CLongCode2 <> 99999999, MstTData(CLongCode2, 4), "")           '単位
                                                                TenkenListData(k, 10) = ""           '左
                                                                If CheckData(4) = "" Then
                                                                    CheckData(4) = "1"
                                                                End If
                                                                TenkenListData(k, 11) = CheckData(4)           '点数単価
                                                                TenkenListData(k, 12) = Tensuu           '数量・回数
                                                                TenkenListData(k, 13) = CStr(CSng(CDbl(CheckData(4)) * CInt(Tensuu)))           '数量・点数
                                                                TenkenListData(k, 14) = CheckData(2)           'コメント
                                                                '------------------------------------------------------------
                                                        End Select
                                                    End If
                                                End If
                                        End Select
                                    Case "分類"
                                        ' A BU line's name comes from GetBunruiKubun for column 1.
                                        ' A chosen code is compared here without regard to case,
                                        ' unlike the other categories.
                                        If CheckData(0) = "BU" Then
                                            RecCodeName = GetBunruiKubun(CheckData(1))

                                            If FilterData(k2, 1) <> "" Then
                                                If LCase(FilterData(k2, 1)) = LCase(CheckData(1)) Then flg = True
                                            Else
                                                'コード選択が無い時
                                                '検索文字列の所に半角スペースが見つかったかどうか(AND検索かどうか)
                                                If InStr(Replace(FilterData(k2, 3), "　", " "), " ") = 0 Then
                                                    '空白がなければAND検索をしないので普通の検索
                                                    If InStr(RecCodeName, FilterData(k2, 3)) >= 1 Then flg = True
                                                Else
                                                    'スペースによって検索文字列を検索
                                                    Dim strCheckData As String
                                                    Dim FreewordFlg As Boolean
                                                    FreewordFlg = True
                                                    For Each strCheckData In Split(Replace(FilterData(k2, 3), "　", " "), " ")
                                                        If Mid(strCheckData, 1, 5) = "<NOT>" Then
                                                            'NOT検索のとき
                                                            If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), Replace(strCheckData, "<NOT>", "")) >= 1 Then
                                                                FreewordFlg = False
                                                            End If
                                                        Else
                                                            If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), strCheckData) = 0 Then
                                                                FreewordFlg = False
                                                            End If
                                                        End If
                                                    Next
                                                    '普通の検索
                                                    If FreewordFlg = True Then
                                                        flg = True
                                                    End If
                                                End If
                                            End If

                                            If flg = True Then
                                                '診断群分類が一致したので、検査項目を￥(0)にしておく
                                                commentFlgArrayFlg(k2) = True
                                                TenkenListData(k, 0) = "1"
                                                TenkenListData(k, 1) = "診断群分類"
                                                TenkenListData(k, 2) = ""           '医療行為区分
                                                TenkenListData(k, 3) = CheckData(1)           'コード
                                                TenkenListData(k, 4) = RecCodeName           '名称
                                                TenkenListData(k, 5) = ""           '数量
                                                TenkenListData(k, 6) = ""           '回数
                                                TenkenListData(k, 7) = ""           '点数
                                                TenkenListData(k, 8) = ""           '略号
                                                TenkenListData(k, 9) = ""           '警告
                                                TenkenListData(k, 10) = ""           '左
                                                TenkenListData(k, 11) = ""           '点数単価
                                                TenkenListData(k, 12) = ""           '数量・回数
                                                TenkenListData(k, 13) = ""           '数量・点数
                                                TenkenListData(k, 14) = ""           'コメント
                                            End If
                                        End If
                                    Case "詳記"
                                        ' An SJ line is matched only by search text on column 2; a
                                        ' chosen code in the condition is not consulted.
                                        If CheckData(0) = "SJ" Then
                                            RecCodeName = CheckData(2)

                                            If InStr(Replace(FilterData(k2, 3), "　", " "), " ") = 0 Then
                                                '空白がなければフリーワード検索をしないので普通の検索
                                                If InStr(RecCodeName, FilterData(k2, 3)) >= 1 Then flg = True
                                            Else
                                                'スペースによって検索文字列を検索
                                                Dim strCheckData As String
                                                Dim FreewordFlg As Boolean
                                                FreewordFlg = True
                                                For Each strCheckData In Split(Replace(FilterData(k2, 3), "　", " "), " ")
                                                    If Mid(strCheckData, 1, 5) = "<NOT>" Then
                                                        'NOT検索のとき
                                                        If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), Replace(strCheckData, "<NOT>", "")) >= 1 Then
                                                            FreewordFlg = False
                                                        End If
                                                    Else
                                                        If InStr(Trim(Replace(StrConv(RecCodeName, vbUpperCase), "ー", "－")), strCheckData) = 0 Then
                                                            FreewordFlg = False
                                                        End If
                                                    End If
                                                Next
                                                '普通の検索
                                                If FreewordFlg = True Then
                                                    flg = True
                                                End If
                                            End If

                                            If flg = True Then
                                                '症状詳記が一致したので、検査項目を￥(0)にしておく
                                                commentFlgArrayFlg(k2) = True
                                                TenkenListData(k, 0) = "1"
                                                TenkenListData(k, 1) = "症状詳記"
                                                TenkenListData(k, 2) = ""           '医療行為区分
                                                TenkenListData(k, 3) = CheckData(1)           'コード
                                                TenkenListData(k, 4) = RecCodeName           '名称
                                                TenkenListData(k, 5) = ""           '数量
                                                TenkenListData(k, 6) = ""           '回数
                                                TenkenListData(k, 7) = ""           '点数
                                                TenkenListData(k, 8) = ""           '略号
                                                TenkenListData(k, 9) = ""           '警告
                                                TenkenListData(k, 10) = ""           '左
                                                TenkenListData(k, 11) = ""           '点数単価
                                                TenkenListData(k, 12) = ""           '数量・回数
                                                TenkenListData(k, 13) = ""           '数量・点数
                                                TenkenListData(k, 14) = ""           'コメント
                                            End If
                                        End If
                                End Select
                            Next

                            FilterDataCnt -= 1
                        Next k

                        ' The set's FilterJoken decides how its conditions combine: 0 passes when
                        ' any condition matched, 1 only when all did. Example: matched flags True
                        ' and False give True under 0 and False under 1. This flg only gates the
                        ' numeric checks; the set's verdict is worked out again from the flags
                        ' further down.
                        If FilterJoken(sytyokSelect) = 0 Then
                            flg = False
                        Else
                            flg = True
                        End If
                        For k = 0 To FilterLoopDataMaxNum                'フィルタ条件数検索,。
                            '検索条件がAND検索
                            If FilterJoken(sytyokSelect) = 0 And commentFlgArrayFlg(k) = True Then
                                flg = True
                            End If
                            '検索条件がOR検索
                            If FilterJoken(sytyokSelect) = 1 And commentFlgArrayFlg(k) = False Then
                                flg = False
                            End If
                        Next
                        '検査結果フラグがtrueで、コメントのフラグがfalseであれば、数値条件を検査
                        If flg = True And CheckCommentFlg = False Then
                            For k = 0 To FilterLoopDataMaxNum
                                ' A condition with any numeric field filled in columns 5 to 8 is
                                ' decided again by those fields. Its flag is reset to False under
                                ' FilterJoken 0 and to True under 1.
                                If FilterData(k, 5) <> "" _
                                    Or FilterData(k, 6) <> "" _
                                    Or FilterData(k, 7) <> "" _
                                    Or FilterData(k, 8) <> "" Then
                                    '数値条件がある場合
                                    If FilterJoken(sytyokSelect) = 0 Then
                                        commentFlgArrayFlg(k) = False
                                    Else
                                        commentFlgArrayFlg(k) = True
                                    End If
                                End If
                            Next

                            For k = 0 To FilterLoopDataMaxNum
                                '数値条件がある場合
                                If FilterData(k, 5) <> "" _
                                    Or FilterData(k, 6) <> "" _
                                    Or FilterData(k, 7) <> "" _
                                    Or FilterData(k, 8) <> "" Then
                                    If FilterJoken(sytyokSelect) = 0 Then
                                        flg = False
                                    Else
                                        flg = True
                                    End If
                                    '点数が指定してあるか
                                    If FilterData(k, 5) = "" Then
                                        flgTen = True
                                    Else
                                        If FilterJoken(sytyokSelect) = 0 Then
                                            flgTen = False
                                        Else
                                            flgTen = True
                                        End If
                                    End If
                                    '単位が指定してあるか
                                    If FilterData(k, 6) = "" Then
                                        flgTani = True
                                    Else
                                        If FilterJoken(sytyokSelect) = 0 Then
                                            flgTani = False
                                        Else
                                            flgTani = True
                                        End If
                                    End If
                                    '回数が指定してあるか
                                    If FilterData(k, 7) = "" Then
                                        flgKai = True
                                    Else
                                        If FilterJoken(sytyokSelect) = 0 Then
                                            flgKai = False
                                        Else
                                            flgKai = True
                                        End If
                                    End If
                                    '数量が指定してあるか
                                    If FilterData(k, 8) = "" Then
                                        flgSu = True
                                    Else
                                        If FilterJoken(sytyokSelect) = 0 Then
                                            flgSu = False
                                        Else
                                            flgSu = True
                                        End If
                                    End If

                                    ' Runs backwards over the group's rows and reads only rows
                                    ' marked "1" or "2". The four test flags persist from row to
                                    ' row. Under FilterJoken 0 the tests may be met by different
                                    ' rows, and once all are met every later marked row is set to
                                    ' "1". Under 1, the first failing row sets its own row and
                                    ' every later marked row to "0".
                                    For j = XCNRDataSetCnt - 1 To 0 Step -1
                                        '結果がある場合
                                        If TenkenListData(j, 0) = "2" Or TenkenListData(j, 0) = "1" Then
                                            'フィルタ点数があるか
                                            If flgTen = False And FilterJoken(sytyokSelect) = 0 Or flgTen = True And FilterJoken(sytyokSelect) = 1 Then
                                                'データがある場合
                                                If FilterData(k, 5) <> "" Then
                                                    'フィルタ回数と実データ回数とあっているか
                                                    If CInt(FilterData(k, 12)) > CInt(ModuleMain.RezeptInfo(CInt(XMLCodeNodeRecXMLNum(j)) - 1, 27)) Then
                                                        'フィルタ点数判定と結果初期化
                                                        If FilterJoken(sytyokSelect) = 0 Then
                                                            ' The test above reads as (flgTen False and
                                                            ' FilterJoken 0) or (flgTen True and FilterJoken 1),
                                                            ' because And binds tighter than Or. This test
                                                            ' compares the condition's summed count in column 12
                                                            ' with column 27 of the row's own claim; column 5
                                                            ' only switches the test on.
                                                            flgTen = True
                                                        End If
                                                    Else
                                                        '回数が符合してない場合
                                                        If FilterJoken(sytyokSelect) = 1 Then
                                                            flgTen = False
                                                        End If
                                                    End If
                                                End If
                                            End If

                                            'フィルタ数量があるか
                                            If flgSu = False And FilterJoken(sytyokSelect) = 0 Or flgSu = True And FilterJoken(sytyokSelect) = 1 Then
                                                'データがある場合
                                                If FilterData(k, 8) <> "" Then
                                                    ' Column 9 holds the comparison word shared by the
                                                    ' quantity, unit and count tests: "等しい" for equal,
                                                    ' "以上" for at least, "以下" for at most. Any other
                                                    ' word leaves the flag as it is. The quantity test
                                                    ' compares the summed price times count in column 13
                                                    ' with column 8.
                                                    sData = FilterData(k, 9)

                                                    Select Case sData
                                                        Case "等しい"
                                                            If CSng(FilterData(k, 13)) = CSng(FilterData(k, 8)) Then
                                                                If FilterJoken(sytyokSelect) = 0 Then
                                                                    flgSu = True
                                                                End If
                                                            Else
                                                                If FilterJoken(sytyokSelect) = 1 Then
                                                                    flgSu = False
                                                                End If
                                                            End If
                                                        Case "以上"
                                                            If CSng(FilterData(k, 13)) >= CSng(FilterData(k, 8)) Then
                                                                If FilterJoken(sytyokSelect) = 0 Then
                                                                    flgSu = True
                                                                End If
                                                            Else
                                                                If FilterJoken(sytyokSelect) = 1 Then
                                                                    flgSu = False
                                                                End If
                                                            End If
                                                        Case "以下"
                                                            If CSng(FilterData(k, 13)) <= CSng(FilterData(k, 8)) Then
                                                                If FilterJoken(sytyokSelect) = 0 Then
                                                                    flgSu = True
                                                                End If
                                                            Else
                                                                If FilterJoken(sytyokSelect) = 1 Then
                                                                    flgSu = False
                                                                End If
                                                            End If
                                                    End Select
                                                End If
                                            End If

                                            'フィルタ単位があるか
                                            If flgTani = False And FilterJoken(sytyokSelect) = 0 Or flgTani = True And FilterJoken(sytyokSelect) = 1 Then
                                                'データがある場合
                                                If FilterData(k, 6) <> "" Then
                                                    ' The unit test compares this row's own unit price,
                                                    ' not a total, with column 6, so different rows can
                                                    ' give different outcomes.
                                                    sData = FilterData(k, 9)

                                                    Select Case sData
                                                        Case "等しい"
                                                            If CSng(TenkenListData(j, 11)) = CSng(FilterData(k, 6)) Then
                                                                If FilterJoken(sytyokSelect) = 0 Then
                                                                    flgTani = True
                                                                End If
                                                            Else
                                                                If FilterJoken(sytyokSelect) = 1 Then
                                                                    flgTani = False
                                                                End If
                                                            End If
                                                        Case "以上"
                                                            If CSng(TenkenListData(j, 11)) >= CSng(FilterData(k, 6)) Then
                                                                If FilterJoken(sytyokSelect) = 0 Then
                                                                    flgTani = True
                                                                End If
                                                            Else
                                                                If FilterJoken(sytyokSelect) = 1 Then
                                                                    flgTani = False
                                                                End If
                                                            End If
                                                        Case "以下"
                                                            If CSng(TenkenListData(j, 11)) <= CSng(FilterData(k, 6)) Then
                                                                If FilterJoken(sytyokSelect) = 0 Then
                                                                    flgTani = True
                                                                End If
                                                            Else
                                                                If FilterJoken(sytyokSelect) = 1 Then
                                                                    flgTani = False
                                                                End If
                                                            End If
                                                    End Select
                                                End If
                                            End If

                                            'フィルタ回数があるか
                                            If flgKai = False And FilterJoken(sytyokSelect) = 0 Or flgKai = True And FilterJoken(sytyokSelect) = 1 Then
                                                'データがある場合
                                                If FilterData(k, 7) <> "" Then
                                                    ' The count test compares the summed count in column
                                                    ' 12 with column 7. Example: two hit lines with
                                                    ' counts 2 and 3 give 5, so "以上" with 4 is met and
                                                    ' "以下" with 4 is not.
                                                    sData = FilterData(k, 9)

                                                    Select Case sData
                                                        Case "等しい"
                                                            If CInt(FilterData(k, 12)) = CInt(FilterData(k, 7)) Then
                                                                If FilterJoken(sytyokSelect) = 0 Then
                                                                    flgKai = True
                                                                End If
                                                            Else
                                                                If FilterJoken(sytyokSelect) = 1 Then
                                                                    flgKai = False
                                                                End If
                                                            End If
                                                        Case "以上"
                                                            If CInt(FilterData(k, 12)) >= CInt(FilterData(k, 7)) Then
                                                                If FilterJoken(sytyokSelect) = 0 Then
                                                                    flgKai = True
                                                                End If
                                                            Else
                                                                If FilterJoken(sytyokSelect) = 1 Then
                                                                    flgKai = False
                                                                End If
                                                            End If
                                                        Case "以下"
                                                            If CInt(FilterData(k, 12)) <= CInt(FilterData(k, 7)) Then
                                                                If FilterJoken(sytyokSelect) = 0 Then
                                                                    flgKai = True
                                                                End If
                                                            Else
                                                                If FilterJoken(sytyokSelect) = 1 Then
                                                                    flgKai = False
                                                                End If
                                                            End If
                                                    End Select
                                                End If
                                            End If

                                            '条件に同じ物があったとき・・・
                                            If flgTen = True And flgTani = True And flgKai = True And flgSu = True Then
                                                ' Both branches mark the row "1". Only FilterJoken 0
                                                ' also sets the condition as matched, because under
                                                ' 1 the condition was reset to True and stays so
                                                ' unless a test failed.
                                                If FilterJoken(sytyokSelect) = 0 Then
                                                    commentFlgArrayFlg(k) = True
                                                    TenkenListData(j, 0) = "1"
                                                Else
                                                    TenkenListData(j, 0) = "1"
                                                End If
                                            ElseIf FilterJoken(sytyokSelect) <> 0 Then
                                                '条件に同じ物がなかったとき・・・
                                                commentFlgArrayFlg(k) = False
                                                TenkenListData(j, 0) = "0"
                                            End If
                                        End If
                                    Next
                                Else
                                    ' A condition without numeric fields marks rows again by their
                                    ' stored values. A chosen code must equal column 3; otherwise
                                    ' the search text must be a plain substring of column 4,
                                    ' without the term handling used during the scan. Rows with an
                                    ' empty name are skipped, and rows that do not match keep
                                    ' their state.
                                    For j = XCNRDataSetCnt - 1 To 0 Step -1
                                        flgFilterSet3 = False

                                        If FilterJoken(sytyokSelect) = 0 Then
                                            flgFilterSet3 = False
                                        Else
                                            flgFilterSet3 = True
                                        End If

                                        If TenkenListData(j, 4) <> "" Then
                                            '名称がある場合
                                            If FilterData(k, 1) <> "" Then
                                                If FilterData(k, 1) = TenkenListData(j, 3) Then
                                                    If FilterJoken(sytyokSelect) = 0 Then
                                                        flgFilterSet3 = True
                                                    End If
                                                Else
                                                    If FilterJoken(sytyokSelect) = 1 Then
                                                        flgFilterSet3 = False
                                                    End If
                                                End If
                                            Else
                                                'コード選択が無い時
                                                If InStr(TenkenListData(j, 4), FilterData(k, 3)) >= 1 Then
                                                    If FilterJoken(sytyokSelect) = 0 Then
                                                        flgFilterSet3 = True
                                                    End If
                                                Else
                                                    If FilterJoken(sytyokSelect) = 1 Then
                                                        flgFilterSet3 = False
                                                    End If
                                                End If
                                            End If
                                            If flgFilterSet3 = True Then
                                                If FilterJoken(sytyokSelect) = 0 Then
                                                    commentFlgArrayFlg(k) = True
                                                    TenkenListData(j, 0) = "1"
                                                Else
                                                    TenkenListData(j, 0) = "1"
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If

                        'アンマッチかマッチかチェック(0=マッチ検査,1=アンマッチ検査)
                        If FilterJoken(sytyokSelect) = 0 Then
                            ' This is the set's verdict: FilterUnMatch 0 asks for matches and any
                            ' other value asks for misses. Under FilterJoken 0, one matched
                            ' condition passes the set, or with FilterUnMatch one missed
                            ' condition. Under 1, all conditions must match, or with FilterUnMatch
                            ' none may.
                            If FilterUnMatch(sytyokSelect) = 0 Then
                                ArrayFlg(sytyokSelect) = False
                                For k = 0 To FilterLoopDataMaxNum
                                    If commentFlgArrayFlg(k) = True Then
                                        ArrayFlg(sytyokSelect) = True
                                    End If
                                Next
                            Else
                                ArrayFlg(sytyokSelect) = False
                                For k = 0 To FilterLoopDataMaxNum
                                    If commentFlgArrayFlg(k) = False Then
                                        ArrayFlg(sytyokSelect) = True
                                    End If
                                Next
                            End If
                        Else
                            If FilterUnMatch(sytyokSelect) = 0 Then
                                ArrayFlg(sytyokSelect) = True
                                For k = 0 To FilterLoopDataMaxNum
                                    If commentFlgArrayFlg(k) = False Then
                                        ArrayFlg(sytyokSelect) = False
                                    End If
                                Next
                            Else
                                ArrayFlg(sytyokSelect) = True
                                For k = 0 To FilterLoopDataMaxNum
                                    If commentFlgArrayFlg(k) = True Then
                                        ArrayFlg(sytyokSelect) = False
                                    End If
                                Next
                            End If
                        End If

                        'レセから事由、点数、回数(点数*回数),点数、数量をセット
                        If ArrayFlg(sytyokSelect) = True Then
                            ' A passing set copies its rows into ModuleMain.FilterData. Column 0
                            ' is never lowered once it is "1". Columns 1 to 14 are written only
                            ' while column 4 is still blank, so the first set that names a line
                            ' keeps its display values, and a row copied in that pass with "2" is
                            ' turned into "1".
                            For k = XCNRDataSetCnt - 1 To 0 Step -1
                                If ModuleMain.FilterData(XMLCodeNodeRecNum(k), 0) <> "1" Then
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 0) = TenkenListData(k, 0)
                                End If

                                If ModuleMain.FilterData(XMLCodeNodeRecNum(k), 4) = "" Then
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 1) = TenkenListData(k, 1)           '項目名
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 2) = TenkenListData(k, 2)           '自由名称
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 3) = TenkenListData(k, 3)           'コード
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 4) = TenkenListData(k, 4)           '名称
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 5) = TenkenListData(k, 5)           '数量
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 6) = TenkenListData(k, 6)           '回数
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 7) = TenkenListData(k, 7)           '点数
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 8) = TenkenListData(k, 8)           '略号
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 9) = TenkenListData(k, 9)           '警告
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 10) = TenkenListData(k, 10)           '左
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 11) = TenkenListData(k, 11)           '点数単価
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 12) = TenkenListData(k, 12)           '数量・回数
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 13) = TenkenListData(k, 13)           '数量・点数
                                    ModuleMain.FilterData(XMLCodeNodeRecNum(k), 14) = TenkenListData(k, 14)           'コメント
                                    If ModuleMain.FilterData(XMLCodeNodeRecNum(k), 0) = "2" Then
                                        '該当なし削除のために、検索条件に該当した行は０(検査項目の事)
                                        ModuleMain.FilterData(XMLCodeNodeRecNum(k), 0) = "1"
                                    End If
                                End If
                            Next
                        End If
                    Next

                    '前回のリストの更新(構成)
                    flg = True
                    ' The group passes only when all five set verdicts are True; empty sets kept
                    ' their preset True.
                    If ArrayFlg(0) = False Then flg = False
                    If ArrayFlg(1) = False Then flg = False
                    If ArrayFlg(2) = False Then flg = False
                    If ArrayFlg(3) = False Then flg = False
                    If ArrayFlg(4) = False Then flg = False

                    If flg = False Then
                        For k = XCNRDataSetCnt - 1 To 0 Step -1
                            ' A failing group drops every claim that contributed lines; the stored
                            ' numbers are one-based, hence the - 1.
                            ModuleMain.RezeptInfo(CInt(XMLCodeNodeRecXMLNum(k)) - 1, 4) = "0"
                        Next
                    Else
                        'レセごとに構成にフィルタされたか見る
                        k = XCNRDataSetCnt
                        Do While k > 0
                            k = k - 1

                            Dim flgNoXMLSet As Boolean
                            Dim flgNoXMLEd As Boolean
                            flgNoXMLSet = False
                            flgNoXMLEd = False

                            Dim oneNum As String
                            oneNum = XMLCodeNodeRecXMLNum(k)

                            Do While k >= 0 And flgNoXMLEd = False
                                If oneNum = XMLCodeNodeRecXMLNum(k) Then
                                    '同じxmlの時
                                    If ModuleMain.FilterData(XMLCodeNodeRecNum(k), 0) <> "0" Then
                                        'フィルタされない行があったら
                                        flgNoXMLSet = True
                                        k = k - 1
                                    Else
                                        k = k - 1
                                    End If
                                Else
                                    flgNoXMLEd = True
                                End If
                            Loop
                            ' The inner loop stops with k on the last row of the next claim.
                            ' Adding 1 here lets the outer loop's k - 1 start the next run on that
                            ' same row.
                            If flgNoXMLEd = True Then k = k + 1

                            If flgNoXMLSet = True Then
                                FilterCnt += 1
                            End If
                        Loop
                    End If
                    Catch ex As Exception
                        ' An error in a group drops every claim listed for it, including one that
                        ' was already at "0" before the lines were gathered, and the loop goes on
                        ' with the next group.
                        For Each ClaimNo As String In Split(tmpListEdRecData(i), ",")
                            RezeptInfo(CInt(ClaimNo), 4) = "0"
                        Next
                        MsgBox(CStr(i + 1) & "件目を処理中にエラーが発生しました。" & vbCrLf & ex.Message,
                               MsgBoxStyle.Critical,
                               "診療内容条件フィルタ処理")
                    End Try
                Next i
            Catch ex As Exception
                ' An error outside the checks of a single group ends the content stage. i + 1 is
                ' the one-based group number.
                MsgBox(CStr(i + 1) & "件目を処理中にエラーが発生しました。" & vbCrLf & ex.Message,
                       MsgBoxStyle.Critical,
                       "診療内容条件フィルタ処理")
            End Try
            ' The status text and the bar are cleared only after the content stage; the first
            ' stage never changes them.
            stsStatusStr.Text = ""
            stsProcess.Value = 0
        End If

        ' Restores the cursor set at the start, after both stages have finished or been skipped.
        Cursor.Current = Cursors.Default

    End Sub


End Class
