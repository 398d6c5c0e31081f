' Fills the lsvTekiyo list view with DPC rows for the receipt being shown. Each disp routine
' splits one comma-separated record, with quotes removed, and appends seven-column rows whose
' sixth column holds the text. DispGA, dispHH and dispGT share the DPCDate field, so a tinted
' month header row is added only when a record's converted date differs from the last one seen.
' DispGA leaves its coefficient in DPCKeisu for dispGT, and dispHH runs GTCheck once per group
' through GTCheckFlag, which dispGT clears. dispGT either counts points through DPCTensuPlus or
' queues records in DPCTyosei, and when the next record is not GA, HH or GT it calls DPCSeikyu,
' which replays the queue and tallies points.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form

	'外泊の枝番表示
	Private Sub DispGA(ByVal ProStr As String)
        ' Fields used: index 1 is the date passed to SEItoWA, index 3 a per-day string where
        ' position j stands for day j and "0" means no entry, and index 5 the coefficient kept in
        ' DPCKeisu. A record with fewer than six fields throws IndexOutOfRangeException.
        Dim ValueAry() As String
        Dim strWork As String
        Dim i, j As Integer
        Dim LW As ListViewItem
        ValueAry = Split(Replace(ProStr, """", ""), ",")
        strWork = ""
        ' DPCDate persists across records: a later date opens a new month section, an earlier one
        ' opens an adjustment section, and an equal date adds no header. The label compares the
        ' date with column 13 of the current RezeptInfo row: earlier gives 請求分, equal gives 診療分
        ' only when DPCAdjustKubun is 1, and later leaves the header text blank.
        If DPCDate < CInt(SEItoWA(ValueAry(1))) Then
            If CInt(SEItoWA(ValueAry(1))) < CInt(RezeptInfo(DispRezeptNo - 1, 13)) Then '前月分を出すか
                ' Characters 4–5 of the converted date are read as the month; CInt drops a leading
                ' zero and StrConv widens it, so "05" becomes "（５月請求分）".
                strWork = "（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月請求分）"
            ElseIf CInt(SEItoWA(ValueAry(1))) = CInt(RezeptInfo(DispRezeptNo - 1, 13)) Then '請求月の処理
                If DPCAdjustKubun = 1 Then '月遅れ算定あり
                    strWork = "（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月診療分）"
                Else
                    strWork = "（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月請求分）"
                End If
            End If
            ' Header row with empty first five columns and the label in the sixth. DPCDate is
            ' advanced here so later records with the same date skip the header.
            LW = lsvTekiyo.Items.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add(strWork)
            LW.SubItems.Add("")
            DPCDate = CInt(SEItoWA(ValueAry(1)))
            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGoldenrodYellow
        ElseIf DPCDate <> CInt(SEItoWA(ValueAry(1))) Then
            LW = lsvTekiyo.Items.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月調整分）")
            LW.SubItems.Add("")
            DPCDate = CInt(SEItoWA(ValueAry(1)))
            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGoldenrodYellow
        End If
        j = 1
        i = 0
        ' Scans the day string one character at a time; j is the day number and i counts the days
        ' that produced a row.
        Do Until (Len(ValueAry(3)) < j)
            If VB.Mid(ValueAry(3), j, 1) <> "0" Then
                i = i + 1
                LW = lsvTekiyo.Items.Add("")
                LW.SubItems.Add("")
                LW.SubItems.Add("")
                LW.SubItems.Add("GA")
                LW.SubItems.Add("")
                ' The day number j is formatted by StrFormat and widened, and the nonzero code
                ' character is passed to GaihakuName for the text.
                LW.SubItems.Add(StrConv(StrFormat(j, " ", 2, 1), VbStrConv.Wide) & "日：" & GaihakuName(VB.Mid(ValueAry(3), j, 1)))
                LW.SubItems.Add("")
            End If
            j = j + 1
        Loop
        ' An all-zero or empty day string still yields one 外泊なし row, so the GA block always shows
        ' something.
        If i = 0 Then
            LW = lsvTekiyo.Items.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("GA")
            LW.SubItems.Add("")
            LW.SubItems.Add("外泊なし")
            LW.SubItems.Add("")
        End If
        ' Kept for dispGT, which prints it as the multiplier of its total line; it holds whatever
        ' the last GA record set.
        DPCKeisu = ValueAry(5)
    End Sub
	'HH
	Private Sub dispHH(ByVal ProStr As String, ByVal RecNo As Integer)
        ' Index 5 picks the 入 label (1 to 3; any other value leaves it blank), and indexes 6, 7
        ' and 8 are printed as a × b = c. RecNo is only forwarded to GTCheck.
        Dim ValueAry() As String
        Dim strWork As String
        Dim LW, LW1, LW2 As ListViewItem
        ValueAry = Split(Replace(ProStr, """", ""), ",")
        strWork = ""
        If DPCDate < CInt(SEItoWA(ValueAry(1))) Then
            If CInt(SEItoWA(ValueAry(1))) < CInt(RezeptInfo(DispRezeptNo - 1, 13)) Then '前月分を出すか
                strWork = "（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月請求分）"
            ElseIf CInt(SEItoWA(ValueAry(1))) = CInt(RezeptInfo(DispRezeptNo - 1, 13)) Then '請求月の処理
                If DPCAdjustKubun = 1 Then '月遅れ算定あり
                    strWork = "（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月診療分）"
                Else
                    strWork = "（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月請求分）"
                End If
            End If
            LW1 = lsvTekiyo.Items.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add(strWork)
            LW1.SubItems.Add("")
            DPCDate = CInt(SEItoWA(ValueAry(1)))
            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGoldenrodYellow
        ElseIf DPCDate <> CInt(SEItoWA(ValueAry(1))) Then
            LW = lsvTekiyo.Items.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月調整分）")
            LW.SubItems.Add("")
            DPCDate = CInt(SEItoWA(ValueAry(1)))
            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGoldenrodYellow
        End If
        ' GTCheck runs only for the first HH record after each dispGT, since dispGT resets the
        ' flag.
        If GTCheckFlag = False Then
            GTCheck(RecNo)
            GTCheckFlag = True
        End If
        strWork = ""
        Select Case ValueAry(5)
            Case "1"
                strWork = "　入１　"
            Case "2"
                strWork = "　入２　"
            Case "3"
                strWork = "　入３　"
        End Select
        ' The product in index 8 is printed as stored and is not recomputed from indexes 6 and 7.
        strWork = strWork & StrConv(StrFormat(ValueAry(6), " ", 7, 1), VbStrConv.Wide) & " × "
        strWork = strWork & StrConv(StrFormat(ValueAry(7), " ", 7, 1), VbStrConv.Wide) & " ＝ "
        strWork = strWork & StrConv(StrFormat(ValueAry(8), " ", 8, 1), VbStrConv.Wide)
        LW2 = lsvTekiyo.Items.Add("")
        LW2.SubItems.Add("")
        LW2.SubItems.Add("")
        LW2.SubItems.Add("HH")
        LW2.SubItems.Add("")
        LW2.SubItems.Add(strWork)
        LW2.SubItems.Add("")
	End Sub
	'GT出力
	Private Sub dispGT(ByVal ProStr As String, ByVal RecNo As Integer)
        ' Index 2 is the record kind, 3 a sub-flag, 4 the code shown in the first column, 5 and 6
        ' the operand and result of the total line, and 7 an adjustment amount.
        Dim ValueAry() As String
        Dim DPCTen, DPCTenKaisu As String
        Dim strWork As String
        Dim LW, LW1, LW5 As ListViewItem
        Dim i As Integer
        ValueAry = Split(Replace(ProStr, """", ""), ",")
        strWork = ""
        DPCTen = ""
        DPCTenKaisu = ""
        If DPCDate < CInt(SEItoWA(ValueAry(1))) Then
            If CInt(SEItoWA(ValueAry(1))) < CInt(RezeptInfo(DispRezeptNo - 1, 13)) Then '前月分を出すか
                strWork = "（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月請求分）"
            ElseIf CInt(SEItoWA(ValueAry(1))) = CInt(RezeptInfo(DispRezeptNo - 1, 13)) Then '請求月の処理
                If DPCAdjustKubun = 1 Then '月遅れ算定あり
                    strWork = "（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月診療分）"
                Else
                    strWork = "（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月請求分）"
                End If
            End If
            LW1 = lsvTekiyo.Items.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add(strWork)
            LW1.SubItems.Add("")
            DPCDate = CInt(SEItoWA(ValueAry(1)))
            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGoldenrodYellow
        ElseIf DPCDate <> CInt(SEItoWA(ValueAry(1))) Then
            LW = lsvTekiyo.Items.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("")
            LW.SubItems.Add("（" & StrConv(CInt(VB.Mid(SEItoWA(ValueAry(1)), 4, 2)), VbStrConv.Wide) & "月調整分）")
            LW.SubItems.Add("")
            DPCDate = CInt(SEItoWA(ValueAry(1)))
            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGoldenrodYellow
        End If
        ' Total line: index 5 × DPCKeisu = index 6. DispGA must run earlier in the same group, or
        ' a coefficient left over from an earlier record is shown.
        strWork = "　合計　"
        strWork = strWork & StrConv(StrFormat(ValueAry(5), " ", 7, 1), VbStrConv.Wide) & " × "
        strWork = strWork & StrConv(StrFormat(DPCKeisu, " ", 7, 1), VbStrConv.Wide) & " ＝ "
        strWork = strWork & StrConv(StrFormat(ValueAry(6), " ", 8, 1), VbStrConv.Wide)
        ' Only in the claim month with DPCAdjustKubun 2 does this row carry the code and 93 in its
        ' first two columns and count its points; otherwise both columns stay blank.
        If CInt(SEItoWA(ValueAry(1))) = CInt(RezeptInfo(DispRezeptNo - 1, 13)) And DPCAdjustKubun = 2 Then
            DPCTen = ValueAry(4)
            DPCTenKaisu = "93"
            DPCTensuPlus((ValueAry(4)), (ValueAry(6)))
        End If
        LW1 = lsvTekiyo.Items.Add(DPCTen)
        LW1.SubItems.Add(DPCTenKaisu)
        LW1.SubItems.Add("")
        LW1.SubItems.Add("")
        LW1.SubItems.Add("")
        LW1.SubItems.Add(strWork)
        LW1.SubItems.Add("")
        '請求月でない、前月調整扱いありで調整の場合はDPC調整用に基準額を保存（調整額で比較する為）
        If DPCAdjustKubun = 1 And ValueAry(2) = "2" And ValueAry(3) = "1" Then
            For i = 0 To 50
                If DPCTyosei(i) = "" Then
                    DPCTyosei(i) = ProStr
                    Exit For
                End If
            Next
        End If
        ' Kind 3 adds an adjustment line: index 6 − x = index 7, where x is index 6 minus index 7
        ' in both branches. For example, 1000 and 800 give "1000 − 200 = 800", while 1000 and −50
        ' give "1000 − 1050 = −50".
        If ValueAry(2) = "3" Then
            strWork = "　調整　"
            strWork = strWork & StrConv(StrFormat(ValueAry(6), " ", 7, 1), VbStrConv.Wide) & " － "
            If CInt(ValueAry(7)) > 0 Then
                strWork = strWork & StrConv(StrFormat(CStr(CInt(ValueAry(6)) - Math.Abs(CInt(ValueAry(7)))), " ", 7, 1), VbStrConv.Wide) & " ＝ "
            Else
                strWork = strWork & StrConv(StrFormat(CStr(CInt(ValueAry(6)) - CInt(ValueAry(7))), " ", 7, 1), VbStrConv.Wide) & " ＝ "
            End If
            strWork = strWork & StrConv(StrFormat(CStr(CInt(ValueAry(7))), " ", 8, 1), VbStrConv.Wide)
            LW5 = lsvTekiyo.Items.Add("")
            LW5.SubItems.Add("")
            LW5.SubItems.Add("")
            LW5.SubItems.Add("")
            LW5.SubItems.Add("")
            LW5.SubItems.Add(strWork)
            LW5.SubItems.Add("")

        End If
        ' Closes the HH/GT group so the next HH record runs GTCheck again.
        GTCheckFlag = False
        ' Peeks at the two-letter kind of the next record; when the DPC run ends there, DPCSeikyu
        ' emits the claim section. RecNo + 1 must be a valid index of RezeptData.
        If Mid(RezeptData(RecNo + 1), 1, 2) <> "GA" Then
            If Mid(RezeptData(RecNo + 1), 1, 2) <> "HH" Then
                If Mid(RezeptData(RecNo + 1), 1, 2) <> "GT" Then
                    DPCSeikyu(Mid(RezeptData(RecNo + 1), 1, 2), SEItoWA(ValueAry(1)))
                End If
            End If
        End If
	End Sub
	'DPC点数集計
	Private Sub DPCTensuPlus(ByVal HutanKubun As String, ByVal DPCTen As String)
        ' The claim month decides which HutanCheck fills Hutan: from 42004 on HutanCheck20 is
        ' used, and below it HutanCheck18.
        If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 42004 Then
            Call HutanCheck20(HutanKubun)
        Else
            Call HutanCheck18(HutanKubun)
        End If
        ' Each of the five Hutan flags adds the full points to its own total, so one amount can be
        ' counted in several totals. CInt throws on a non-numeric DPCTen.
        If Hutan(0) = True Then
            DPCHOTen = DPCHOTen + CInt(DPCTen)
        End If
        If Hutan(1) = True Then
            DPCK1Ten = DPCK1Ten + CInt(DPCTen)
        End If
        If Hutan(2) = True Then
            DPCK2Ten = DPCK2Ten + CInt(DPCTen)
        End If
        If Hutan(3) = True Then
            DPCK3Ten = DPCK3Ten + CInt(DPCTen)
        End If
        If Hutan(4) = True Then
            DPCK4Ten = DPCK4Ten + CInt(DPCTen)
        End If
        ' CheckTensu totals are kept separately from the Hutan totals and are gated by
        ' CheckTensuFlag.
        If CheckTensuFlag(0) = True Then
            CheckTensu(0) = CheckTensu(0) + CInt(DPCTen)
        End If
        If CheckTensuFlag(1) = True Then
            CheckTensu(1) = CheckTensu(1) + CInt(DPCTen)
        End If
        If CheckTensuFlag(2) = True Then
            CheckTensu(2) = CheckTensu(2) + CInt(DPCTen)
        End If
        If CheckTensuFlag(3) = True Then
            CheckTensu(3) = CheckTensu(3) + CInt(DPCTen)
        End If
        If CheckTensuFlag(4) = True Then
            CheckTensu(4) = CheckTensu(4) + CInt(DPCTen)
        End If
	End Sub
	'DPC請求分出力
	Private Sub DPCSeikyu(ByVal ProSyu As String, ByVal RGT_Data1 As String)
        ' RGT_Data1 is the converted date that becomes the new DPCDate; ProSyu is the kind of the
        ' record that follows the DPC group.
        Dim LW1, LW2 As ListViewItem
        Dim strRec As String
        Dim StrWork0() As String
        Dim i As Integer
        ' Only mode 1 replays queued records, under a claim-month header taken from RezeptInfo
        ' rather than from the record date.
        If DPCAdjustKubun = 1 Then
            LW1 = lsvTekiyo.Items.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add("")
            LW1.SubItems.Add("（" & StrConv(CInt(Mid(RezeptInfo(DispRezeptNo - 1, 13), 4, 2)), VbStrConv.Wide) & "月請求分）")
            LW1.SubItems.Add("")
            DPCDate = CInt(RGT_Data1)
            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGoldenrodYellow
            'DPC調整
            strRec = ""
            i = 0
            Do Until (DPCTyosei(i) = "")
                StrWork0 = Split(Replace(DPCTyosei(i), """", ""), ",")
                ' Indexes 6 and 8 are compared as strings; when they are equal, only index 8 is
                ' shown, after fixed padding. Otherwise the difference is shown with its sign as
                ' the operator: 1000 and 1200 give "1000 ＋ 200 ＝ 1200", and 1000 and 900 give
                ' "1000 － 100 ＝ 900".
                If StrWork0(6) = StrWork0(8) Then
                    strRec = "　合計　　　　　　　　 　 　　　　　　　 　 " & StrConv(StrFormat(StrWork0(8), " ", 8, 1), VbStrConv.Wide)
                Else
                    strRec = "　合計　"
                    If CInt(StrWork0(8)) - CInt(StrWork0(6)) >= 0 Then
                        strRec = strRec & StrConv(StrFormat(StrWork0(6), " ", 7, 1), VbStrConv.Wide) & " ＋ "
                        strRec = strRec & StrConv(StrFormat(CStr(CInt(StrWork0(8)) - CInt(StrWork0(6))), " ", 7, 1), VbStrConv.Wide) & " ＝ "
                    Else
                        strRec = strRec & StrConv(StrFormat(StrWork0(6), " ", 7, 1), VbStrConv.Wide) & " － "
                        strRec = strRec & StrConv(StrFormat(CStr(Math.Abs(CInt(StrWork0(8)) - CInt(StrWork0(6)))), " ", 7, 1), VbStrConv.Wide) & " ＝ "
                    End If
                    strRec = strRec & StrConv(StrFormat(StrWork0(8), " ", 8, 1), VbStrConv.Wide)
                End If
                ' Queued rows always carry the code and 93 and count index 8 as points, whereas
                ' dispGT counts points only under DPCAdjustKubun 2.
                LW2 = lsvTekiyo.Items.Add(StrWork0(4))
                LW2.SubItems.Add("93")
                LW2.SubItems.Add("")
                LW2.SubItems.Add("")
                LW2.SubItems.Add("")
                LW2.SubItems.Add(strRec)
                LW2.SubItems.Add("")
                '点数集計
                DPCTensuPlus(StrWork0(4), StrWork0(8))
                i = i + 1
            Loop
        End If
        ' A following SI, IY, TO or CO record starts the 出来高 section, marked by a khaki row; other
        ' kinds add nothing.
        Select Case ProSyu
            Case "SI", "IY", "TO", "CO"
                LW1 = lsvTekiyo.Items.Add("")
                LW1.SubItems.Add("")
                LW1.SubItems.Add("")
                LW1.SubItems.Add("")
                LW1.SubItems.Add("")
                LW1.SubItems.Add("＜出来高部分＞")
                LW1.SubItems.Add("")
                lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.Khaki
        End Select
	End Sub
	'摘要欄の後に区切りを入れる（後々比較に使う為）
	Private Sub TekiyoSikiri()
        ' A first column of "-" marks a separator. Returning when the list is empty or already
        ' ends in one keeps the list from starting with a separator or showing two in a row.
        Dim LW1 As ListViewItem
        If lsvTekiyo.Items.Count = 0 Then
            Exit Sub
        ElseIf lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(0).Text = "-" Then
            Exit Sub
        End If

        LW1 = lsvTekiyo.Items.Add("-")
        LW1.SubItems.Add("─")
        LW1.SubItems.Add("─")
        LW1.SubItems.Add("─")
        LW1.SubItems.Add("─────")
        LW1.SubItems.Add("───────────────────────────────────")
        LW1.SubItems.Add("───────")
        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).ForeColor = System.Drawing.Color.DarkGray
	End Sub
End Class
