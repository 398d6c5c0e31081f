' Restores an interrupted Rezept check session from the State.csv file under ProcPath when the
' menu command is chosen. After the user confirms, it clears the filter state and the Rezept and
' DPC coding file lists. It then reads State.csv twice. The first pass collects file entries and
' check-result settings and stops at the first filterflag line. Between the passes each recorded
' file is checked for existence, size and timestamp, and the coding files and then the Rezept
' files are loaded; the second pass then restores filters, view toggles, memos and the display
' position, which are applied last.
Option Strict Off
Option Explicit On
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every refusal and every failed check returns early after its own dialog. Only an exception
    ''' reaches the shared error message in the Catch.
    ''' </summary>
    Private Sub mnuFileCheckResume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileCheckResume.Click
        ' FileNum serves the first read of State.csv. The second read takes a fresh FreeFile
        ' number after the first is closed, and the Catch closes whichever number is current then.
        Dim FileNum As Integer = FreeFile()
        Dim buf As String
        Dim [type] As String
        Dim body As String
        ' Integer = Nothing is 0. FilterFlag stays 0 until the second pass meets a filterflag
        ' line, and the five counters below give the next row to fill in FilterContents1 to
        ' FilterContents5.
        Dim FilterFlag As Integer = Nothing
        Dim FilterContentCnt1 As Integer = Nothing
        Dim FilterContentCnt2 As Integer = Nothing
        Dim FilterContentCnt3 As Integer = Nothing
        Dim FilterContentCnt4 As Integer = Nothing
        Dim FilterContentCnt5 As Integer = Nothing
        ' RezeptNo defaults to 1 and MeisaiNo to 0 if State.csv has no disprezeptno or
        ' dispmeisaino line. Both are applied at the very end through GetMeisai.
        Dim RezeptNo As Integer = 1
        Dim MeisaiNo As Integer = Nothing

        MemoGet()

        '再開判定
        Dim ExecFlag As Boolean = False
        ' ExecFlag is raised when RezeptMax differs from its default (zero for a number) or
        ' MemoCheck returns True. Only then is the user asked to discard the current work;
        ' otherwise that prompt is skipped.
        If RezeptMax <> Nothing Then    '全行数
            ExecFlag = True
        End If
        If MemoCheck() = True Then
            ExecFlag = True
        End If

        If ExecFlag = True Then
            If MsgBox("現在の作業状態を破棄して、前回記録された作業状態へ戻しますか？", MsgBoxStyle.YesNo, "レセプト点検の再開") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' ProcPath is joined directly with the file name, so it must already end with a path
        ' separator. The same path gives the timestamp shown in the next prompt.
        If System.IO.File.Exists(ProcPath & "State.csv") = False Then
            MsgBox("前回の作業状態が記録されたファイルが見つかりませんでした。" _
                & vbCrLf & "処理を中止します。", MsgBoxStyle.Information, "レセプト点検の再開")
            Exit Sub
        End If

        If MsgBox("前回中断した " & FileDateTime(ProcPath & "State.csv") & " 時点の状態へ戻します。" _
            & vbCrLf & "よろしいですか？", MsgBoxStyle.YesNo, "レセプト点検の再開") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Every Exit Sub below sits inside the Try, so Finally still restores the cursor. The file
        ' checks run after the reset below, so an abort there leaves the filter and file lists
        ' cleared.
        Try
            Me.Cursor = Cursors.WaitCursor

            '初期化
            FilterSyubetu = Nothing   '抽出条件無し
            btnFilterSet.Enabled = True
            mnuFindFilterSet.Enabled = True
            btnReleaseFilterSet.Enabled = False
            mnuFindFilterRelease.Enabled = False
            btnReleaseFilterSet.BackColor = SystemColors.Control
            FilterSet = False

            ' The lists restart at count 0 with slots 0 and 1. Each entry grows them to count + 1,
            ' so the slot at index count is always empty when the arrays reach ReadCodingFile and
            ' ReadRezeptFile.
            RezeptInfoCnt = Nothing
            ReDim RezeptInfoPath(1)
            ReDim RezeptInfoSize(1)
            ReDim RezeptInfoDate(1)
            CodingCnt = Nothing
            ReDim CodingInfoPath(1)
            ReDim CodingInfoSize(1)
            ReDim CodingInfoDate(1)

            ' TenkenKekkaWidth keeps two empty strings unless a tenkenkekkawidth line replaces it.
            Dim TenkenKekkaFlag As Boolean = False
            Dim TenkenKekkaWidth() As String = {"", ""}

            FileOpen(FileNum, ProcPath & "State.csv", OpenMode.Input)
            Do Until EOF(FileNum) = True
                buf = LineInput(FileNum)
                ' Lines without "=" are skipped. The key is the text before the first "=", trimmed
                ' and lower-cased, so keys match whatever their case.
                If InStr(buf, "=") >= 1 Then
                    [type] = LCase(Trim(Microsoft.VisualBasic.Left(buf, InStr(buf, "=") - 1)))
                    ' Right takes Len - InStr - 1 characters, which drops "=" and the one
                    ' character after it. Example: "TenkenKekka = 1" has length 15 and "=" at 13,
                    ' so one character is kept and body is "1".
                    body = Trim(Microsoft.VisualBasic.Right(buf, Len(buf) - InStr(buf, "=") - 1))

                    Select Case [type]
                        Case "rezeptfilepath"   '対象となったレセプトファイル名
                            ' Each entry needs at least three comma-separated fields (path, size,
                            ' date). Fewer fields raise an index error that ends in the Catch.
                            Dim RezeptPath() As String = Split(body, ",")    'ファイル名/ファイルサイズ/更新日
                            ReDim Preserve RezeptInfoPath(RezeptInfoCnt + 1)
                            ReDim Preserve RezeptInfoSize(RezeptInfoCnt + 1)
                            ReDim Preserve RezeptInfoDate(RezeptInfoCnt + 1)
                            RezeptInfoPath(RezeptInfoCnt) = RezeptPath(0)
                            RezeptInfoSize(RezeptInfoCnt) = RezeptPath(1)
                            RezeptInfoDate(RezeptInfoCnt) = RezeptPath(2)
                            RezeptInfoCnt += 1
                        Case "codingfilepath"   '対象となったDPCコーディングファイル名
                            Dim CodingPath() As String = Split(body, ",")    'ファイル名/ファイルサイズ/更新日
                            ReDim Preserve CodingInfoPath(CodingCnt + 1)
                            ReDim Preserve CodingInfoSize(CodingCnt + 1)
                            ReDim Preserve CodingInfoDate(CodingCnt + 1)
                            CodingInfoPath(CodingCnt) = CodingPath(0)
                            CodingInfoSize(CodingCnt) = CodingPath(1)
                            CodingInfoDate(CodingCnt) = CodingPath(2)
                            CodingCnt += 1
                        ' Only the exact value 1 turns loading of the saved check results on; any
                        ' other value leaves it off.
                        Case "tenkenkekka"      '点検結果
                            If Trim(body) = "1" Then
                                TenkenKekkaFlag = True
                            End If
                        Case "tenkenkekkawidth" '点検結果のファイル幅
                            TenkenKekkaWidth = Split(Trim(body), ",")
                        ' The first pass ends at the first filterflag line, so file entries and
                        ' check-result settings must come before it. The second pass has no case
                        ' for them and would ignore any that follow.
                        Case "filterflag"       '絞込実施
                            Exit Do
                    End Select
                End If
            Loop
            FileClose(FileNum)

            'ファイル名/ファイルサイズ/更新日を確認する

            '-- DPCコーディングファイル
            Dim CodingInfoChange As Boolean = False
            ' CodingCnt <> Nothing means CodingCnt <> 0. With no coding entries, both this check
            ' and the later ReadCodingFile call are skipped.
            If CodingCnt <> Nothing Then
                For i = 0 To CodingCnt - 1
                    ' A missing file aborts the whole restore, while a changed file only asks
                    ' whether to continue.
                    If System.IO.File.Exists(Trim(CodingInfoPath(i))) = False Then
                        MsgBox("前回レセプト点検に使用していたDPCコーディングファイルが見つからず、" & vbCrLf & "前回の作業状態へ戻す事はできません。", MsgBoxStyle.Critical, "レセプト点検の再開")
                        Exit Sub
                    End If

                    ' A change is flagged when the current length differs from the saved size. It
                    ' is also flagged when the timestamp, turned to text by CStr, differs from the
                    ' saved text. That comparison is textual, so the saved date must match CStr's
                    ' format exactly.
                    If My.Computer.FileSystem.GetFileInfo(Trim(CodingInfoPath(i))).Length <> CInt(CodingInfoSize(i)) Then
                        CodingInfoChange = True
                    End If
                    If CStr(FileDateTime(CodingInfoPath(i))) <> Trim(CodingInfoDate(i)) Then
                        CodingInfoChange = True
                    End If
                    If CodingInfoChange = True Then
                        If MsgBox("前回レセプト点検に使用していた以下のDPCコーディングファイルが更新された可能性があります。" _
                            & vbCrLf & CodingInfoPath(i) & vbCrLf & vbCrLf _
                            & "正しく再開できない可能性がありますが、再開処理を続行しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, _
                            "レセプト点検の再開") = MsgBoxResult.No Then
                            Exit Sub
                        End If
                        ' Reset so that the next file is judged on its own.
                        CodingInfoChange = False
                    End If
                Next
            End If

            '-- レセプトファイル
            Dim RezeptInfoChange As Boolean = False
            ' Runs zero times when no rezeptfilepath line was read.
            For i = 0 To RezeptInfoCnt - 1
                If System.IO.File.Exists(Trim(RezeptInfoPath(i))) = False Then
                    MsgBox("前回レセプト点検に使用していたレセプトファイルが見つからず、" & vbCrLf & "前回の作業状態へ戻す事はできません。", MsgBoxStyle.Critical, "レセプト点検の再開")
                    Exit Sub
                End If
                If My.Computer.FileSystem.GetFileInfo(Trim(RezeptInfoPath(i))).Length <> CInt(RezeptInfoSize(i)) Then
                    RezeptInfoChange = True
                End If
                If CStr(FileDateTime(RezeptInfoPath(i))) <> Trim(RezeptInfoDate(i)) Then
                    RezeptInfoChange = True
                End If

                If RezeptInfoChange = True Then
                    If MsgBox("前回レセプト点検に使用していた以下のレセプトファイルが更新された可能性があります。" _
                        & vbCrLf & RezeptInfoPath(i) & vbCrLf & vbCrLf _
                        & "正しく再開できない可能性がありますが、再開処理を続行しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, _
                        "レセプト点検の再開") = MsgBoxResult.No Then
                        Exit Sub
                    Else
                        RezeptInfoChange = False
                        ' When the user continues past a changed Rezept file, the saved check
                        ' results can still be declined. Once they are declined the flag is off,
                        ' so later changed files no longer ask.
                        If TenkenKekkaFlag = True Then
                            If MsgBox("前回使用した点検結果が一致しない可能性がありますが、" _
                                & "読み込みますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo, _
                                "レセプト点検の再開") = MsgBoxResult.No Then
                                TenkenKekkaFlag = False
                            End If
                        End If
                    End If
                End If
            Next

            'DPCコーディングファイルを読み込む
            Dim ReturnValue As Boolean = True
            ' ReturnValue stays True when there are no coding files, so the Rezept files are still
            ' read. If ReadCodingFile returns False, ReadRezeptFile is skipped but the restore
            ' carries on.
            If CodingCnt <> Nothing Then
                ReturnValue = CBool(ReadCodingFile(CodingInfoPath, 1))
            End If
            'DPCコーディングファイルが正常に読み込まれた場合にのみ
            If ReturnValue = True Then
                'レセプトファイルを取り込む
                Call ReadRezeptFile(RezeptInfoPath, 1)
            End If

            If TenkenKekkaFlag = True Then
                ' The results are loaded before the widths are set. The saved widths go to
                ' lsvTenkenKekka columns 0, 1, and so on in order, each string converted to
                ' Integer under Option Strict Off. A non-numeric value, or more widths than
                ' columns, raises an error caught below.
                Call TenkenKekkaRead(0)
                Dim cln As Integer = 0
                For Each value As String In TenkenKekkaWidth
                    lsvTenkenKekka.Columns.Item(cln).Width = value
                    cln = cln + 1
                Next
            End If

            ' The second pass runs only after the files are loaded. It reopens State.csv from its
            ' start, so it also reads the lines the first pass stopped short of.
            FileNum = FreeFile()
            FileOpen(FileNum, ProcPath & "State.csv", OpenMode.Input)
            Dim FilterCnt As Integer
            ' FilterTanni is cleared, so it stays empty unless an active filter supplies it.
            ' FilterCnt indexes FilterKa2 in file order.
            FilterTanni = Nothing    '単位初期化
            FilterCnt = 0
            Do Until EOF(FileNum) = True
                buf = LineInput(FileNum)
                If InStr(buf, "=") >= 1 Then
                    [type] = LCase(Trim(Microsoft.VisualBasic.Left(buf, InStr(buf, "=") - 1)))
                    body = Trim(Microsoft.VisualBasic.Right(buf, Len(buf) - InStr(buf, "=") - 1))
                    Select Case [type]
                        Case "filterflag"
                            ' The text becomes a number by implicit conversion under Option Strict
                            ' Off. Keys guarded by FilterFlag = 1 apply only if a filterflag line
                            ' of 1 came earlier in the file; such keys placed before it are
                            ' ignored.
                            FilterFlag = body
                        Case "filtersyubetu"
                            If FilterFlag = 1 Then _
                            FilterSyubetu = CInt(body)
                        Case "filtername"
                            If FilterFlag = 1 Then _
                            FilterName = Trim(body)
                        Case "filterseikyu"
                            If FilterFlag = 1 Then _
                            FilterSeikyu = CInt(body)
                        Case "filternyugai"
                            If FilterFlag = 1 Then _
                            FilterNyuGai = CInt(body)
                        Case "filterka"
                            If FilterFlag = 1 Then _
                            FilterKa = body
                        ' filterka2cnt, filterka2type, filterka2, filtertenst, filtertened,
                        ' filtersyoki, filternikkei, filtermemo, filtertenken, filtertenkenkekka,
                        ' filterhyojyunhutankubun and filterdpcnyuinkubun are stored whatever
                        ' FilterFlag holds.
                        Case "filterka2cnt"
                            FilterKa2Cnt = CInt(body)
                        Case "filterka2type"
                            FilterKa2Type = CInt(body)
                        ' Each filterka2 line fills the next FilterKa2 slot. FilterKa2 is not
                        ' resized here, so it must already be large enough.
                        Case "filterka2"
                            FilterKa2(FilterCnt) = Trim(body)
                            FilterCnt += 1
                        Case "filterrojin"
                            If FilterFlag = 1 Then _
                            FilterRojin = CInt(body)
                        Case "filterkourei"
                            If FilterFlag = 1 Then _
                            FilterKourei = CInt(body)
                        Case "filtertaisyoku"
                            If FilterFlag = 1 Then _
                            FilterTaisyoku = CInt(body)
                        Case "filtermisyu"
                            If FilterFlag = 1 Then _
                            FilterMisyu = CInt(body)
                        Case "filterkarteidst"
                            If FilterFlag = 1 Then _
                            FilterKarteIDSt = body
                        Case "filterkarteided"
                            If FilterFlag = 1 Then _
                            FilterKarteIDEd = body
                        Case "filtereditkarteid"
                            ' Only "1" sets FilterEditKarteID to 1; any other value resets it to
                            ' 0.
                            If FilterFlag = 1 Then
                                If body = "1" Then
                                    FilterEditKarteID = 1
                                Else
                                    FilterEditKarteID = Nothing
                                End If
                            End If
                        Case "filtersei"
                            If FilterFlag = 1 Then _
                             FilterSei = CInt(body)
                        Case "filternenreist"
                            If FilterFlag = 1 Then _
                            FilterNenreiSt = CInt(body)
                        Case "filternenreied"
                            If FilterFlag = 1 Then _
                            FilterNenreiEd = CInt(body)
                        Case "filterhoken"
                            If FilterFlag = 1 Then _
                            FilterHoken = Trim(body)
                        Case "filterhokenjoken"
                            If FilterFlag = 1 Then _
                            FilterHokenJoken = CInt(body)
                        Case "filterkouhi"
                            If FilterFlag = 1 Then
                                ' filterkouhi needs two comma fields, and filterjiyuu and
                                ' filtertokki need three. A missing field raises an index error
                                ' handled by the Catch.
                                Dim KouhiArr() As String = Split(body, ",")
                                FilterKouhi(0) = Trim(KouhiArr(0))
                                FilterKouhi(1) = Trim(KouhiArr(1))
                            End If
                        Case "filtertenst"
                            FilterTenSt = CInt(body)
                        Case "filtertened"
                            FilterTenEd = CInt(body)
                        Case "filtersyoki"
                            FilterSyoki = CInt(body)
                        Case "filternikkei"
                            FilterNikkei = CInt(body)
                        Case "filtermemo"
                            FilterMemo = CInt(body)
                        Case "filtertenken"
                            FilterTenken = CInt(body)
                        Case "filtertenkenkekka"
                            FilterTenkenKekka = CInt(body)
                        Case "filterjiyuu"
                            If FilterFlag = 1 Then
                                Dim JiyuuArr() As String = Split(body, ",")
                                FilterJiyuu(0) = Trim(JiyuuArr(0))
                                FilterJiyuu(1) = Trim(JiyuuArr(1))
                                FilterJiyuu(2) = Trim(JiyuuArr(2))
                            End If
                        Case "filtertokki"
                            If FilterFlag = 1 Then
                                Dim TokkiArr() As String = Split(body, ",")
                                FilterTokki(0) = Trim(TokkiArr(0))
                                FilterTokki(1) = Trim(TokkiArr(1))
                                FilterTokki(2) = Trim(TokkiArr(2))
                            End If
                        Case "filterhyojyunhutankubun"
                            FilterHyojyunHutanKubun = body
                        Case "filterdpcnyuinkubun"
                            FilterDPCNyuinKubun = body
                        Case "filtertanni"
                            If FilterFlag = 1 Then
                                FilterTanni = CInt(body)
                            End If
                        Case "filteritemcount"
                            ' These detail keys apply only when the filter is on and FilterSyubetu
                            ' is 2, so a filtersyubetu line must come earlier. ReDim (n, 10) gives
                            ' rows 0 to n and columns 0 to 10 and discards old contents, so
                            ' filteritemcount must precede the filtercontents lines. Example:
                            ' counts 2,0,0,0,0 make FilterContents1 3 by 11.
                            If FilterFlag = 1 And FilterSyubetu = 2 Then
                                Dim CntArr() As String = Split(body, ",")
                                FilterItemCount(0) = CInt(CntArr(0))
                                FilterItemCount(1) = CInt(CntArr(1))
                                FilterItemCount(2) = CInt(CntArr(2))
                                FilterItemCount(3) = CInt(CntArr(3))
                                FilterItemCount(4) = CInt(CntArr(4))
                                'メモリを確保する
                                ReDim FilterContents1(FilterItemCount(0), 10)
                                ReDim FilterContents2(FilterItemCount(1), 10)
                                ReDim FilterContents3(FilterItemCount(2), 10)
                                ReDim FilterContents4(FilterItemCount(3), 10)
                                ReDim FilterContents5(FilterItemCount(4), 10)
                            End If
                        Case "filterjoken"
                            If FilterFlag = 1 And FilterSyubetu = 2 Then
                                Dim JyokenArr() As String = Split(body, ",")
                                FilterJoken(0) = CInt(JyokenArr(0))
                                FilterJoken(1) = CInt(JyokenArr(1))
                                FilterJoken(2) = CInt(JyokenArr(2))
                                FilterJoken(3) = CInt(JyokenArr(3))
                                FilterJoken(4) = CInt(JyokenArr(4))
                            End If
                        Case "filterunmatch"
                            If FilterFlag = 1 And FilterSyubetu = 2 Then
                                Dim UnmatchArr() As String = Split(body, ",")
                                FilterUnMatch(0) = CInt(UnmatchArr(0))
                                FilterUnMatch(1) = CInt(UnmatchArr(1))
                                FilterUnMatch(2) = CInt(UnmatchArr(2))
                                FilterUnMatch(3) = CInt(UnmatchArr(3))
                                FilterUnMatch(4) = CInt(UnmatchArr(4))
                            End If
                        Case "filterexceedday"
                            If FilterFlag = 1 And FilterSyubetu = 2 Then
                                Dim ExceedDayArr() As String = Split(body, ",")
                                FilterExceedDay(0) = CInt(ExceedDayArr(0))
                                FilterExceedDay(1) = CInt(ExceedDayArr(1))
                                FilterExceedDay(2) = CInt(ExceedDayArr(2))
                                FilterExceedDay(3) = CInt(ExceedDayArr(3))
                                FilterExceedDay(4) = CInt(ExceedDayArr(4))
                            End If


                        ' Each line fills columns 0 to 9 of the next row of its set and advances
                        ' that set's counter. A line with fewer than ten fields, or more lines
                        ' than the set has rows, raises an error caught below.
                        Case "filtercontents1"
                            If FilterFlag = 1 And FilterSyubetu = 2 Then
                                Dim ContentsArr() As String = Split(body, ",")
                                For j = 0 To 9
                                    FilterContents1(FilterContentCnt1, j) = Trim(ContentsArr(j))
                                Next
                                FilterContentCnt1 += 1
                            End If
                        Case "filtercontents2"
                            If FilterFlag = 1 And FilterSyubetu = 2 Then
                                Dim ContentsArr() As String = Split(body, ",")
                                For j = 0 To 9
                                    FilterContents2(FilterContentCnt2, j) = Trim(ContentsArr(j))
                                Next
                                FilterContentCnt2 += 1
                            End If
                        Case "filtercontents3"
                            If FilterFlag = 1 And FilterSyubetu = 2 Then
                                Dim ContentsArr() As String = Split(body, ",")
                                For j = 0 To 9
                                    FilterContents3(FilterContentCnt3, j) = Trim(ContentsArr(j))
                                Next
                                FilterContentCnt3 += 1
                            End If
                        Case "filtercontents4"
                            If FilterFlag = 1 And FilterSyubetu = 2 Then
                                Dim ContentsArr() As String = Split(body, ",")
                                For j = 0 To 9
                                    FilterContents4(FilterContentCnt4, j) = Trim(ContentsArr(j))
                                Next
                                FilterContentCnt4 += 1
                            End If
                        Case "filtercontents5"
                            If FilterFlag = 1 And FilterSyubetu = 2 Then
                                Dim ContentsArr() As String = Split(body, ",")
                                For j = 0 To 9
                                    FilterContents5(FilterContentCnt5, j) = Trim(ContentsArr(j))
                                Next
                                FilterContentCnt5 += 1
                            End If

                        ' The toolbar button and the menu item are set together so both show the
                        ' same state. Any value other than 1 clears both.
                        Case "dispcoding"
                            If CInt(body) = 1 Then
                                btnDPCCoding.Checked = True
                                mnuDPCCoding.Checked = True
                            Else
                                btnDPCCoding.Checked = False
                                mnuDPCCoding.Checked = False
                            End If
                        Case "jyurantenken"
                            If body = "1" Then
                                mnuViewJyuran.Checked = True
                                btnJyuran.Checked = True
                            Else
                                mnuViewJyuran.Checked = False
                                btnJyuran.Checked = False
                            End If
                        ' These values replace the defaults of 1 and 0. They are applied only
                        ' after filtering.
                        Case "disprezeptno"
                            RezeptNo = CInt(body)
                        Case "dispmeisaino"
                            MeisaiNo = CInt(body)

                        Case "memo"
                            Dim DataArr() As String = Split(body, ",")
                            ' A memo line has the 1-based claim number first, so one is subtracted
                            ' for the RezeptInfo row. The last field goes to column 29, and the memo
                            ' between the first and last double quote, which may hold commas, goes
                            ' to column 25, as the memo list reader takes it.
                            RezeptInfo(CInt(DataArr(0) - 1), 29) = Trim(DataArr(UBound(DataArr)))
                            ' Example: body '3,"check, again",1' gives row 2 and column 29 "1".
                            ' Mid then starts at the first quote (position 3) and takes 16 - 3 =
                            ' 13 characters, giving '"check, again', which becomes "check, again"
                            ' once the quote is removed.
                            RezeptInfo(CInt(DataArr(0) - 1), 25) = Replace(Mid(body, InStr(body, """"), InStrRev(body, """") - InStr(body, """")), """", "")
                            ' With SpecialMemoReturn set to 1, each "::" in the memo becomes a
                            ' line feed (Chr(10)).
                            If SpecialMemoReturn = 1 Then
                                RezeptInfo(CInt(DataArr(0) - 1), 25) = Replace(RezeptInfo(CInt(DataArr(0) - 1), 25), "::", Chr(10))
                            End If

                    End Select
                End If
            Loop
            FileClose(FileNum)

            ' Runs once every line of State.csv has been read, before the filter and the display
            ' position are applied.
            Call JyuranInfoGet()

            'オートフィルター実施中の場合には処理をはさむ
            If FilterFlag = 1 Then
                ' FilterSet is raised before FilterSetRun runs, using the filter values restored
                ' above.
                FilterSet = True
                Call FilterSetRun()
            End If
            ' The display position is set only after filtering, and GetMeisai then shows that
            ' Rezept and detail number.
            DispRezeptNo = RezeptNo
            DispMeisaiNo = MeisaiNo
            txtDispRezeptNow.Text = CStr(DispRezeptNo)
            Call GetMeisai(DispRezeptNo, DispMeisaiNo)

            Me.Cursor = Cursors.Default
            MsgBox("前回記録された作業状態に戻しました！", MsgBoxStyle.Information, "レセプト点検の再開")
        Catch ex As Exception
            ' FileClose on the current FileNum closes whichever pass had the file open. Finally
            ' resets the cursor on every exit path, including each Exit Sub inside the Try.
            FileClose(FileNum)
            Me.Cursor = Cursors.Default
            MsgBox("作業状態を戻す過程でエラーが発生しました。" _
                & vbCrLf & "再開処理を中止します。" _
                & vbCrLf & ex.Message, MsgBoxStyle.Critical, "レセプト点検の再開")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
