Partial Public Class Form_Main
    Inherits Form

    ''' <summary>
    ''' Filters the loaded claims in two passes and leaves each verdict in RezeptInfo column 4,
    ''' where "1" means kept and "0" means dropped. The basic pass tests each claim's summary fields
    ''' in RezeptInfo against the Filter* settings. The content pass runs only when group 1 has a
    ''' condition and the basic pass visited at least one claim. It scans each claim's lines in
    ''' RezeptData against up to five condition groups and writes the matched lines into FilterData
    ''' and FilterDataComment. FilterSyubetu and FilterCnt are also left set for the caller.
    ''' </summary>
    Private Sub DetFilSet()
        ' These counters are shared across the whole method. i drives the basic pass and k the
        ' content pass, and each appears in its pass's error message. l is the current RezeptData
        ' line, and m and n index conditions and groups. j is used both as a loop index and as a
        ' parsed two-digit code.
        Dim i, j, k, l, m, n As Integer
        ' flag is reused for each test in turn: a list hit, the combined options, a line match, a
        ' group's AND/OR result and the final claim verdict. Each use sets it before reading it.
        Dim flag As Boolean
        ' flag2 tracks the count criterion (column 5) of one condition during the numeric check
        ' further down.
        Dim flag2 As Boolean
        ' commentFlag is set when a line matches through its attached comments. Its value after
        ' the line scan decides whether the numeric and re-check step runs for the group.
        Dim commentFlag As Boolean
        ' contentsFlag decides both FilterSyubetu and whether the content pass runs at all.
        Dim contentsFlag As Boolean
        ' karteid holds the chart id chosen for the range test. It is rebuilt for every claim
        ' while both range bounds are set.
        Dim karteid As String

        ' The wait cursor is restored at both exits: the early return after the basic pass and the
        ' end of the method, which is also reached after a caught exception.
        Cursor.Current = Cursors.WaitCursor

        ' Content filtering runs only when group 1 has a condition; conditions in groups 2 to 5
        ' are ignored without one in group 1.
        If FilterContents1(0, 0) <> "" Then
            contentsFlag = True
        Else
            contentsFlag = False
        End If

        ' FilterSyubetu is set before any filtering, so it stays set even when an exception ends a
        ' pass early.
        If contentsFlag = True Then
            ' FilterSyubetu records the mode: 2 with content conditions, 1 with basic conditions
            ' only.
            FilterSyubetu = 2
        Else
            FilterSyubetu = 1
        End If


        ' Every claim starts as kept ("1"). Each basic condition below can only clear it to "0",
        ' so the conditions combine as AND and their order does not change the result.
        For k = 0 To UBound(RezeptInfo) - 1
            ' Rows 0 to UBound(RezeptInfo) - 1 are reset to kept. The basic pass below then reads
            ' rows 0 to RezeptMax - 1.
            RezeptInfo(k, 4) = "1"
        Next

        ' FilterData and FilterDataComment are indexed by RezeptData line, so they must already
        ' have at least this many rows when the method is entered.
        For i = 0 To UBound(RezeptData) - 1

            ' Only the mark columns are reset here; the content pass below reallocates both
            ' arrays.
            FilterData(i, 0) = "0"
            FilterDataComment(i, 0) = "0"

        Next

        ' In the basic pass FilterCnt counts the claims visited. The check after the pass uses it
        ' to learn whether any claim was processed.
        FilterCnt = 0

        ' An exception ends this loop at the failing claim; claims not yet reached keep "1".
        Try
            ' RezeptMax is the number of claims. With 0 the loop does not run, FilterCnt stays 0,
            ' and the method ends after this pass.
            For i = 0 To RezeptMax - 1

                '請求区分
                If RezeptInfo(i, 10) = "1" And FilterSeikyu = 2 Then
                    ' Field 10 "1" is dropped when FilterSeikyu is 2, and field 10 "2" when it is
                    ' 1. Any other FilterSeikyu value, or any other field value, keeps the claim.
                    ' Example: field 10 "2" with FilterSeikyu 2 is kept.
                    RezeptInfo(i, 4) = "0"
                ElseIf RezeptInfo(i, 10) = "2" And FilterSeikyu = 1 Then
                    RezeptInfo(i, 4) = "0"
                End If


                '入外区分
                Select Case FilterNyuGai
                    ' FilterNyuGai 2 keeps field 15 "0" and 1 keeps "1"; 3 keeps field 1 "8", and
                    ' 4 keeps field 1 below 4. Any other setting filters nothing.
                    Case 2
                        If RezeptInfo(i, 15) <> "0" Then
                            RezeptInfo(i, 4) = "0"
                        End If
                    Case 1
                        If RezeptInfo(i, 15) <> "1" Then
                            RezeptInfo(i, 4) = "0"
                        End If
                    Case 3
                        If RezeptInfo(i, 1) <> "8" Then
                            RezeptInfo(i, 4) = "0"
                        End If
                    Case 4
                        ' A non-numeric field 1 throws here and ends the basic pass.
                        If CInt(RezeptInfo(i, 1)) >= 4 Then
                            ' Example for setting 4: field 1 "3" is kept, while "4" or "8" drops
                            ' the claim.
                            RezeptInfo(i, 4) = "0"
                        End If

                End Select


                '科コード
                If FilterKa <> "0" Then
                    ' FilterKa "0" means no department filter. Codes compare as numbers, so "01"
                    ' matches "1". A non-numeric department on the claim drops it, and a
                    ' non-numeric code in the list throws. Example: "1,13" keeps departments 1 and
                    ' 13.
                    If IsNumeric(RezeptInfo(i, 14)) = True Then

                        ' flag records whether the claim's department equals any code in the list.
                        flag = False
                        ' Split on "," gives a single element for a single code, so "13" gives
                        ' just "13". An empty element between two commas reaches CInt and throws.
                        For Each kaCode As String In Split(FilterKa, ",")
                            ' The claim's field is converted again for each listed code. The first
                            ' equal code ends the search.
                            If CInt(RezeptInfo(i, 14)) = CInt(kaCode) Then
                                flag = True
                                Exit For
                            End If
                        Next

                        If flag = False Then RezeptInfo(i, 4) = "0"

                    Else

                        RezeptInfo(i, 4) = "0"

                    End If

                End If


                '科コード２
                If FilterKa2Cnt <> 0 Then

                    ' FilterKa2 holds FilterKa2Cnt codes. Type 0 tests fields 36 to 38 and type 1
                    ' tests field 36 only. Type 2 is like type 0, but a hit is cancelled when
                    ' field 37 is "::::", so such a claim never matches. Any other type drops
                    ' every claim.
                    m = 0
                    ' m indexes FilterKa2 and flag records a hit. Both are reset for each claim.
                    flag = False

                    Select Case FilterKa2Type

                        Case 0

                            ' The loop stops at the first code that hits, or after the last code.
                            ' Example: with FilterKa2Cnt 3 and a hit on the second code, only m =
                            ' 0 and 1 are tested. For that code the inner loop still checks all
                            ' three fields.
                            Do Until (flag = True) Or (m > FilterKa2Cnt - 1)
                                For n = 0 To 2
                                    If RezeptInfo(i, 36 + n) = FilterKa2(m) Then flag = True
                                Next
                                m += 1
                            Loop

                        Case 1

                            Do Until (flag = True) Or (m > FilterKa2Cnt - 1)
                                ' Type 1 compares only field 36 with each code.
                                If RezeptInfo(i, 36) = FilterKa2(m) Then flag = True
                                m += 1
                            Loop

                        Case 2
                            Do Until (flag = True) Or (m > FilterKa2Cnt - 1)
                                For n = 0 To 2
                                    If RezeptInfo(i, 36 + n) = FilterKa2(m) Then flag = True
                                Next
                                ' Under type 2, flag is cleared again after each code whenever
                                ' field 37 is "::::". The loop therefore runs through every code
                                ' for such a claim.
                                If flag = True And RezeptInfo(i, 37) = "::::" Then flag = False
                                m += 1

                            Loop
                    End Select


                    If flag = False Then RezeptInfo(i, 4) = "0"

                End If


                '老人１・老人２・高額・乳幼児・未就学・大人
                If (FilterRojin = 1) Or (FilterKourei = 1) Or (FilterTaisyoku = 1) Or (FilterMisyu = 1) Then

                    ' The ticked options combine as OR: a claim passes if it meets any one of
                    ' them. Mid reads 1-based positions 2 and 4 of field 17; a shorter field gives
                    ' "" and matches nothing.
                    flag = False

                    'ロウ１
                    If (FilterRojin = 1) And (Mid(RezeptInfo(i, 17), 2, 1) = "3") Then flag = True

                    '高額
                    If (FilterKourei = 1) Then

                        ' Example: field 17 "X1Y8" satisfies this option. "X3Y8" does not satisfy
                        ' it through this option, because position 2 is "3".
                        Select Case Mid(RezeptInfo(i, 17), 4, 1)
                            Case "7", "8", "9", "0"
                                ' This option skips claims whose position 2 is "3".
                                If (Mid(RezeptInfo(i, 17), 2, 1) <> "3") Then flag = True

                        End Select

                    End If

                    '乳幼児
                    If (FilterTaisyoku = 1) And (Mid(RezeptInfo(i, 17), 2, 1) = "4") Then flag = True

                    '未就学
                    If (FilterMisyu = 1) And (Mid(RezeptInfo(i, 17), 4, 1) = "3" Or Mid(RezeptInfo(i, 17), 4, 1) = "4") Then flag = True

                    ' A claim that meets none of the ticked options is dropped. Unticked options
                    ' never drop a claim.
                    If flag = False Then RezeptInfo(i, 4) = "0"

                End If


                'カルテＩＤ
                If (FilterKarteIDSt <> "" And FilterKarteIDEd <> "") Then

                    ' The range applies only when both bounds are set, and it is inclusive. With
                    ' FilterEditKarteID 0, field 30 is used as is; otherwise field 28 is used,
                    ' falling back to field 5 when 28 is empty.
                    If FilterEditKarteID = 0 Then
                        ' Field 30 is taken without trimming or numeric conversion. The numeric
                        ' test below still decides whether it is usable.
                        karteid = RezeptInfo(i, 30)
                    Else
                        If RezeptInfo(i, 28) <> "" Then
                            If IsNumeric(RezeptInfo(i, 28)) Then
                                ' CDec turns a numeric id such as "00123" into "123" when it is
                                ' stored in the string.
                                karteid = CDec(RezeptInfo(i, 28))
                            Else
                                ' A non-numeric id is trimmed but then fails the numeric test
                                ' below, so it drops the claim.
                                karteid = Trim(RezeptInfo(i, 28))
                            End If

                        Else
                            ' Field 5 is the fallback only when field 28 is exactly empty. A field
                            ' 28 of spaces goes through the branch above, is trimmed to "" and
                            ' then dropped.
                            If IsNumeric(RezeptInfo(i, 5)) Then
                                karteid = CDec(RezeptInfo(i, 5))
                            Else
                                karteid = Trim(RezeptInfo(i, 5))
                            End If
                        End If
                    End If


                    ' A non-numeric id drops the claim; non-numeric bounds throw.
                    If IsNumeric(karteid) = False Then
                        RezeptInfo(i, 4) = "0"
                    ElseIf CDec(karteid) < CDec(FilterKarteIDSt) Or CDec(FilterKarteIDEd) < CDec(karteid) Then
                        RezeptInfo(i, 4) = "0"
                    End If

                End If


                '性別
                If RezeptInfo(i, 7) = "2" And FilterSei = 1 Then
                    ' Field 7 "2" is dropped when FilterSei is 1, and "1" when it is 2. Other
                    ' values keep the claim.
                    RezeptInfo(i, 4) = "0"
                ElseIf RezeptInfo(i, 7) = "1" And FilterSei = 2 Then
                    ' Example: FilterSei 2 drops field 7 "1" and keeps "2". Any other FilterSei
                    ' value keeps both.
                    RezeptInfo(i, 4) = "0"
                End If


                '年齢
                If CInt(RezeptInfo(i, 9)) < FilterNenreiSt Or FilterNenreiEd < CInt(RezeptInfo(i, 9)) Then
                    ' The age range is inclusive; a non-numeric age throws and ends the basic
                    ' pass.
                    RezeptInfo(i, 4) = "0"
                End If


                '保険
                If FilterHoken <> "" Then
                    ' FilterHokenJoken 0 is a substring test; 1 is an exact test against the
                    ' trimmed field 11.
                    If FilterHokenJoken = 0 And InStr(RezeptInfo(i, 11), FilterHoken) = 0 Then
                        ' The substring test runs on the untrimmed field. Example: FilterHoken
                        ' "13" keeps field 11 "0131", because "13" is found at position 2.
                        RezeptInfo(i, 4) = "0"
                    ElseIf FilterHokenJoken = 1 And Trim(RezeptInfo(i, 11)) <> FilterHoken Then
                        ' Example: field 11 "13  " trims to "13" and is kept for FilterHoken "13".
                        ' Field 11 "0131" is dropped in this mode.
                        RezeptInfo(i, 4) = "0"
                    End If
                End If


                '公費
                If FilterKouhi(0) <> "" Or FilterKouhi(1) <> "" Then
                    ' Both flags are assigned on every path below before they are read.
                    Dim flag3 As Boolean
                    Dim flag4 As Boolean

                    ' Field 12 is a run of 2-character codes, e.g. "5180" gives "51" and "80". A
                    ' claim with none is dropped unless field 11 starts with "12", whatever the
                    ' slots below decide.
                    If RezeptInfo(i, 12) = "" And Mid(RezeptInfo(i, 11), 1, 2) <> "12" Then
                        RezeptInfo(i, 4) = "0"
                    End If
                    ' An empty slot is satisfied. A slot of "12" is satisfied when field 11 starts
                    ' with "12". Otherwise the slot must equal one of the codes in field 12, and
                    ' both slots must be satisfied.
                    If FilterKouhi(0) = "" Or Mid(RezeptInfo(i, 11), 1, 2) = "12" And FilterKouhi(0) = "12" Then
                        ' And binds tighter than Or, so this reads: slot empty, or (field 11
                        ' starts with "12" and the slot is "12"). Example: slot "12" with field 11
                        ' "1201" is satisfied at once. Slot "12" with field 11 "0601" has to be
                        ' found among the codes in field 12.
                        flag3 = True
                    Else
                        flag3 = False
                    End If
                    If FilterKouhi(1) = "" Or Mid(RezeptInfo(i, 11), 1, 2) = "12" And FilterKouhi(1) = "12" Then
                        flag4 = True

                    Else
                        flag4 = False
                    End If

                    ' j is the 1-based index of a two-character code in field 12.
                    j = 1
                    ' The loop stops early once both slots are satisfied.
                    Do While j <= Len(RezeptInfo(i, 12)) / 2 And (flag3 = False Or flag4 = False)
                        ' Example: j = 2 reads characters 3 and 4.
                        Dim kouhiCode As String = Mid(RezeptInfo(i, 12), 2 * (j - 1) + 1, 2)
                        If kouhiCode = FilterKouhi(0) Then
                            flag3 = True
                        End If
                        If kouhiCode = FilterKouhi(1) Then
                            flag4 = True
                        End If
                        j += 1
                    Loop

                    If flag3 = False Or flag4 = False Then
                        ' Example: slots "51" and "80" with field 12 "5180" keep the claim. With
                        ' field 12 "51" only, slot 2 stays unsatisfied and the claim is dropped.
                        RezeptInfo(i, 4) = "0"
                    End If


                End If

                '点数
                If CInt(RezeptInfo(i, 16)) < FilterTenSt Or FilterTenEd < CInt(RezeptInfo(i, 16)) Then
                    ' The points range is inclusive; non-numeric points throw and end the basic
                    ' pass.
                    RezeptInfo(i, 4) = "0"
                End If


                '初診
                If (RezeptInfo(i, 20) <> "1") And (FilterSyoki = 1) Then
                    ' FilterSyoki 1 keeps only claims whose field 20 is "1". Any other setting
                    ' leaves this test out.
                    RezeptInfo(i, 4) = "0"
                End If


                '日計
                If (RezeptInfo(i, 21) <> "1") And (FilterNikkei = 1) Then
                    ' FilterNikkei 1 likewise keeps only claims whose field 21 is "1".
                    RezeptInfo(i, 4) = "0"
                End If

                'コメント
                If (RezeptInfo(i, 25) = "") And (FilterMemo = 1) Then
                    ' FilterMemo 1 keeps only claims with a non-empty field 25.
                    RezeptInfo(i, 4) = "0"
                End If

                '点検
                If (FilterTenken = 1) Then
                    ' SpecialCheckLabel reverses the meaning of field 29. FilterTenken 1 drops "0"
                    ' when it is 1 and "1" otherwise; FilterTenken 2 does the opposite. Values
                    ' other than "0" and "1" are kept in every case.
                    If SpecialCheckLabel = 1 Then
                        If (RezeptInfo(i, 29) = "0") Then
                            RezeptInfo(i, 4) = "0"
                        End If
                    Else
                        If (RezeptInfo(i, 29) = "1") Then
                            RezeptInfo(i, 4) = "0"
                        End If
                    End If
                End If
                ' The two FilterTenken settings are separate If blocks. FilterTenken holds one
                ' value, so at most one of them runs for a claim.
                If (FilterTenken = 2) Then

                    If SpecialCheckLabel = 1 Then
                        If (RezeptInfo(i, 29) = "1") Then
                            RezeptInfo(i, 4) = "0"
                        End If
                    Else
                        If (RezeptInfo(i, 29) = "0") Then
                            RezeptInfo(i, 4) = "0"
                        End If
                    End If
                End If


                '点検カスタム項目
                If FilterTenkenKekka = 1 Then
                    ' Setting 1 keeps claims for which TenkenKekkaCheck is True, and 2 keeps those
                    ' for which it is False. While the panel is hidden, both settings drop every
                    ' claim.
                    If pnlTenkenKekkaArea.Visible = True Then
                        ' TenkenKekkaCheck is indexed by the claim number i, the same index used
                        ' for RezeptInfo.
                        If TenkenKekkaCheck(i) = False Then
                            RezeptInfo(i, 4) = "0"
                        End If
                    Else
                        RezeptInfo(i, 4) = "0"
                    End If
                ElseIf FilterTenkenKekka = 2 Then
                    If pnlTenkenKekkaArea.Visible = True Then
                        If TenkenKekkaCheck(i) = True Then
                            RezeptInfo(i, 4) = "0"
                        End If
                    Else
                        RezeptInfo(i, 4) = "0"
                    End If
                End If

                '自由
                If FilterJiyuu(0) <> "" Or FilterJiyuu(1) <> "" Or FilterJiyuu(2) <> "" Then
                    ' Up to three codes combine as OR and are compared as numbers. An empty field
                    ' 18 drops the claim, and a non-numeric value throws.
                    If RezeptInfo(i, 18) = "" Then
                        RezeptInfo(i, 4) = "0"
                    Else

                        flag = False

                        ' m walks the three slots without stopping at a hit, and empty slots are
                        ' skipped. Example: slots "5", "" and "12" keep a field 18 of "05" or
                        ' "12".
                        For m = 0 To 2

                            If FilterJiyuu(m) <> "" Then

                                If CInt(RezeptInfo(i, 18)) = CInt(FilterJiyuu(m)) Then
                                    flag = True
                                End If

                            End If

                        Next

                        If flag = False Then
                            RezeptInfo(i, 4) = "0"
                        End If

                    End If
                End If

                '特記
                If FilterTokki(0) <> "" Then

                    ' Field 19 is a run of 2-character codes, e.g. "0312" gives 3 and 12. Slot 1
                    ' is consulted only when filled, and slot 2 only when slot 1 is filled too.
                    If RezeptInfo(i, 19) = "" Then
                        RezeptInfo(i, 4) = "0"
                    Else
                        ' flag records a hit among the codes in field 19.
                        flag = False
                        ' Example: a 4-character field runs m = 0 and m = 1.
                        For m = 0 To Len(RezeptInfo(i, 19)) / 2 - 1
                            ' j is an Integer, so the two-character text is converted on
                            ' assignment. "03" becomes 3, and a non-numeric pair throws.
                            j = Mid(RezeptInfo(i, 19), (2 * m) + 1, 2)

                            ' Slots are compared as numbers, so slot "3" matches code "03". The
                            ' first matching code ends the scan.
                            If CInt(j) = CInt(FilterTokki(0)) Then
                                flag = True
                                Exit For
                            Else
                                If FilterTokki(1) <> "" Then
                                    If CInt(j) = CInt(FilterTokki(1)) Then
                                        flag = True
                                        Exit For
                                    ElseIf FilterTokki(2) <> "" Then
                                        If CInt(j) = CInt(FilterTokki(2)) Then
                                            flag = True
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If

                            ' When any slot is "99", a code whose Tokki entry is empty also counts
                            ' as a match.
                            If flag = False And (FilterTokki(0) = "99" Or FilterTokki(1) = "99" Or FilterTokki(2) = "99") Then
                                ' Tokki is looked up by the numeric code, so "07" reads Tokki(7).
                                If Tokki(CInt(j)) = "" Then
                                    flag = True
                                    Exit For
                                End If
                            End If

                        Next

                        If flag = False Then
                            RezeptInfo(i, 4) = "0"
                        End If

                    End If

                End If

                '標準負担金区分
                If FilterHyojyunHutanKubun <> "" Then

                    ' The filter holds digits "1" to "4", and field 35 must be one of them; e.g.
                    ' "13" keeps "1" and "3". An empty field 35 drops the claim.
                    If RezeptInfo(i, 35) <> "" Then
                        flag = False

                        ' InStr finds the digit anywhere in the filter string, so "31" behaves the
                        ' same as "13".
                        If InStr(FilterHyojyunHutanKubun, "1") <> 0 And RezeptInfo(i, 35) = "1" Then
                            flag = True
                        End If
                        If InStr(FilterHyojyunHutanKubun, "2") <> 0 And RezeptInfo(i, 35) = "2" Then
                            flag = True
                        End If
                        If InStr(FilterHyojyunHutanKubun, "3") <> 0 And RezeptInfo(i, 35) = "3" Then
                            flag = True
                        End If
                        If InStr(FilterHyojyunHutanKubun, "4") <> 0 And RezeptInfo(i, 35) = "4" Then
                            flag = True
                        End If

                        If flag = False Then
                            RezeptInfo(i, 4) = "0"
                        End If
                    Else
                        RezeptInfo(i, 4) = "0"
                    End If

                End If

                'DPC入院時年齢区分
                If FilterDPCNyuinKubun <> "" Then

                    ' The same test is applied to field 34 with digits 1 to 3, but an empty field
                    ' 34 keeps the claim.
                    If RezeptInfo(i, 34) <> "" Then
                        flag = False

                        ' Example: filter "23" keeps field 34 "2" or "3", drops "1", and keeps an
                        ' empty field 34.
                        If InStr(FilterDPCNyuinKubun, "1") <> 0 And RezeptInfo(i, 34) = "1" Then
                            flag = True
                        End If
                        If InStr(FilterDPCNyuinKubun, "2") <> 0 And RezeptInfo(i, 34) = "2" Then
                            flag = True
                        End If
                        If InStr(FilterDPCNyuinKubun, "3") <> 0 And RezeptInfo(i, 34) = "3" Then
                            flag = True
                        End If

                        If flag = False Then
                            RezeptInfo(i, 4) = "0"
                        End If
                    End If

                End If

                ' Every claim visited is counted, including dropped ones.
                FilterCnt += 1

            Next

        Catch ex As Exception
            ' The message shows the 1-based claim number.
            MsgBox(i + 1 & "件目を処理中にエラーが発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "基本条件フィルタ処理")
        End Try


        '基本条件に一致するレセプトがなければ処理終了
        If FilterCnt = 0 Or contentsFlag = False Then
            ' After an exception in the basic pass, FilterCnt holds only the claims finished
            ' before it. A failure on the first claim therefore also ends the method here. When
            ' there is no content condition, FilterData and FilterDataComment keep the "0" marks
            ' written before the pass.
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        'FilterCnt:診療内容条件に一致するレセプト数
        FilterCnt = 0

        ' l is reassigned for each claim below. This start value is not read.
        l = 0

        ' ReDim without Preserve resets every cell to Nothing. Rows are indexed by the absolute
        ' line number in RezeptData.
        ReDim FilterData(UBound(RezeptData), 14)
        ' FilterDataComment has 11 columns. Column 0 is the hit mark, and columns 1 to 3, 4 to 6
        ' and 7 to 9 are the flag, code and text of the three attached-comment slots. Column 10
        ' names the kind of the host line.
        ReDim FilterDataComment(UBound(RezeptData), 10)

        ' UBound without a dimension gives the row bound, so every RezeptData line gets its slot
        ' flags set.
        For i = 0 To UBound(FilterDataComment)
            ' The three slot flags of each comment row start at "0".
            FilterDataComment(i, 1) = "0"
            FilterDataComment(i, 4) = "0"
            FilterDataComment(i, 7) = "0"
        Next

        ' flagList holds one pass or fail per group for the current claim. It is reset for each
        ' claim below.
        Dim flagList() As Boolean = {True, True, True, True, True}
        ' With only group 1 filled, contentsMax stays 0 and only group 1 is scanned.
        Dim contentsMax As Integer = 0

        ' contentsMax is the index of the last group whose first cell is filled. Groups up to it
        ' are evaluated; later groups keep flagList True. Example: groups 1 and 2 filled give 1.
        If FilterContents5(0, 0) <> "" Then
            contentsMax = 4
        ElseIf FilterContents4(0, 0) <> "" Then
            contentsMax = 3
        ElseIf FilterContents3(0, 0) <> "" Then
            contentsMax = 2
        ElseIf FilterContents2(0, 0) <> "" Then
            contentsMax = 1
        End If


        ' The status text and the progress bar are cleared again at the end of the method.
        stsStatusStr.Text = "フィルタ処理中..."
        ' RezeptMax is at least 1 here, because FilterCnt is non-zero only after a claim was
        ' visited.
        stsProcess.Maximum = RezeptMax - 1
        stsProcess.Minimum = 0
        stsProcess.Value = 0


        'RezeptInfo.datを参照しながらループ
        Try
            ' The content pass visits every claim, including those the basic pass dropped. Only a
            ' failing verdict from this pass is written back.
            For k = 0 To RezeptMax - 1
                ' Value stays between Minimum 0 and Maximum RezeptMax - 1 for every k.
                stsProcess.Value = k

                ' RezeptInfo(k, 3) holds the index of the claim's first line in RezeptData. The
                ' claim ends just before the next claim's first line, or at the last line for the
                ' last claim.
                Dim intLastLine As Integer = CInt(RezeptInfo(k, 3))

                ' An empty group passes (True); a filled group has to be proven by the checks
                ' below.
                If FilterContents1(0, 0) <> "" Then
                    ' These presets are final only for groups after contentsMax. Every group up to
                    ' contentsMax is decided again after its scan, even an empty one that lies
                    ' between filled groups.
                    flagList(0) = False
                Else
                    flagList(0) = True
                End If
                If FilterContents2(0, 0) <> "" Then
                    flagList(1) = False
                Else
                    flagList(1) = True
                End If
                If FilterContents3(0, 0) <> "" Then
                    flagList(2) = False
                Else
                    flagList(2) = True
                End If
                If FilterContents4(0, 0) <> "" Then
                    flagList(3) = False
                Else
                    flagList(3) = True
                End If
                If FilterContents5(0, 0) <> "" Then
                    flagList(4) = False
                Else
                    flagList(4) = True
                End If

                ' n selects the group. FilterJoken(n) and FilterUnMatch(n) are the settings read
                ' for that group.
                For n = 0 To contentsMax

                    '診療内容の条件数（診療行為・医薬品・材料・コメント）

                    Dim FilterContentsTemp As String(,)
                    ' filterContentsMax is the index of the group's last condition row.
                    Dim filterContentsMax As Integer

                    Select Case n
                        Case 0
                            FilterContentsTemp = FilterContents1
                            ' The last row of each group array is not a condition. Example: UBound
                            ' 3 gives conditions 0 to 2.
                            filterContentsMax = UBound(FilterContents1) - 1
                        Case 1
                            FilterContentsTemp = FilterContents2
                            filterContentsMax = UBound(FilterContents2) - 1
                        Case 2
                            FilterContentsTemp = FilterContents3
                            filterContentsMax = UBound(FilterContents3) - 1
                        Case 3
                            FilterContentsTemp = FilterContents4
                            filterContentsMax = UBound(FilterContents4) - 1
                        Case 4
                            FilterContentsTemp = FilterContents5
                            filterContentsMax = UBound(FilterContents5) - 1
                        Case Else
                            FilterContentsTemp = FilterContents5
                            filterContentsMax = 0
                    End Select

                    ' FilterContentsTemp first points at the group's own array. ReDim Preserve
                    ' gives it a new 16-column array with the same rows, so the per-claim figures
                    ' written to columns 10 to 13 never reach FilterContents1 to FilterContents5.
                    ' It also makes columns up to 15 exist even when the source array is narrower.
                    ReDim Preserve FilterContentsTemp(UBound(FilterContentsTemp), 15)

                    Dim contentFlg() As Boolean
                    ' contentFlg(j) records whether condition j matched at least one line of the
                    ' claim. If a group array has a single row, filterContentsMax is -1 and no
                    ' condition is tested. The group then fails under OR and passes under AND.
                    ReDim contentFlg(filterContentsMax)

                    'FilterContentsの格納項目
                    '(0)診療内容の種別（傷病・診療・医薬・材料・コメント/分類）
                    '(1)コード値
                    '(2)カスタム
                    '（3)キーワード

                    For j = 0 To filterContentsMax
                        contentFlg(j) = False
                        ' Figures are reset for each claim and group: minimum, maximum, count sum
                        ' and amount sum.
                        FilterContentsTemp(j, 10) = "99999999"
                        FilterContentsTemp(j, 11) = "0"
                        FilterContentsTemp(j, 12) = "0"
                        FilterContentsTemp(j, 13) = "0"

                    Next

                    'RezeptData.datを参照しながらループ
                    If k <> RezeptMax - 1 Then
                        l = CInt(RezeptInfo(k + 1, 3) - 1)
                    Else
                        ' The last claim runs to the last line of RezeptData.
                        l = UBound(RezeptData)
                    End If

                    ' TmpData has one row per line of the claim, indexed by line minus
                    ' intLastLine; in the example above that is 15 rows, 0 to 14. As filled below,
                    ' column 1 is the kind label, 2 a master value, 3 the code, 4 the name, 9
                    ' another master value, 11 the quantity, 12 the field 6 value, 13 the amount
                    ' and 14 field 2. Cells stay Nothing until written.
                    Dim TmpData(l - intLastLine, 14) As String

                    For j = 0 To UBound(TmpData)
                        ' TmpData column 0 holds "0" for no match, "1" for matched, and "2" for a
                        ' matched procedure, drug or material line.
                        TmpData(j, 0) = "0"
                    Next


                    '(0)レセプトの行番号（デフォルト:0）
                    '(1)内容の種別
                    '(2)コード値
                    '(3)値
                    '(4)値
                    '(5)値
                    '(6)値...

                    Dim CommentTemp As String = ""


                    '診療内容のレセプトデータが該当する診療内容の条件に一致するか検索する
                    Do While ((l >= intLastLine) And (l >= 0))


                        '診療内容の条件が複数ある場合（例）傷病名A・B・Cの場合
                        For m = 0 To filterContentsMax

                            ' Every condition is tried on each line. A later condition that
                            ' matches the same line overwrites its detail columns.
                            Dim sgyo() As String
                            ' The line is split again for each condition, so edits made to sgyo
                            ' for one condition, such as an empty quantity set to "1", do not
                            ' carry to the next. Fields are read by fixed index, so a line with
                            ' too few fields throws and ends the content pass.
                            sgyo = Split(RezeptData(l), ",")

                            ' gyo2 collects the display name that keyword conditions are tested
                            ' against. It is reset for each condition.
                            Dim gyo2 As String = ""
                            flag = False
                            ' commentFlag is reset for every line and condition. The value tested
                            ' after the scan is therefore the one left by the last condition on
                            ' the claim's first line, which is the last one scanned.
                            commentFlag = False


                            ' TmpLine is this line's row in TmpData.
                            Dim TmpLine As Integer = l - intLastLine


                            '診療内容の種別
                            Select Case FilterContentsTemp(m, 0)

                                Case "傷病"

                                    ' Only SY and SB lines are disease lines. Any other kind
                                    ' leaves a disease condition unmatched on this line.
                                    Select Case sgyo(0)


                                        '傷病名の場合
                                        Case "SY", "SB"
                                            ' stuKey keeps 99999999 when no master lookup is made.
                                            Dim stuKey As Integer = 99999999

                                            ' For code "0000999" no master lookup is made; the
                                            ' name comes from the line itself (field 5 for SY,
                                            ' field 3 for SB).
                                            If sgyo(1) <> "0000999" Then

                                                ' GetSyobyoName returns a row of MstBData, or
                                                ' 99999999 when there is none.
                                                stuKey = GetSyobyoName(sgyo(1))

                                                ' 99999999 is handled as having no master row: the
                                                ' raw code is shown as ？（code） and the master
                                                ' columns stay empty.
                                                If stuKey <> 99999999 Then
                                                    gyo2 = MstBData(stuKey, 1)
                                                Else
                                                    gyo2 = "？（" & sgyo(1) & "）"
                                                End If

                                                If sgyo(0) = "SY" Then
                                                    ' The modifier code is field 4 on SY lines and field
                                                    ' 2 on SB lines. An empty code leaves the name
                                                    ' unchanged.
                                                    If sgyo(4) <> "" Then
                                                        ' Each comma in the modifier text from
                                                        ' GetSyusyokuName is replaced by the disease name,
                                                        ' so "A,B" with name N gives "ANB".
                                                        gyo2 = Replace(GetSyusyokuName(sgyo(4)), ",", gyo2)
                                                    End If
                                                Else
                                                    If sgyo(2) <> "" Then
                                                        gyo2 = Replace(GetSyusyokuName(sgyo(2)), ",", gyo2)
                                                    End If

                                                End If

                                            Else

                                                If sgyo(0) = "SY" Then
                                                    gyo2 = sgyo(5)
                                                Else
                                                    gyo2 = sgyo(3)
                                                End If

                                            End If

                                            ' Field 7 may be absent, so its bound is checked
                                            ' before it is appended after a full-width space.
                                            If UBound(sgyo) >= 7 Then
                                                If Trim(sgyo(7)) <> "" Then
                                                    gyo2 &= "　" & Trim(sgyo(7))
                                                End If
                                            End If

                                            ' The suffix becomes part of gyo2, so keyword
                                            ' conditions are tested against it as well.
                                            If sgyo(6) = "01" Then gyo2 &= " (主)"

                                            ' A code in column 1 takes precedence over the keyword
                                            ' in column 3. It is compared with field 1, the raw
                                            ' code, not with the displayed name.
                                            If FilterContentsTemp(m, 1) <> "" Then
                                                '値が指定されている場合
                                                If FilterContentsTemp(m, 1) = sgyo(1) Then flag = True
                                            Else

                                                ' Keyword rule, shared by every kind below.
                                                ' Full-width spaces count as separators. A single
                                                ' term is matched as typed against the raw name.
                                                ' With several terms, all must appear, and a term
                                                ' starting with "<NOT>" must not appear. The name is
                                                ' upper-cased and "ー" turned into "－" first, while
                                                ' the terms are left as typed, so they must already
                                                ' be in that form. Example: "ABC <NOT>XYZ" matches a
                                                ' name containing ABC but not XYZ.
                                                If InStr(Replace(FilterContentsTemp(m, 3), "　", " "), " ") = 0 Then
                                                    If InStr(gyo2, FilterContentsTemp(m, 3)) >= 1 Then
                                                        flag = True
                                                    End If
                                                Else
                                                    Dim TempFlag As Boolean = True
                                                    Dim ary() As String = Split(Replace(FilterContentsTemp(m, 3), "　", " "), " ")
                                                    'NOT検索かどうか評価
                                                    For Each temp As String In ary
                                                        If Mid(temp, 1, 5) = "<NOT>" Then
                                                            If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), Replace(temp, "<NOT>", "")) >= 1 Then TempFlag = False
                                                        Else
                                                            If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), temp) = 0 Then TempFlag = False
                                                        End If
                                                    Next
                                                    If TempFlag Then flag = True
                                                End If

                                            End If

                                            If flag = True Then

                                                ' contentFlg(m) feeds the group verdict after the
                                                ' scan.
                                                contentFlg(m) = True

                                                ' Disease, comment, group and note hits are marked
                                                ' "1" in their own branches. Only procedure, drug
                                                ' and material hits use "2".
                                                TmpData(TmpLine, 0) = "1"
                                                TmpData(TmpLine, 1) = "傷病名"
                                                If stuKey <> 99999999 Then
                                                    ' MstBData column 4 is stored only when a master row
                                                    ' was found.
                                                    TmpData(TmpLine, 2) = MstBData(stuKey, 4)
                                                Else
                                                    TmpData(TmpLine, 2) = ""
                                                End If
                                                TmpData(TmpLine, 3) = sgyo(1)
                                                TmpData(TmpLine, 4) = gyo2
                                                ' Columns 5 to 14 are blanked so that nothing
                                                ' written to this line by an earlier condition
                                                ' remains.
                                                TmpData(TmpLine, 5) = ""
                                                TmpData(TmpLine, 6) = ""
                                                TmpData(TmpLine, 7) = ""
                                                TmpData(TmpLine, 8) = ""
                                                TmpData(TmpLine, 9) = ""
                                                TmpData(TmpLine, 10) = ""
                                                TmpData(TmpLine, 11) = ""
                                                TmpData(TmpLine, 12) = ""
                                                TmpData(TmpLine, 13) = ""
                                                TmpData(TmpLine, 14) = ""

                                            End If

                                    End Select


                                Case "診療"

                                    '診療行為の場合
                                    Dim stuKey As Integer = 99999999
                                    ' key is the code compared with column 1: field 3 on SI lines,
                                    ' field 1 on SK lines, and "" on any other kind. A non-empty
                                    ' code condition therefore never matches other kinds.
                                    Dim key As String = ""
                                    Select Case sgyo(0)
                                        Case "SI"
                                            ' GetMstSRecNo returns a row of MstSData, or 99999999
                                            ' when there is none.
                                            stuKey = GetMstSRecNo(sgyo(3))
                                            key = sgyo(3)
                                            If stuKey <> 99999999 Then
                                                gyo2 = MstSData(stuKey, 1)
                                            Else
                                                gyo2 = "？（" & sgyo(3) & "）"
                                            End If
                                        Case "SK"
                                            key = sgyo(1)
                                            If sgyo(1) <> "" Then
                                                stuKey = GetMstSRecNo(sgyo(1))
                                                If stuKey <> 99999999 Then
                                                    gyo2 = MstSData(stuKey, 1)
                                                Else
                                                    gyo2 = "？（" & sgyo(1) & "）"
                                                End If
                                            End If

                                            ' When field 1 is empty, no master lookup is made and
                                            ' the name falls back to the text in field 6.
                                            If gyo2 = "" AndAlso sgyo(6) <> "" Then gyo2 = sgyo(6)

                                    End Select


                                    ' On lines other than SI and SK, gyo2 stays "" and a non-empty
                                    ' single keyword is not found. A keyword of two or more terms
                                    ' that all start with "<NOT>" finds nothing to exclude, so it
                                    ' matches such a line. The drug and material cases below
                                    ' behave the same on lines of other kinds.
                                    If FilterContentsTemp(m, 1) <> "" Then
                                        '値が指定されている場合
                                        If FilterContentsTemp(m, 1) = key Then flag = True
                                    Else

                                        If InStr(Replace(FilterContentsTemp(m, 3), "　", " "), " ") = 0 Then
                                            If InStr(gyo2, FilterContentsTemp(m, 3)) >= 1 Then
                                                flag = True
                                            End If
                                        Else
                                            Dim TempFlag As Boolean = True
                                            Dim ary() As String = Split(Replace(FilterContentsTemp(m, 3), "　", " "), " ")
                                            'NOT検索かどうか評価
                                            For Each temp As String In ary
                                                If Mid(temp, 1, 5) = "<NOT>" Then
                                                    If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), Replace(temp, "<NOT>", "")) >= 1 Then TempFlag = False
                                                Else
                                                    If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), temp) = 0 Then TempFlag = False
                                                End If
                                            Next
                                            If TempFlag Then flag = True
                                        End If

                                    End If

                                    ' CommentTemp is declared once per group and only overwritten
                                    ' by a non-empty field 6. A line with field 6 empty therefore
                                    ' carries the value of the line scanned before it, which is
                                    ' the following line of the claim because the scan runs
                                    ' backwards.
                                    If UBound(sgyo) >= 6 Then
                                        If sgyo(6) <> "" Then CommentTemp = sgyo(6) 'コメント
                                    End If

                                    If flag = True Then

                                        contentFlg(m) = True

                                        TmpData(TmpLine, 1) = "診療行為"
                                        If stuKey <> 99999999 Then
                                            ' MstSData column 8 goes to column 2 here, and column
                                            ' 6 goes to column 9 below.
                                            TmpData(TmpLine, 2) = MstSData(stuKey, 8)
                                        Else
                                            TmpData(TmpLine, 2) = ""
                                        End If

                                        ' SI lines get the full detail and the running figures. SK
                                        ' lines, and any other matched kind, are marked "1" with
                                        ' only their code and name.
                                        Select Case sgyo(0)
                                            Case "SI"
                                                ' A line already marked "1" by an earlier condition
                                                ' becomes "2" only under AND; under OR it keeps "1".
                                                ' An unmarked line always becomes "2".
                                                If TmpData(TmpLine, 0) = "1" Then

                                                    If FilterJoken(n) = 1 Then
                                                        TmpData(TmpLine, 0) = "2"
                                                    End If

                                                Else
                                                    TmpData(TmpLine, 0) = "2"
                                                End If

                                                TmpData(TmpLine, 3) = key
                                                TmpData(TmpLine, 4) = gyo2
                                                TmpData(TmpLine, 5) = ""
                                                TmpData(TmpLine, 6) = ""
                                                TmpData(TmpLine, 7) = ""
                                                TmpData(TmpLine, 8) = ""
                                                If stuKey <> 99999999 Then
                                                    TmpData(TmpLine, 9) = MstSData(stuKey, 6)
                                                Else
                                                    TmpData(TmpLine, 9) = ""
                                                End If
                                                TmpData(TmpLine, 10) = ""
                                                ' An empty quantity counts as 1, both in the stored
                                                ' line and in the figures below.
                                                If sgyo(4) = "" Then
                                                    sgyo(4) = "1"
                                                End If
                                                TmpData(TmpLine, 11) = sgyo(4)
                                                ' Column 12 holds the field 6 value carried in
                                                ' CommentTemp, which may come from a later line of
                                                ' the claim.
                                                TmpData(TmpLine, 12) = CommentTemp
                                                If IsNumeric(CommentTemp) Then
                                                    ' The amount is quantity times field 6, e.g. "2.5"
                                                    ' and "3" give 7.5. It is left unset when field 6 is
                                                    ' not numeric.
                                                    TmpData(TmpLine, 13) = CSng(sgyo(4)) * CInt(CommentTemp)
                                                End If
                                                TmpData(TmpLine, 14) = sgyo(2) '採用


                                                Dim temp As String = sgyo(4)
                                                If sgyo(4) = "" Then
                                                    temp = "1"
                                                End If

                                                ' Per-condition figures for this claim: column 10 is
                                                ' the minimum quantity (it starts at 99999999 so the
                                                ' first quantity replaces it), column 11 the maximum
                                                ' (starts at 0), column 12 the sum of the numeric
                                                ' field 6 values, and column 13 the sum of quantity
                                                ' times field 6. Example: one line with quantity 2
                                                ' and field 6 = 4 and one with quantity 3 and field
                                                ' 6 = 1 give 2, 3, 5 and 11.
                                                If CSng(temp) < CSng(FilterContentsTemp(m, 10)) Then FilterContentsTemp(m, 10) = temp
                                                If CSng(temp) > CSng(FilterContentsTemp(m, 11)) Then FilterContentsTemp(m, 11) = temp

                                                If IsNumeric(CommentTemp) Then
                                                    ' CInt rounds a fractional field 6 to the nearest
                                                    ' whole number, so "3.7" adds 4.
                                                    FilterContentsTemp(m, 12) = CInt(FilterContentsTemp(m, 12)) + CInt(CommentTemp)
                                                End If

                                                If IsNumeric(CommentTemp) Then
                                                    FilterContentsTemp(m, 13) = CSng(FilterContentsTemp(m, 13)) + CSng(temp) * CInt(CommentTemp)
                                                End If

                                            Case Else

                                                ' A line matched here gets no quantity and no
                                                ' figures.
                                                TmpData(TmpLine, 0) = "1"
                                                TmpData(TmpLine, 3) = sgyo(1)
                                                TmpData(TmpLine, 4) = gyo2
                                                TmpData(TmpLine, 5) = ""
                                                TmpData(TmpLine, 6) = ""
                                                TmpData(TmpLine, 7) = ""
                                                TmpData(TmpLine, 8) = ""
                                                TmpData(TmpLine, 9) = ""
                                                TmpData(TmpLine, 10) = ""
                                                TmpData(TmpLine, 11) = ""
                                                TmpData(TmpLine, 12) = ""
                                                TmpData(TmpLine, 13) = ""
                                                TmpData(TmpLine, 14) = ""


                                        End Select

                                    End If

                                Case "医薬"
                                    '医薬品の場合
                                    Dim stuKey As Integer = 99999999
                                    ' key2 is field 3 on IY lines and "" on any other kind.
                                    Dim key2 As String = ""

                                    ' Only IY lines are drug lines; their code is in field 3.
                                    If sgyo(0) = "IY" Then
                                        ' GetMstYRecNo returns a row of MstYData, or 99999999 when
                                        ' there is none.
                                        stuKey = GetMstYRecNo(sgyo(3))
                                        key2 = sgyo(3)
                                        If stuKey <> 99999999 Then
                                            gyo2 = MstYData(stuKey, 1)
                                        Else
                                            gyo2 = "？（" & sgyo(3) & "）"
                                        End If
                                    End If


                                    If FilterContentsTemp(m, 1) <> "" Then '値が指定されている場合
                                        If FilterContentsTemp(m, 1) = key2 Then flag = True
                                    Else

                                        If InStr(Replace(FilterContentsTemp(m, 3), "　", " "), " ") = 0 Then
                                            If InStr(gyo2, FilterContentsTemp(m, 3)) >= 1 Then
                                                flag = True
                                            End If
                                        Else

                                            Dim TempFlag As Boolean = True
                                            Dim ary() As String = Split(Replace(FilterContentsTemp(m, 3), "　", " "), " ")

                                            'NOT検索かどうか評価
                                            For Each temp As String In ary
                                                If Mid(temp, 1, 5) = "<NOT>" Then
                                                    'NOT検索の場合
                                                    If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), Replace(temp, "<NOT>", "")) >= 1 Then
                                                        TempFlag = False
                                                    End If
                                                Else
                                                    If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), temp) = 0 Then
                                                        TempFlag = False
                                                    End If
                                                End If

                                            Next

                                            If TempFlag Then
                                                flag = True
                                            End If

                                        End If

                                    End If

                                    If UBound(sgyo) >= 6 Then
                                        If sgyo(6) <> "" Then CommentTemp = sgyo(6) 'コメント
                                    End If


                                    If flag = True Then
                                        contentFlg(m) = True

                                        ' The "1" or "2" marking follows the same rule as
                                        ' procedure lines.
                                        If TmpData(TmpLine, 0) = "1" Then

                                            If FilterJoken(n) = 1 Then
                                                TmpData(TmpLine, 0) = "2"
                                            End If

                                        Else
                                            TmpData(TmpLine, 0) = "2"
                                        End If

                                        TmpData(TmpLine, 1) = "医薬品"
                                        TmpData(TmpLine, 2) = ""
                                        TmpData(TmpLine, 3) = sgyo(3)
                                        TmpData(TmpLine, 4) = gyo2
                                        TmpData(TmpLine, 5) = ""
                                        TmpData(TmpLine, 6) = ""
                                        TmpData(TmpLine, 7) = ""
                                        TmpData(TmpLine, 8) = ""
                                        If stuKey <> 99999999 Then
                                            ' MstYData column 4 goes to column 9 when a master row
                                            ' exists.
                                            TmpData(TmpLine, 9) = MstYData(stuKey, 4)
                                        Else
                                            TmpData(TmpLine, 9) = ""
                                        End If

                                        TmpData(TmpLine, 10) = ""
                                        If sgyo(4) = "" Then sgyo(4) = "1"
                                        TmpData(TmpLine, 11) = sgyo(4)
                                        TmpData(TmpLine, 12) = CommentTemp
                                        If IsNumeric(CommentTemp) Then
                                            ' The quantity text times the whole-number field 6
                                            ' gives a number that CSng stores. Example: "2" and
                                            ' "3" give 6.
                                            TmpData(TmpLine, 13) = CSng(sgyo(4) * CInt(CommentTemp))
                                        End If
                                        TmpData(TmpLine, 14) = sgyo(2) '採用


                                        Dim temp As String = sgyo(4)
                                        If sgyo(4) = "" Then temp = "1"

                                        If CSng(temp) < CSng(FilterContentsTemp(m, 10)) Then FilterContentsTemp(m, 10) = temp
                                        If CSng(temp) > CSng(FilterContentsTemp(m, 11)) Then FilterContentsTemp(m, 11) = temp
                                        ' Both sums sit under one numeric test here. The result is
                                        ' the same as the two separate tests in the procedure
                                        ' case.
                                        If IsNumeric(CommentTemp) Then
                                            FilterContentsTemp(m, 12) = CInt(FilterContentsTemp(m, 12)) + CInt(CommentTemp)
                                            FilterContentsTemp(m, 13) = CSng(FilterContentsTemp(m, 13)) + CSng(temp) * CInt(CommentTemp)
                                        End If

                                    End If

                                Case "材料"
                                    '材料の場合
                                    Dim stuKey As Integer = 99999999
                                    ' key stays "" for code "777770000", so a code condition never
                                    ' matches those lines, even though column 3 later stores their
                                    ' code.
                                    Dim key As String = ""
                                    If sgyo(0) = "TO" Then
                                        ' For code "777770000" no master lookup is made, and the
                                        ' name is field 10, else field 9. With a master row,
                                        ' fields 9 and 10 still take precedence over the master
                                        ' name when either is filled.
                                        If sgyo(3) <> "777770000" Then
                                            stuKey = GetMstTRecNo(sgyo(3))
                                            key = sgyo(3)

                                            If stuKey <> 99999999 Then
                                                ' Example: field 9 "A" with field 10 "B" gives "B",
                                                ' and field 9 "A" alone gives "A". With both empty,
                                                ' the master name is used.
                                                If sgyo(10) = "" And sgyo(9) = "" Then
                                                    gyo2 = MstTData(stuKey, 1)
                                                Else
                                                    gyo2 = sgyo(9)
                                                    If sgyo(10) <> "" Then gyo2 = sgyo(10)
                                                End If
                                            Else
                                                gyo2 = "？（" & sgyo(3) & "）"
                                            End If

                                        Else
                                            gyo2 = sgyo(9)
                                            If sgyo(10) <> "" Then gyo2 = sgyo(10)
                                        End If
                                    End If

                                    If FilterContentsTemp(m, 1) <> "" Then

                                        If FilterContentsTemp(m, 1) = key Then flag = True

                                    Else

                                        If InStr(Replace(FilterContentsTemp(m, 3), "　", " "), " ") = 0 Then
                                            If InStr(gyo2, FilterContentsTemp(m, 3)) >= 1 Then
                                                flag = True
                                            End If
                                        Else
                                            Dim TempFlag As Boolean = True
                                            Dim ary() As String = Split(Replace(FilterContentsTemp(m, 3), "　", " "), " ")
                                            'NOT検索かどうか評価
                                            For Each temp As String In ary
                                                If Mid(temp, 1, 5) = "<NOT>" Then
                                                    If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), Replace(temp, "<NOT>", "")) >= 1 Then TempFlag = False
                                                Else
                                                    If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), temp) = 0 Then TempFlag = False
                                                End If
                                            Next
                                            If TempFlag Then
                                                flag = True
                                            End If
                                        End If

                                    End If

                                    If UBound(sgyo) >= 6 Then
                                        If sgyo(6) <> "" Then CommentTemp = sgyo(6) 'コメント
                                    End If

                                    If flag = True Then
                                        contentFlg(m) = True

                                        If TmpData(TmpLine, 0) = "1" Then

                                            If FilterJoken(n) = 1 Then
                                                TmpData(TmpLine, 0) = "2"
                                            End If

                                        Else
                                            TmpData(TmpLine, 0) = "2"
                                        End If

                                        TmpData(TmpLine, 1) = "医療材料"
                                        TmpData(TmpLine, 2) = ""
                                        TmpData(TmpLine, 3) = sgyo(3)
                                        TmpData(TmpLine, 4) = gyo2
                                        TmpData(TmpLine, 5) = ""
                                        TmpData(TmpLine, 6) = ""
                                        TmpData(TmpLine, 7) = ""
                                        TmpData(TmpLine, 8) = ""
                                        If stuKey <> 99999999 Then
                                            TmpData(TmpLine, 9) = MstTData(stuKey, 4)
                                        Else
                                            ' Without a master row, the unit price falls back to
                                            ' field 8, read as a number.
                                            If Trim(sgyo(8)) <> "" Then
                                                ' CDbl reads field 8 as a number. A non-numeric
                                                ' value throws and ends the content pass.
                                                TmpData(TmpLine, 9) = CDbl(sgyo(8))
                                            Else
                                                TmpData(TmpLine, 9) = ""
                                            End If

                                        End If


                                        TmpData(TmpLine, 10) = ""
                                        If sgyo(4) = "" Then sgyo(4) = "1"
                                        TmpData(TmpLine, 11) = sgyo(4)
                                        TmpData(TmpLine, 12) = CommentTemp
                                        If IsNumeric(CommentTemp) Then
                                            TmpData(TmpLine, 13) = CSng(sgyo(4) * CInt(CommentTemp))
                                        End If
                                        TmpData(TmpLine, 14) = sgyo(2) '採用


                                        Dim temp As String = sgyo(4)
                                        If sgyo(4) = "" Then temp = "1"

                                        ' The figures are kept per condition in the same four
                                        ' columns as for procedures.
                                        If CSng(temp) < CSng(FilterContentsTemp(m, 10)) Then FilterContentsTemp(m, 10) = temp
                                        If CSng(temp) > CSng(FilterContentsTemp(m, 11)) Then FilterContentsTemp(m, 11) = temp
                                        If IsNumeric(CommentTemp) Then
                                            FilterContentsTemp(m, 12) = CInt(FilterContentsTemp(m, 12)) + CInt(CommentTemp)
                                            FilterContentsTemp(m, 13) = CSng(FilterContentsTemp(m, 13)) + CSng(temp) * CInt(CommentTemp)
                                        End If

                                    End If

                                Case "ｺﾒﾝﾄ"

                                    '(0)SI, IY, TOからのコメント紐づき(CO除外)
                                    Dim FlgCo(2) As Boolean
                                    'コメントコードが格納
                                    Dim CoItem(3) As String
                                    'コメント名が格納
                                    Dim CoValue(3) As String

                                    ' CO lines are matched as comments in their own right (code in
                                    ' field 3, name from GetCommentName of fields 3 and 4). SI, IY
                                    ' and TO lines are matched through the comments attached to
                                    ' them.
                                    Dim kaibun As String = sgyo(0)

                                    ' Lines of other kinds are not tested by a comment condition.
                                    Select Case kaibun
                                        Case "CO"
                                            'gyo2はコメント名（CoValueとみなす）
                                            gyo2 = Trim(GetCommentName(sgyo(3), sgyo(4)))

                                            '値が指定されている場合
                                            If FilterContentsTemp(m, 1) <> "" Then
                                                ' A code condition on a CO line compares field 3
                                                ' only.
                                                If FilterContentsTemp(m, 1) = sgyo(3) Then flag = True
                                            Else
                                                If InStr(Replace(FilterContentsTemp(m, 3), "　", " "), " ") = 0 Then
                                                    If InStr(gyo2, FilterContentsTemp(m, 3)) >= 1 Then
                                                        flag = True
                                                    End If
                                                Else
                                                    Dim TempFlag As Boolean = True
                                                    Dim ary() As String = Split(Replace(FilterContentsTemp(m, 3), "　", " "), " ")
                                                    'NOT検索かどうか評価
                                                    For Each temp As String In ary
                                                        If Mid(temp, 1, 5) = "<NOT>" Then
                                                            'NOT検索の場合
                                                            If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), Replace(temp, "<NOT>", "")) >= 1 Then
                                                                TempFlag = False
                                                            End If
                                                        Else
                                                            If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), temp) = 0 Then
                                                                TempFlag = False
                                                            End If
                                                        End If
                                                    Next
                                                    If TempFlag Then
                                                        flag = True
                                                    End If
                                                End If
                                            End If

                                            ' A CO hit is stored in TmpData like the other kinds
                                            ' and does not set commentFlag.
                                            If flag = True Then
                                                contentFlg(m) = True

                                                'Filter用配列に診療コメントの行を追記
                                                TmpData(TmpLine, 0) = "1"
                                                TmpData(TmpLine, 1) = "コメント"
                                                TmpData(TmpLine, 2) = ""
                                                TmpData(TmpLine, 3) = sgyo(3)
                                                TmpData(TmpLine, 4) = gyo2
                                                TmpData(TmpLine, 5) = ""
                                                TmpData(TmpLine, 6) = ""
                                                TmpData(TmpLine, 7) = ""
                                                TmpData(TmpLine, 8) = ""
                                                TmpData(TmpLine, 9) = ""
                                                TmpData(TmpLine, 10) = ""
                                                TmpData(TmpLine, 11) = ""
                                                TmpData(TmpLine, 12) = ""
                                                TmpData(TmpLine, 13) = ""
                                                TmpData(TmpLine, 14) = sgyo(2) '採用

                                            End If

                                        Case "SI", "IY", "TO"
                                            ' On claims whose RezeptInfo(k, 13) is at least 42004,
                                            ' lines carry up to three attached comment code and
                                            ' text pairs: fields 7 to 12 on SI and IY lines, and
                                            ' fields 11 to 16 on TO lines. A non-numeric
                                            ' RezeptInfo(k, 13) throws and ends the content pass.
                                            If CInt(RezeptInfo(k, 13)) >= 42004 Then

                                                'RECEから42004の新情報
                                                Select Case kaibun
                                                    Case "SI", "IY"
                                                        If sgyo(7) <> "" Then
                                                            CoItem(0) = sgyo(7)
                                                            ' GetCommentName receives the comment code and its
                                                            ' text field. It returns the name that is tested
                                                            ' below and stored in the comment row.
                                                            CoValue(0) = Trim(GetCommentName(sgyo(7), sgyo(8)))
                                                        Else
                                                            CoItem(0) = ""
                                                            CoValue(0) = ""
                                                        End If

                                                        If sgyo(9) <> "" Then
                                                            CoItem(1) = sgyo(9)
                                                            CoValue(1) = Trim(GetCommentName(sgyo(9), sgyo(10)))
                                                        Else
                                                            CoItem(1) = ""
                                                            CoValue(1) = ""
                                                        End If

                                                        If sgyo(11) <> "" Then
                                                            CoItem(2) = sgyo(11)
                                                            CoValue(2) = Trim(GetCommentName(sgyo(11), sgyo(12)))
                                                        Else
                                                            CoItem(2) = ""
                                                            CoValue(2) = ""
                                                        End If


                                                    Case "TO"
                                                        If sgyo(11) <> "" Then
                                                            CoItem(0) = sgyo(11)
                                                            ' TO comment texts are used without Trim, unlike the
                                                            ' SI and IY texts above.
                                                            CoValue(0) = GetCommentName(sgyo(11), sgyo(12))
                                                        Else
                                                            CoItem(0) = ""
                                                            CoValue(0) = ""
                                                        End If

                                                        If sgyo(13) <> "" Then
                                                            CoItem(1) = sgyo(13)
                                                            CoValue(1) = GetCommentName(sgyo(13), sgyo(14))
                                                        Else
                                                            CoItem(1) = ""
                                                            CoValue(1) = ""
                                                        End If

                                                        If sgyo(15) <> "" Then
                                                            CoItem(2) = sgyo(15)
                                                            CoValue(2) = GetCommentName(sgyo(15), sgyo(16))
                                                        Else
                                                            CoItem(2) = ""
                                                            CoValue(2) = ""
                                                        End If
                                                End Select


                                                ' Attached comments are examined only when the first
                                                ' slot has a name; a line with only the second or
                                                ' third slot filled is not matched here.
                                                If CoValue(0) <> "" Then

                                                    ' A code condition sets the per-slot flags. A
                                                    ' keyword condition sets flag directly and leaves
                                                    ' every FlgCo False, so the slot columns of
                                                    ' FilterDataComment are filled only for code
                                                    ' matches.
                                                    For coNo As Integer = 0 To 2
                                                        ' A code condition is compared with the code of
                                                        ' every slot. An empty slot code never equals a
                                                        ' non-empty condition code.
                                                        If FilterContentsTemp(m, 1) <> "" Then
                                                            '値が指定されている場合
                                                            If FilterContentsTemp(m, 1) = CoItem(coNo) Then FlgCo(coNo) = True
                                                        ElseIf CoValue(coNo) <> "" Then
                                                            ' Keywords are tested only on slots that have a
                                                            ' name.
                                                            If InStr(Replace(FilterContentsTemp(m, 3), "　", " "), " ") = 0 Then

                                                                ' Example: keyword "ABC" hits a slot named "xABCx".
                                                                If InStr(CoValue(coNo), FilterContentsTemp(m, 3)) >= 1 Then
                                                                    flag = True
                                                                End If

                                                            Else

                                                                Dim TempFlag As Boolean = True
                                                                Dim ary() As String = Split(Replace(FilterContentsTemp(m, 3), "　", " "), " ")
                                                                'NOT検索かどうか評価
                                                                For Each temp As String In ary
                                                                    If Mid(temp, 1, 5) = "<NOT>" Then
                                                                        'NOT検索の場合
                                                                        If InStr(Trim(Replace(StrConv(CoValue(coNo), vbUpperCase), "ー", "－")), Replace(temp, "<NOT>", "")) >= 1 Then
                                                                            TempFlag = False
                                                                        End If

                                                                    Else

                                                                        If InStr(Trim(Replace(StrConv(CoValue(coNo), vbUpperCase), "ー", "－")), temp) = 0 Then
                                                                            TempFlag = False
                                                                        End If


                                                                    End If

                                                                Next

                                                                If TempFlag Then
                                                                    flag = True
                                                                End If

                                                            End If
                                                        End If

                                                    Next

                                                    ' The slot flags are folded into flag, so a code hit
                                                    ' on any slot counts as a hit for the line.
                                                    For coNo As Integer = 0 To 2

                                                        If FlgCo(coNo) = True Then flag = True

                                                    Next

                                                    If flag = True Then

                                                        contentFlg(m) = True
                                                        ' This is the only place commentFlag is set. A claim
                                                        ' whose final value is True skips the numeric step
                                                        ' for the group.
                                                        commentFlag = True

                                                        ' Comment hits go straight into FilterDataComment at
                                                        ' the absolute line l, not into TmpData, so they
                                                        ' remain even if this group or the claim fails
                                                        ' later.
                                                        FilterDataComment(l, 0) = "1"

                                                        ' Slot columns are written here but never cleared. A
                                                        ' slot set on this line by an earlier condition
                                                        ' stays set.
                                                        If FlgCo(0) = True Then

                                                            FilterDataComment(l, 1) = "1"
                                                            FilterDataComment(l, 2) = CoItem(0)
                                                            FilterDataComment(l, 3) = CoValue(0)

                                                        End If

                                                        If FlgCo(1) = True Then

                                                            FilterDataComment(l, 4) = "1"
                                                            FilterDataComment(l, 5) = CoItem(1)
                                                            FilterDataComment(l, 6) = CoValue(1)

                                                        End If

                                                        If FlgCo(2) = True Then

                                                            FilterDataComment(l, 7) = "1"
                                                            FilterDataComment(l, 8) = CoItem(2)
                                                            FilterDataComment(l, 9) = CoValue(2)

                                                        End If


                                                        ' Fills the host line's detail columns in TmpData
                                                        ' but leaves its mark in column 0 and its kind in
                                                        ' column 1 as they were.
                                                        Select Case sgyo(0)

                                                            '診療行為の場合
                                                            Case "SI"
                                                                ' Column 10 of the comment row names the kind of the
                                                                ' host line.
                                                                FilterDataComment(l, 10) = "診療コメント"
                                                                Dim stuKey As Integer = 99999999

                                                                ' gyo2 is still empty in this case, so the host's
                                                                ' own name is looked up here for column 4.
                                                                stuKey = GetMstSRecNo(sgyo(3))

                                                                If stuKey <> 99999999 Then
                                                                    gyo2 = MstSData(stuKey, 1)
                                                                Else
                                                                    gyo2 = "？（" & sgyo(3) & "）"
                                                                End If

                                                                ' CommentTemp is updated here too, so lines scanned
                                                                ' after this one can carry its value.
                                                                If sgyo(6) <> "" Then CommentTemp = sgyo(6)

                                                                If stuKey <> 99999999 Then
                                                                    TmpData(TmpLine, 2) = MstSData(stuKey, 8)
                                                                Else
                                                                    TmpData(TmpLine, 2) = ""
                                                                End If
                                                                TmpData(TmpLine, 3) = sgyo(3)
                                                                TmpData(TmpLine, 4) = gyo2
                                                                TmpData(TmpLine, 5) = ""
                                                                TmpData(TmpLine, 6) = ""
                                                                TmpData(TmpLine, 7) = ""
                                                                TmpData(TmpLine, 8) = ""
                                                                If stuKey <> 99999999 Then
                                                                    TmpData(TmpLine, 9) = MstSData(stuKey, 6)
                                                                Else
                                                                    TmpData(TmpLine, 9) = ""
                                                                End If
                                                                TmpData(TmpLine, 10) = ""
                                                                If sgyo(4) = "" Then sgyo(4) = "1"
                                                                TmpData(TmpLine, 11) = sgyo(4)
                                                                ' Columns 11 to 13 are filled for the host line, but
                                                                ' the per-condition figures are not updated by
                                                                ' comment hits.
                                                                TmpData(TmpLine, 12) = CommentTemp
                                                                If IsNumeric(CommentTemp) Then
                                                                    TmpData(TmpLine, 13) = CSng(sgyo(4) * CInt(CommentTemp))
                                                                End If
                                                                TmpData(TmpLine, 14) = sgyo(2) '採用

                                                                '医薬品の場合
                                                            Case "IY"
                                                                ' The drug host gets the same detail columns as a
                                                                ' drug hit, apart from the mark.
                                                                FilterDataComment(l, 10) = "医薬コメント"
                                                                Dim stuKey As Integer = 99999999

                                                                If sgyo(0) = "IY" Then
                                                                    stuKey = GetMstYRecNo(sgyo(3))
                                                                    If stuKey <> 99999999 Then
                                                                        gyo2 = MstYData(stuKey, 1)
                                                                    Else
                                                                        gyo2 = "？（" & sgyo(3) & "）"
                                                                    End If
                                                                End If

                                                                TmpData(TmpLine, 2) = ""
                                                                TmpData(TmpLine, 3) = sgyo(3)
                                                                TmpData(TmpLine, 4) = gyo2
                                                                TmpData(TmpLine, 5) = ""
                                                                TmpData(TmpLine, 6) = ""
                                                                TmpData(TmpLine, 7) = ""
                                                                TmpData(TmpLine, 8) = ""
                                                                If stuKey <> 99999999 Then
                                                                    TmpData(TmpLine, 9) = MstYData(stuKey, 4)
                                                                Else
                                                                    TmpData(TmpLine, 9) = ""
                                                                End If
                                                                TmpData(TmpLine, 10) = ""
                                                                If sgyo(4) = "" Then sgyo(4) = "1"
                                                                TmpData(TmpLine, 11) = sgyo(4)
                                                                TmpData(TmpLine, 12) = CommentTemp
                                                                If IsNumeric(CommentTemp) Then
                                                                    TmpData(TmpLine, 13) = CSng(sgyo(4) * CInt(CommentTemp))
                                                                End If
                                                                TmpData(TmpLine, 14) = sgyo(2) '採用

                                                                '材料の場合
                                                            Case "TO"
                                                                ' The material host name follows the same field 9
                                                                ' and field 10 rules as a material hit.
                                                                FilterDataComment(l, 10) = "材料コメント"
                                                                Dim stuKey As Integer = 99999999

                                                                If sgyo(0) = "TO" Then
                                                                    If sgyo(3) <> "777770000" Then
                                                                        stuKey = GetMstTRecNo(sgyo(3))

                                                                        If stuKey <> 99999999 Then
                                                                            If sgyo(10) = "" And sgyo(9) = "" Then
                                                                                gyo2 = MstTData(stuKey, 1)
                                                                            Else
                                                                                gyo2 = sgyo(9)
                                                                                If sgyo(10) <> "" Then gyo2 = sgyo(10)
                                                                            End If
                                                                        Else
                                                                            gyo2 = "？（" & sgyo(3) & "）"
                                                                        End If

                                                                    Else
                                                                        gyo2 = sgyo(9)
                                                                        If sgyo(10) <> "" Then gyo2 = sgyo(10)
                                                                    End If
                                                                End If

                                                                TmpData(TmpLine, 2) = ""
                                                                TmpData(TmpLine, 3) = sgyo(3)
                                                                TmpData(TmpLine, 4) = gyo2
                                                                TmpData(TmpLine, 5) = ""
                                                                TmpData(TmpLine, 6) = ""
                                                                TmpData(TmpLine, 7) = ""
                                                                TmpData(TmpLine, 8) = ""
                                                                If stuKey <> 99999999 Then
                                                                    TmpData(TmpLine, 9) = MstTData(stuKey, 4)
                                                                Else
                                                                    TmpData(TmpLine, 9) = ""
                                                                End If
                                                                TmpData(TmpLine, 10) = ""
                                                                If sgyo(4) = "" Then sgyo(4) = "1"
                                                                TmpData(TmpLine, 11) = sgyo(4)
                                                                TmpData(TmpLine, 12) = CommentTemp
                                                                If IsNumeric(CommentTemp) Then
                                                                    TmpData(TmpLine, 13) = CSng(sgyo(4) * CInt(CommentTemp))
                                                                End If
                                                                TmpData(TmpLine, 14) = sgyo(2) '採用

                                                        End Select

                                                    End If


                                                End If
                                            End If

                                    End Select

                                Case "分類"

                                    ' Only BU lines are diagnosis-group lines.
                                    If sgyo(0) = "BU" Then

                                        ' GetBunruiKubun gives the name that keyword conditions
                                        ' are tested against.
                                        gyo2 = GetBunruiKubun(sgyo(1))

                                        If FilterContentsTemp(m, 1) <> "" Then

                                            ' Diagnosis group codes are compared without regard to
                                            ' case.
                                            If LCase(FilterContentsTemp(m, 1)) = LCase(sgyo(1)) Then flag = True


                                        Else

                                            ' The keyword rule is the same as for diseases,
                                            ' applied to the name from GetBunruiKubun.
                                            If InStr(Replace(FilterContentsTemp(m, 3), "　", " "), " ") = 0 Then
                                                If InStr(gyo2, FilterContentsTemp(m, 3)) >= 1 Then
                                                    flag = True
                                                End If
                                            Else

                                                Dim TempFlag As Boolean = True
                                                Dim ary() As String = Split(Replace(FilterContentsTemp(m, 3), "　", " "), " ")

                                                'NOT検索かどうか評価
                                                For Each temp As String In ary
                                                    If Mid(temp, 1, 5) = "<NOT>" Then
                                                        'NOT検索の場合
                                                        If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), Replace(temp, "<NOT>", "")) >= 1 Then
                                                            TempFlag = False
                                                        End If
                                                    Else
                                                        If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), temp) = 0 Then
                                                            TempFlag = False
                                                        End If
                                                    End If

                                                Next
                                                If TempFlag Then
                                                    flag = True
                                                End If

                                            End If


                                        End If

                                        If flag = True Then

                                            contentFlg(m) = True

                                            TmpData(TmpLine, 0) = "1"
                                            ' The group code goes to column 3 and its name to
                                            ' column 4.
                                            TmpData(TmpLine, 1) = "診断群分類"
                                            TmpData(TmpLine, 2) = ""
                                            TmpData(TmpLine, 3) = sgyo(1)
                                            TmpData(TmpLine, 4) = gyo2
                                            TmpData(TmpLine, 5) = ""
                                            TmpData(TmpLine, 6) = ""
                                            TmpData(TmpLine, 7) = ""
                                            TmpData(TmpLine, 8) = ""
                                            TmpData(TmpLine, 9) = ""
                                            TmpData(TmpLine, 10) = ""
                                            TmpData(TmpLine, 11) = ""
                                            TmpData(TmpLine, 12) = ""
                                            TmpData(TmpLine, 13) = ""
                                            TmpData(TmpLine, 14) = ""

                                        End If

                                    End If
                                Case "詳記"

                                    ' Only SJ lines are notes.
                                    If sgyo(0) = "SJ" Then

                                        ' Notes have no code, so only the keyword is tested,
                                        ' against the text in field 2.
                                        gyo2 = sgyo(2)

                                        If InStr(Replace(FilterContentsTemp(m, 3), "　", " "), " ") = 0 Then
                                            If InStr(gyo2, FilterContentsTemp(m, 3)) >= 1 Then
                                                flag = True
                                            End If
                                        Else

                                            Dim TempFlag As Boolean = True
                                            Dim ary() As String = Split(Replace(FilterContentsTemp(m, 3), "　", " "), " ")

                                            'NOT検索かどうか評価
                                            For Each temp As String In ary
                                                If Mid(temp, 1, 5) = "<NOT>" Then
                                                    'NOT検索の場合
                                                    If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), Replace(temp, "<NOT>", "")) >= 1 Then
                                                        TempFlag = False
                                                    End If
                                                Else
                                                    If InStr(Trim(Replace(StrConv(gyo2, vbUpperCase), "ー", "－")), temp) = 0 Then
                                                        TempFlag = False
                                                    End If
                                                End If

                                            Next

                                            If TempFlag Then
                                                flag = True
                                            End If

                                        End If

                                        If flag = True Then

                                            contentFlg(m) = True

                                            TmpData(TmpLine, 0) = "1"
                                            TmpData(TmpLine, 1) = "症状詳記"
                                            TmpData(TmpLine, 2) = ""
                                            TmpData(TmpLine, 3) = ""
                                            ' Column 4 holds the note text. Column 3 is left empty
                                            ' because notes carry no code here.
                                            TmpData(TmpLine, 4) = gyo2
                                            TmpData(TmpLine, 5) = ""
                                            TmpData(TmpLine, 6) = ""
                                            TmpData(TmpLine, 7) = ""
                                            TmpData(TmpLine, 8) = ""
                                            TmpData(TmpLine, 9) = ""
                                            TmpData(TmpLine, 10) = ""
                                            TmpData(TmpLine, 11) = ""
                                            TmpData(TmpLine, 12) = ""
                                            TmpData(TmpLine, 13) = ""
                                            TmpData(TmpLine, 14) = ""

                                        End If
                                    End If
                            End Select

                            'レセプトデータ１行分の処理終了
                        Next

                        ' The scan runs from the claim's last line back to its first.
                        l -= 1

                        'レセプトデータ１件分の処理終了
                    Loop


                    'レセプトデータが一致する条件
                    If FilterJoken(n) = 0 Then
                        ' FilterJoken(n) 0 is OR: the result starts False and any matched
                        ' condition makes it True. 1 is AND: it starts True and any unmatched
                        ' condition makes it False. This result only decides whether the quantity,
                        ' count and amount checks below run.
                        flag = False
                    Else
                        flag = True
                    End If

                    ' Example: three conditions with results True, False and True give True under
                    ' OR and False under AND.
                    For j = 0 To filterContentsMax
                        If FilterJoken(n) = 0 And contentFlg(j) = True Then flag = True
                        If FilterJoken(n) = 1 And contentFlg(j) = False Then flag = False

                    Next

                    'コード、値・コメント、点数、金額
                    If flag = True And commentFlag = False Then

                        'コードの指定がない診療内容の条件を紐づけ
                        'AND条件(初期値はtrue)
                        'OR条件(初期値はflase)

                        For j = 0 To filterContentsMax
                            ' Columns 5 to 8 hold the numeric criteria of a condition. A condition
                            ' with any of them filled has its result rebuilt by the line scan
                            ' below: it restarts False under OR and True under AND.
                            If FilterContentsTemp(j, 5) <> "" Or FilterContentsTemp(j, 6) <> "" Or FilterContentsTemp(j, 7) <> "" Or FilterContentsTemp(j, 8) <> "" Then

                                If FilterJoken(n) = 0 Then
                                    contentFlg(j) = False
                                Else
                                    contentFlg(j) = True
                                End If
                            End If
                        Next

                        For j = 0 To filterContentsMax
                            ' The same test decides the branch: with numeric criteria, each marked
                            ' line is checked; without them, the name and code re-check runs.
                            If FilterContentsTemp(j, 5) <> "" Or FilterContentsTemp(j, 6) <> "" Or FilterContentsTemp(j, 7) <> "" Or FilterContentsTemp(j, 8) <> "" Then

                                ' These flags hold the quantity (column 6), count (column 7) and
                                ' amount (column 8) criteria of this one condition.
                                Dim flag3, flag4, flag5 As Boolean

                                If FilterJoken(n) = 0 Then
                                    flag = False
                                Else
                                    flag = True
                                End If


                                ' Each criterion starts neutral (True) when empty. When set, it
                                ' starts False under OR, to be proven by some line, and True under
                                ' AND, to be disproven by any line.
                                If FilterContentsTemp(j, 5) = "" Then
                                    flag2 = True
                                Else
                                    If FilterJoken(n) = 0 Then
                                        flag2 = False
                                    Else
                                        flag2 = True
                                    End If
                                End If

                                If FilterContentsTemp(j, 6) = "" Then
                                    flag3 = True
                                Else
                                    If FilterJoken(n) = 0 Then
                                        flag3 = False
                                    Else
                                        flag3 = True
                                    End If
                                End If

                                If FilterContentsTemp(j, 7) = "" Then
                                    flag4 = True
                                Else
                                    If FilterJoken(n) = 0 Then
                                        flag4 = False
                                    Else
                                        flag4 = True
                                    End If
                                End If

                                If FilterContentsTemp(j, 8) = "" Then
                                    flag5 = True
                                Else
                                    If FilterJoken(n) = 0 Then
                                        flag5 = False
                                    Else
                                        flag5 = True
                                    End If

                                End If

                                ' The claim's lines are scanned again with the same bounds as the
                                ' match pass.
                                If k <> RezeptMax - 1 Then
                                    l = CInt(RezeptInfo(k + 1, 3) - 1)
                                Else
                                    l = UBound(RezeptData)
                                End If


                                Do While ((l >= intLastLine) And (l >= 0))

                                    ' TmpLine maps the line to its TmpData row, as in the match
                                    ' pass.
                                    Dim TmpLine As Integer = l - intLastLine

                                    ' Only lines marked "1" or "2" by the name and code pass are
                                    ' examined; the scan again runs from the claim's last line to
                                    ' its first.
                                    If TmpData(TmpLine, 0) = "2" Or TmpData(TmpLine, 0) = "1" Then

                                        ' Column 5 acts only as a switch: the criterion passes
                                        ' when the condition's summed count in column 12 is
                                        ' greater than RezeptInfo(k, 27). Neither the value in
                                        ' column 5 nor the operator in column 9 is used.
                                        If (flag2 = False And FilterJoken(n) = 0 Or flag2 = True And FilterJoken(n) = 1) AndAlso FilterContentsTemp(j, 5) <> "" Then
                                            ' The enclosing test runs a criterion only while it
                                            ' can still change: while it is False under OR, or
                                            ' while it is True under AND. Example: a count sum of
                                            ' 5 against a field 27 of 3 passes, while 3 against 3
                                            ' fails.
                                            If CInt(FilterContentsTemp(j, 12)) > CInt(RezeptInfo(k, 27)) Then
                                                If FilterJoken(n) = 0 Then
                                                    flag2 = True
                                                End If
                                            Else
                                                If FilterJoken(n) = 1 Then
                                                    flag2 = False
                                                End If
                                            End If
                                        End If

                                        ' Column 8 is compared, using the operator in column 9,
                                        ' with the summed amount in column 13 (quantity times
                                        ' count over all matching lines). Both sides are
                                        ' per-condition totals, so every examined line gives the
                                        ' same answer. Example: a total of 11 with "以上" and 10
                                        ' passes.
                                        If (flag5 = False And FilterJoken(n) = 0 Or flag5 = True And FilterJoken(n) = 1) AndAlso FilterContentsTemp(j, 8) <> "" Then

                                            ' Column 9 holds the single operator shared by columns
                                            ' 6, 7 and 8. Any other operator value leaves each
                                            ' criterion at its start: failed under OR and passed
                                            ' under AND.
                                            Select Case FilterContentsTemp(j, 9)

                                                Case "等しい"

                                                    ' Amounts are compared as Single values.
                                                    If CSng(FilterContentsTemp(j, 13)) = CSng(FilterContentsTemp(j, 8)) Then
                                                        If FilterJoken(n) = 0 Then
                                                            flag5 = True
                                                        End If
                                                    Else
                                                        If FilterJoken(n) = 1 Then
                                                            flag5 = False
                                                        End If
                                                    End If

                                                Case "以上"

                                                    If CSng(FilterContentsTemp(j, 13)) >= CSng(FilterContentsTemp(j, 8)) Then
                                                        If FilterJoken(n) = 0 Then
                                                            flag5 = True
                                                        End If
                                                    Else
                                                        If FilterJoken(n) = 1 Then
                                                            flag5 = False
                                                        End If
                                                    End If

                                                Case "以下"

                                                    If CSng(FilterContentsTemp(j, 13)) <= CSng(FilterContentsTemp(j, 8)) Then
                                                        If FilterJoken(n) = 0 Then
                                                            flag5 = True
                                                        End If
                                                    Else
                                                        If FilterJoken(n) = 1 Then
                                                            flag5 = False
                                                        End If
                                                    End If
                                            End Select

                                        End If


                                        ' Column 6 is the only per-line check: each line's
                                        ' quantity in TmpData column 11 is compared with it.
                                        ' Example: quantity 2 against "以下" 3 passes.
                                        If (flag3 = False And FilterJoken(n) = 0 Or flag3 = True And FilterJoken(n) = 1) AndAlso FilterContentsTemp(j, 6) <> "" Then

                                            Select Case FilterContentsTemp(j, 9)

                                                Case "等しい"

                                                    ' Example under AND with 以上 and 3: lines with
                                                    ' quantities 4, 2 and 5, scanned in that order,
                                                    ' leave flag3 False from the second line on.
                                                    If CSng(TmpData(TmpLine, 11)) = CSng(FilterContentsTemp(j, 6)) Then
                                                        If FilterJoken(n) = 0 Then
                                                            flag3 = True
                                                        End If
                                                    Else
                                                        If FilterJoken(n) = 1 Then
                                                            flag3 = False
                                                        End If
                                                    End If

                                                Case "以上"

                                                    If CSng(TmpData(TmpLine, 11)) >= CSng(FilterContentsTemp(j, 6)) Then
                                                        If FilterJoken(n) = 0 Then
                                                            flag3 = True
                                                        End If
                                                    Else
                                                        If FilterJoken(n) = 1 Then
                                                            flag3 = False
                                                        End If
                                                    End If

                                                Case "以下"

                                                    If CSng(TmpData(TmpLine, 11)) <= CSng(FilterContentsTemp(j, 6)) Then
                                                        If FilterJoken(n) = 0 Then
                                                            flag3 = True
                                                        End If
                                                    Else
                                                        If FilterJoken(n) = 1 Then
                                                            flag3 = False
                                                        End If
                                                    End If
                                            End Select

                                        End If

                                        ' Column 7 is compared with the summed count in column 12,
                                        ' so, like column 8, it gives the same result on every
                                        ' line.
                                        If (flag4 = False And FilterJoken(n) = 0 Or flag4 = True And FilterJoken(n) = 1) AndAlso FilterContentsTemp(j, 7) <> "" Then

                                            Select Case FilterContentsTemp(j, 9)

                                                Case "等しい"

                                                    ' Counts are compared as whole numbers after CInt.
                                                    If CInt(FilterContentsTemp(j, 12)) = CInt(FilterContentsTemp(j, 7)) Then
                                                        If FilterJoken(n) = 0 Then
                                                            flag4 = True
                                                        End If
                                                    Else
                                                        If FilterJoken(n) = 1 Then
                                                            flag4 = False
                                                        End If
                                                    End If

                                                Case "以上"

                                                    If CInt(FilterContentsTemp(j, 12)) >= CInt(FilterContentsTemp(j, 7)) Then
                                                        If FilterJoken(n) = 0 Then
                                                            flag4 = True
                                                        End If
                                                    Else
                                                        If FilterJoken(n) = 1 Then
                                                            flag4 = False
                                                        End If
                                                    End If

                                                Case "以下"

                                                    If CInt(FilterContentsTemp(j, 12)) <= CInt(FilterContentsTemp(j, 7)) Then
                                                        If FilterJoken(n) = 0 Then
                                                            flag4 = True
                                                        End If
                                                    Else
                                                        If FilterJoken(n) = 1 Then
                                                            flag4 = False
                                                        End If
                                                    End If

                                            End Select

                                        End If

                                        ' Under OR, a passing line sets the condition and keeps
                                        ' the line marked. Under AND, a failing line clears the
                                        ' condition and unmarks the line. The flags are not reset
                                        ' between lines, so under AND every line examined after a
                                        ' failure is unmarked as well.
                                        If flag2 = True And flag3 = True And flag4 = True And flag5 = True Then

                                            If FilterJoken(n) = 0 Then
                                                contentFlg(j) = True
                                                ' A passing line that was marked "2" is rewritten as
                                                ' "1" in both modes.
                                                TmpData(TmpLine, 0) = "1"
                                            Else
                                                TmpData(TmpLine, 0) = "1"
                                            End If
                                        Else
                                            If FilterJoken(n) <> 0 Then
                                                contentFlg(j) = False
                                                TmpData(TmpLine, 0) = "0"
                                            End If
                                        End If

                                    End If

                                    ' Every line of the claim is stepped over, but only marked
                                    ' lines are examined.
                                    l -= 1

                                Loop

                            Else

                                ' Conditions without numeric criteria re-check every named line
                                ' (column 4 filled). The line's stored code in column 3 is
                                ' compared with column 1; otherwise the whole keyword is looked
                                ' for as one substring of the stored name. A hit marks the line
                                ' "1" and, under OR, sets the condition. Nothing is cleared here
                                ' under AND.
                                If k <> RezeptMax - 1 Then
                                    ' The claim's lines are scanned again with the same bounds as
                                    ' the match pass.
                                    l = CInt(RezeptInfo(k + 1, 3) - 1)
                                Else
                                    l = UBound(RezeptData)
                                End If

                                Do While ((l >= intLastLine) And (l >= 0))

                                    ' In both modes, TmpOK ends True exactly when a named line
                                    ' matches the condition.
                                    Dim TmpOK As Boolean = False
                                    Dim TmpLine As Integer = l - intLastLine

                                    If FilterJoken(n) = 0 Then
                                        TmpOK = False
                                    Else
                                        TmpOK = True
                                    End If


                                    ' Only lines that received a name from some condition of this
                                    ' group are re-checked. The mark in column 0 is not read here.
                                    If TmpData(TmpLine, 4) <> "" Then

                                        ' The code is compared with = here, without the LCase used
                                        ' for group codes during the scan.
                                        If FilterContentsTemp(j, 1) <> "" Then
                                            If FilterContentsTemp(j, 1) = TmpData(TmpLine, 3) Then
                                                If FilterJoken(n) = 0 Then
                                                    TmpOK = True
                                                End If
                                            Else
                                                If FilterJoken(n) = 1 Then
                                                    TmpOK = False
                                                End If
                                            End If
                                        Else
                                            ' An empty keyword is found in any non-empty name,
                                            ' because InStr returns 1 for an empty search string.
                                            If InStr(TmpData(TmpLine, 4), FilterContentsTemp(j, 3)) >= 1 Then
                                                If FilterJoken(n) = 0 Then
                                                    TmpOK = True
                                                End If
                                            Else
                                                If FilterJoken(n) = 1 Then
                                                    TmpOK = False
                                                End If
                                            End If
                                        End If

                                        ' A hit marks the line "1" even if it held "0" or "2"
                                        ' before.
                                        If TmpOK = True Then

                                            If FilterJoken(n) = 0 Then
                                                contentFlg(j) = True
                                                TmpData(TmpLine, 0) = "1"
                                            Else
                                                TmpData(TmpLine, 0) = "1"
                                            End If

                                        End If

                                    End If

                                    ' The scan again moves from the claim's last line to its
                                    ' first.
                                    l -= 1

                                Loop
                            End If

                        Next

                    End If


                    '一致しないもの（FilterUnMatch(n)がTrue)
                    If FilterJoken(n) = 0 Then

                        ' The four settings decide flagList(n). Example with three conditions
                        ' where only the first matched: OR passes (one matched), OR with
                        ' FilterUnMatch set passes (two did not match), AND fails, and AND with
                        ' FilterUnMatch set also fails because one matched.
                        If FilterUnMatch(n) = 0 Then

                            '検索条件と一致＝なし

                            flagList(n) = False
                            ' These loops do not stop early; every condition of the group is
                            ' examined.
                            For j = 0 To filterContentsMax
                                If contentFlg(j) = True Then
                                    flagList(n) = True
                                End If
                            Next

                        Else

                            '検索条件と一致≠なし

                            flagList(n) = False
                            For j = 0 To filterContentsMax
                                If contentFlg(j) = False Then
                                    flagList(n) = True
                                End If
                            Next

                        End If

                    Else

                        If FilterUnMatch(n) = 0 Then

                            '検索条件と一致＝なし

                            flagList(n) = True
                            For j = 0 To filterContentsMax
                                If contentFlg(j) = False Then
                                    flagList(n) = False
                                End If
                            Next
                        Else
                            flagList(n) = True
                            For j = 0 To filterContentsMax
                                If contentFlg(j) = True Then
                                    flagList(n) = False
                                End If
                            Next

                        End If

                    End If


                    '診療内容条件に一致
                    If flagList(n) = True Then

                        'TmpDataの内容をFilterDataに統合
                        If k <> RezeptMax - 1 Then
                            ' Only the lines of a passing group are merged; marks from a failing
                            ' group are dropped.
                            l = CInt(RezeptInfo(k + 1, 3) - 1)
                        Else
                            l = UBound(RezeptData)
                        End If

                        ' The merge covers the same lines, last to first.
                        Do While l >= intLastLine

                            Dim TmpLine As Integer = l - intLastLine

                            ' A line keeps mark "1" once any earlier group set it; otherwise this
                            ' group's mark replaces it. Detail columns are copied only while
                            ' column 4 is still empty, so the first passing group that named the
                            ' line wins. Cells fresh from the ReDim are Nothing, which VB compares
                            ' as equal to "".
                            If FilterData(l, 0) <> "1" Then FilterData(l, 0) = TmpData(TmpLine, 0)
                            If FilterData(l, 4) = "" Then
                                FilterData(l, 1) = TmpData(TmpLine, 1)
                                FilterData(l, 2) = TmpData(TmpLine, 2)
                                FilterData(l, 3) = TmpData(TmpLine, 3)
                                FilterData(l, 4) = TmpData(TmpLine, 4)
                                FilterData(l, 5) = TmpData(TmpLine, 5)
                                FilterData(l, 6) = TmpData(TmpLine, 6)
                                FilterData(l, 7) = TmpData(TmpLine, 7)
                                FilterData(l, 8) = TmpData(TmpLine, 8)
                                FilterData(l, 9) = TmpData(TmpLine, 9)
                                FilterData(l, 10) = TmpData(TmpLine, 10)
                                FilterData(l, 11) = TmpData(TmpLine, 11)
                                FilterData(l, 12) = TmpData(TmpLine, 12)
                                FilterData(l, 13) = TmpData(TmpLine, 13)
                                FilterData(l, 14) = TmpData(TmpLine, 14)

                                ' Mark "2" is stored as "1" only when this group's details are the
                                ' ones copied. A line whose details came from an earlier group
                                ' keeps the mark set above, which can still be "2".
                                If FilterData(l, 0) = "2" Then

                                    FilterData(l, 0) = "1"

                                End If


                            End If

                            ' The merge moves to the previous line of the claim.
                            l -= 1

                        Loop


                    End If


                    'レセプトの診療内容の行数データの処理終了
                Next

                ' The claim passes only when all five groups pass; groups without conditions were
                ' set True at the start of the claim.
                flag = True

                If flagList(0) Then
                Else
                    flag = False
                End If

                If flagList(1) Then
                Else
                    flag = False
                End If

                If flagList(2) Then
                Else
                    flag = False
                End If

                If flagList(3) Then
                Else
                    flag = False
                End If

                If flagList(4) Then
                Else
                    flag = False
                End If

                '診療内容条件に不一致
                If flag = False Then
                    ' A failing claim is cleared. A passing one is not set back to "1", so a claim
                    ' cleared by the basic conditions stays cleared even though it is counted in
                    ' FilterCnt.
                    RezeptInfo(k, 4) = "0"
                Else
                    ' FilterCnt ends as the number of claims that passed every group in this pass.
                    FilterCnt += 1
                End If
            Next
        Catch ex As Exception
            ' An exception ends the content pass at the failing claim; later claims keep their
            ' basic result.
            MsgBox(k + 1 & "件目を処理中にエラーが発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "診療内容条件フィルタ処理")
        End Try


        ' This runs after both a normal end and a caught exception. It clears the status text and
        ' the progress bar set before the content pass.
        stsStatusStr.Text = ""
        stsProcess.Value = 0

        ' The cursor is restored here for every path that reaches the content pass.
        Cursor.Current = Cursors.Default

    End Sub

End Class
