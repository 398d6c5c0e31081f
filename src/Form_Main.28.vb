Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows one TO record (ProStr, at RecNo in RezeptData) as rows of lsvTekiyo: optional day-list
    ''' rows, text rows, the priced name and any attached comments.
    ''' </summary>
    Private Sub DispTO(ByVal ProStr As String, ByVal RecNo As Integer)
        ' Quotes are removed before splitting, so fields are addressed by position and a comma
        ' inside a value would shift every later field.
        Dim StrDiv() As String = Split(Replace(ProStr, Chr(34), ""), ",")
        Dim Wk As String
        Dim WkInt As Integer
        ' When zero lines are hidden, walk forward over the records whose field 1 is empty. The
        ' record just before the next one with field 1 set closes this group and holds its points
        ' in field 5. If that record is SI, IY or TO with field 5 empty or zero, the whole line is
        ' dropped. This happens before SikibetuCheck runs, so SyukeiCode is left as it was and
        ' nothing reaches BeforeCalc. Each step reads RezeptData(WkInt + 1), so a record with
        ' field 1 set must follow.
        If mnuViewTRanZeroDisp.Checked = False Then		'点数表ゼロ表示＝0なら、点数ゼロはスキップ
            WkInt = RecNo
            Dim StopFlg As Boolean = False
            Do Until StopFlg = True
                ' Worked trace: if the records at RecNo+1 and RecNo+2 have an empty field 1 and
                ' RecNo+3 has it set, WkInt moves RecNo to RecNo+1 to RecNo+2, and the third pass
                ' reads RezeptData(RecNo+2) as the closing record. If RecNo+1 already has field 1
                ' set, RecNo itself is the closing record.
                Wk = Split(Replace(RezeptData(WkInt + 1), Chr(34), ""), ",")(1)
                If Wk = "" Then
                    'Do Nothing
                Else
                    ' WkInt points at the last record of the group, which can be RecNo itself.
                    ' Only field 0 and field 5 of that record decide whether the group is dropped.
                    Dim StrDivSV() As String = Split(Replace(RezeptData(WkInt), Chr(34), ""), ",")
                    ' OrElse keeps CInt from seeing an empty field 5; a non-numeric value still
                    ' throws.
                    If (StrDivSV(0) = "SI" Or StrDivSV(0) = "IY" Or StrDivSV(0) = "TO") AndAlso (StrDivSV(5) = "" OrElse CInt(StrDivSV(5)) = 0) Then
                        Exit Sub
                    Else
                        ' A closing record with nonzero points, or one that is not SI, IY or TO,
                        ' ends the walk. Display then goes on with the original ProStr, not with
                        ' the closing record.
                        StopFlg = True
                    End If
                End If
                ' The increment also runs on the pass that sets StopFlg, but WkInt is not read
                ' again after the loop.
                WkInt = WkInt + 1
            Loop
        End If
        '列挙用バッファをクリアー
        Dim dLts() As String
        ' Ten slots, one for each display line of the day list. dLtv is the slot that is being
        ' filled, and it moves forward only when a line reaches the length limit below.
        ReDim dLts(0 To 9)
        ' Every slot starts as "", so the later <> "" tests and the first-day check inside the
        ' loop see a slot as empty until a day is written to it.
        For liu As Integer = 0 To 9
            dLts(liu) = ""
        Next
        Dim dLtv As Integer = 0
        ' FlgLt stays False unless the santei-day menu is checked and column 13 of RezeptInfo
        ' reaches 42404. When it is False, no day-list rows are built or shown anywhere in this
        ' routine.
        Dim FlgLt As Boolean = False
        ' DispRezeptNo is 1-based, hence the minus one; column 13 of RezeptInfo must be numeric
        ' for CInt.
        If mnuViewTRanSanteiDisp.Checked = True AndAlso CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 42404 Then		'算定日表示＝1なら、算定日優先処理
            '行日数列挙表示フラグを設定
            If StrDiv(1) <> "" Then		'回数が指定されていたら列挙表示
                ' A count in field 1 of this record is enough. The previous record is not
                ' consulted.
                FlgLt = True
            Else
                ' With no field 1 on this record, the previous record decides. The list is shown
                ' only when that record is SI, IY or TO with both field 5 and field 6 filled.
                ' RecNo must be at least 1 here.
                Select Case Split(Replace(RezeptData(RecNo - 1), Chr(34), ""), ",")(0)
                    Case "SI", "IY", "TO"
                        ' All three conditions use the previous record, split again each time.
                        ' Only field 0, field 5 and field 6 of that record matter.
                        If Split(Replace(RezeptData(RecNo - 1), Chr(34), ""), ",")(5) <> "" And Split(Replace(RezeptData(RecNo - 1), Chr(34), ""), ",")(6) <> "" Then
                            FlgLt = True
                        End If
                End Select
            End If
        End If
        ' Fields 17 to 47 hold counts for days 1 to 31. Each filled day becomes day(count), joined
        ' by ・, with both numbers passed through SpaceStr at width 2. The record therefore needs
        ' at least 48 fields here.
        If FlgLt Then			'行日数列挙
            '列挙情報を取得
            For liu As Integer = 0 To 30
                ' Worked example: at liu = 2, field 19 holds day 3's count. If it is "02", the
                ' slot gets SpaceStr("3",2), then "(", SpaceStr("2",2) and ")". CInt drops the
                ' leading zero, and a non-numeric count throws.
                If StrDiv(17 + liu) <> "" Then
                    ' The first day in a slot gets no separator. Later days in the same slot are
                    ' preceded by ・.
                    If dLts(dLtv) = "" Then
                        dLts(dLtv) = SpaceStr(CStr(liu + 1), 2)
                    Else
                        dLts(dLtv) = dLts(dLtv) & "・" & SpaceStr(CStr(liu + 1), 2)
                    End If
                    ' The count goes through CInt and back to a string before padding, so "002"
                    ' and "2" display the same.
                    dLts(dLtv) = dLts(dLtv) & "(" & SpaceStr(CStr(CInt(StrDiv(17 + liu))), 2) & ")"
                End If
                'ただし、26日(14)・28日(15)という場合、2行にしてほしい、
                'という要望により、55バイト目なら改行させることとしました 09.06.10
                If Len(dLts(dLtv)) >= 55 Then	'現在の行にあと2文字分(25)以上なければ次の行へ
                    ' Len counts characters. The test runs after each append, so a line closes at
                    ' 55 characters or a little over, and the next day starts in the next slot.
                    dLtv = dLtv + 1
                End If
            Next
            ' Only filled lines get 日; a slot left empty after the last wrap stays empty and is
            ' skipped when rows are added.
            For liu As Integer = 0 To 9
                ' A slot only receives 日 after all 31 days have been placed, so a wrap in the
                ' middle of a line never leaves a stray 日.
                If dLts(liu) <> "" Then
                    dLts(liu) = dLts(liu) & "日"
                End If
            Next
        End If
        '診療行為コード番号編集
        Dim SyukeiCodeSV As String = SyukeiCode
        Dim SyukeiCodeNoSV As Integer = SyukeiCodeNo
        ' FlgPrint stays False when the houbetu filter hides every row. The colouring, error
        ' messages and attached comments below are then skipped. BeforeCalc still runs.
        Dim FlgPrint As Boolean = False		'医療材料マスタ参照時ｺｰﾄﾞ誤りの場合の対策
        ' SikibetuCheck gets field 1. Every later comparison with the saved copies reads
        ' SyukeiCode and SyukeiCodeNo as SikibetuCheck leaves them.
        SikibetuCheck(StrDiv(1))
        '診療行為名診療行為名称編集
        Dim SinryoKouiName As String = ""
        ' Eleven slots for 35-character pieces of field 10. The display loop stops at the first
        ' empty slot, so the pieces must fill the slots from index 0 with no gaps.
        Dim SinryoKouiNamez() As String = {"", "", "", "", "", "", "", "", "", "", ""}
        For liu As Integer = 0 To 10
            SinryoKouiNamez(liu) = ""
        Next
        ' GetMstTRecNo returns 99999999 when the code is not found, and every later master lookup
        ' is guarded by that value. On the 777770000 path this variable is never assigned, so it
        ' keeps the Integer default of 0.
        Dim SinryoKouiTRecNo As Integer
        ' For 777770000 the name is taken from field 9 of the record, not from the master.
        If StrDiv(3) <> "777770000" Then
            ' Field 3 is the material code that is looked up in MstTData.
            SinryoKouiTRecNo = GetMstTRecNo(StrDiv(3))
            If SinryoKouiTRecNo <> 99999999 Then		'該当コードあり
                ' Column 1 of the master row is the name. Later, the pricing block reads the unit
                ' from column 3, the price from column 4 and the price type from column 5.
                SinryoKouiName = MstTData(SinryoKouiTRecNo, 1)
            End If
        Else
            SinryoKouiName = Trim(StrDiv(9))
        End If
        ' The first day-list row carries the code and number once; each day-list block clears
        ' these after that first row.
        Dim CmtCodeOut1 As String = ""
        Dim CmtCodeOut2 As String = ""
        ' Three-way rule: a new code shows both the code and the zero-padded number, a new number
        ' alone shows only the number, and otherwise both columns are blank. The same rule is
        ' repeated on every full row below.
        If SyukeiCodeSV <> SyukeiCode Then
            CmtCodeOut1 = SyukeiCode
            CmtCodeOut2 = ZeroStr(CStr(SyukeiCodeNo), 2)
        Else
            If SyukeiCodeNoSV <> SyukeiCodeNo Then
                CmtCodeOut2 = ZeroStr(CStr(SyukeiCodeNo), 2)
            End If
        End If
        ' Worked example: an 80-character field 10 gives pieces of 35, 35 and 10 characters in
        ' slots 0, 1 and 2. The loop then stops when the remainder is "".
        If StrDiv(10) <> "" Then
            Dim liu As Integer = 0
            Do Until StrDiv(10) = ""
                If Len(StrDiv(10)) > 35 Then
                    SinryoKouiNamez(liu) = Mid(StrDiv(10), 1, 35)
                    ' Mid from position 36 for Len-35 characters keeps everything after the first
                    ' 35 characters, so the loop shortens field 10 on each pass.
                    StrDiv(10) = Mid(StrDiv(10), 36, Len(StrDiv(10)) - 35)
                Else
                    SinryoKouiNamez(liu) = StrDiv(10)
                    StrDiv(10) = ""
                End If
                liu = liu + 1
            Loop
        End If
        ' BLFlg makes the day-list rows go in only once, ahead of the first text piece that is
        ' actually shown.
        Dim BLFlg As Boolean = False
        Dim liu2 As Integer = 0
        ' Each text piece becomes one row. Only the first piece, liu2 = 0, carries the item text
        ' and the code columns.
        Do Until SinryoKouiNamez(liu2) = ""
            ' The first piece is a full row with the code, number, "TO" and the material code.
            ' Later pieces fill only the name column.
            If liu2 = 0 Then
                ' With mnuViewHoubetu checked, a row is added only when HoubetuDispCheck passes
                ' for SyukeiCode, which must then be numeric. Unchecked, every row is added.
                ' FlgPrint records whether anything was added.
                If mnuViewHoubetu.Checked = False Then
                    ' The day-list rows go in just before the first text row. The first day-list
                    ' row takes CmtCodeOut1 and CmtCodeOut2, which are then cleared, so later day
                    ' rows show blank code columns.
                    If FlgLt = True And BLFlg = False Then
                        For liu3 As Integer = 0 To 9
                            If dLts(liu3) <> "" Then
                                Dim lslis99 As New ListViewItem
                                lsvTekiyo.Items.Add(lslis99)
                                lslis99.SubItems.Add(CmtCodeOut1)
                                lslis99.SubItems.Add(CmtCodeOut2)
                                lslis99.SubItems.Add("")
                                lslis99.SubItems.Add("")
                                lslis99.SubItems.Add(dLts(liu3))
                                lslis99.SubItems.Add("")
                                CmtCodeOut1 = "" : CmtCodeOut2 = ""
                                lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGray
                            End If
                        Next
                        BLFlg = True
                    End If
                    ' Column layout: the item text is field 2, then SubItems 1 and 2 hold the code
                    ' and number, 3 holds "TO", 4 the material code, 5 the name and 6 the points.
                    ' The checks for ？ later read SubItems(5), the name column.
                    Dim lslis As New ListViewItem(StrDiv(2))
                    lsvTekiyo.Items.Add(lslis)
                    If SyukeiCodeSV <> SyukeiCode Then
                        lslis.SubItems.Add(SyukeiCode)
                        lslis.SubItems.Add(ZeroStr(CStr(SyukeiCodeNo), 2))
                    Else
                        If SyukeiCodeNoSV <> SyukeiCodeNo Then
                            lslis.SubItems.Add("")
                            lslis.SubItems.Add(ZeroStr(CStr(SyukeiCodeNo), 2))
                        Else
                            lslis.SubItems.Add("")
                            lslis.SubItems.Add("")
                        End If
                    End If
                    lslis.SubItems.Add("TO")
                    lslis.SubItems.Add(StrDiv(3))
                    lslis.SubItems.Add(SinryoKouiNamez(liu2))
                    lslis.SubItems.Add("")
                    FlgPrint = True
                Else
                    ' Under the houbetu filter the row goes in only when HoubetuDispCheck passes
                    ' for the current SyukeiCode. A rejected piece adds nothing and leaves BLFlg
                    ' False, so the day list can still go in ahead of a later piece.
                    If HoubetuDispCheck(CInt(SyukeiCode)) = True Then
                        If FlgLt = True And BLFlg = False Then
                            For liu3 As Integer = 0 To 9
                                If dLts(liu3) <> "" Then
                                    Dim lslis99 As New ListViewItem
                                    lsvTekiyo.Items.Add(lslis99)
                                    lslis99.SubItems.Add(CmtCodeOut1)
                                    lslis99.SubItems.Add(CmtCodeOut2)
                                    lslis99.SubItems.Add("")
                                    lslis99.SubItems.Add("")
                                    lslis99.SubItems.Add(dLts(liu3))
                                    lslis99.SubItems.Add("")
                                    CmtCodeOut1 = "" : CmtCodeOut2 = ""
                                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGray
                                End If
                            Next
                            BLFlg = True
                        End If
                        Dim lslis As New ListViewItem(StrDiv(2))
                        lsvTekiyo.Items.Add(lslis)
                        If SyukeiCodeSV <> SyukeiCode Then
                            lslis.SubItems.Add(SyukeiCode)
                            lslis.SubItems.Add(ZeroStr(CStr(SyukeiCodeNo), 2))
                        Else
                            If SyukeiCodeNoSV <> SyukeiCodeNo Then
                                lslis.SubItems.Add("")
                                lslis.SubItems.Add(ZeroStr(CStr(SyukeiCodeNo), 2))
                            Else
                                lslis.SubItems.Add("")
                                lslis.SubItems.Add("")
                            End If
                        End If
                        lslis.SubItems.Add("TO")
                        lslis.SubItems.Add(StrDiv(3))
                        lslis.SubItems.Add(SinryoKouiNamez(liu2))
                        lslis.SubItems.Add("")
                        FlgPrint = True
                    End If
                End If
            Else
                If mnuViewHoubetu.Checked = False Then
                    If FlgLt = True And BLFlg = False Then
                        For liu3 As Integer = 0 To 9
                            If dLts(liu3) <> "" Then
                                Dim lslis99 As New ListViewItem
                                lsvTekiyo.Items.Add(lslis99)
                                lslis99.SubItems.Add(CmtCodeOut1)
                                lslis99.SubItems.Add(CmtCodeOut2)
                                lslis99.SubItems.Add("")
                                lslis99.SubItems.Add("")
                                lslis99.SubItems.Add(dLts(liu3))
                                lslis99.SubItems.Add("")
                                CmtCodeOut1 = "" : CmtCodeOut2 = ""
                                lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGray
                            End If
                        Next
                        BLFlg = True
                    End If
                    ' Continuation pieces leave the item text and both code columns blank, so they
                    ' read as part of the row above.
                    Dim lslis As New ListViewItem("")
                    lsvTekiyo.Items.Add(lslis)
                    lslis.SubItems.Add("")
                    lslis.SubItems.Add("")
                    lslis.SubItems.Add("")
                    lslis.SubItems.Add("")
                    lslis.SubItems.Add(SinryoKouiNamez(liu2))
                    lslis.SubItems.Add("")
                    FlgPrint = True
                Else
                    If HoubetuDispCheck(CInt(SyukeiCode)) = True Then
                        If FlgLt = True And BLFlg = False Then
                            For liu3 As Integer = 0 To 9
                                If dLts(liu3) <> "" Then
                                    Dim lslis99 As New ListViewItem
                                    lsvTekiyo.Items.Add(lslis99)
                                    lslis99.SubItems.Add(CmtCodeOut1)
                                    lslis99.SubItems.Add(CmtCodeOut2)
                                    lslis99.SubItems.Add("")
                                    lslis99.SubItems.Add("")
                                    lslis99.SubItems.Add(dLts(liu3))
                                    lslis99.SubItems.Add("")
                                    CmtCodeOut1 = "" : CmtCodeOut2 = ""
                                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGray
                                End If
                            Next
                            BLFlg = True
                        End If
                        Dim lslis As New ListViewItem("")
                        lsvTekiyo.Items.Add(lslis)
                        lslis.SubItems.Add("")
                        lslis.SubItems.Add("")
                        lslis.SubItems.Add("")
                        lslis.SubItems.Add("")
                        lslis.SubItems.Add(SinryoKouiNamez(liu2))
                        lslis.SubItems.Add("")
                        FlgPrint = True
                    End If
                End If
            End If
            liu2 = liu2 + 1
        Loop
        ' The price and quantity suffix depends on the price type in master column 5. A type not
        ' listed below leaves the bare master name unchanged.
        If SinryoKouiTRecNo <> 99999999 Then
            Select Case MstTData(SinryoKouiTRecNo, 5)
                Case "1", "4"		'1:材料価格　16,17,04,05,10,11,20,21
                    If StrDiv(8) = "" Then
                        SinryoKouiName = StrConv(SinryoKouiName & "(" & CDbl(MstTData(SinryoKouiTRecNo, 4)) & "円／" & MstTData(SinryoKouiTRecNo, 3) & ")　" & CDbl(StrDiv(4)) & MstTData(SinryoKouiTRecNo, 3), vbWide)
                    Else
                        ' With a record price present, a unit code in field 7 replaces the master
                        ' unit through TanniName, and CInt requires it to be numeric.
                        If StrDiv(7) <> "" Then
                            SinryoKouiName = StrConv(SinryoKouiName & "(" & CDbl(StrDiv(8)) & "円／" & TanniName(CInt(StrDiv(7))) & ")　" & CDbl(StrDiv(4)) & TanniName(CInt(StrDiv(7))), vbWide)
                        Else
                            SinryoKouiName = StrConv(SinryoKouiName & "(" & CDbl(StrDiv(8)) & "円／" & MstTData(SinryoKouiTRecNo, 3) & ")　" & CDbl(StrDiv(4)) & MstTData(SinryoKouiTRecNo, 3), vbWide)
                        End If
                    End If
                Case "2"		'2:機械価格　14,19
                    ' A zero master price falls back to the record's price in field 8.
                    If CDbl(MstTData(SinryoKouiTRecNo, 4)) = 0 Then
                        ' CDbl on field 8 throws if field 8 is empty, so this branch needs the
                        ' record to carry a price.
                        SinryoKouiName = StrConv(SinryoKouiName & "(" & CDbl(StrDiv(8)) & "円／" & MstTData(SinryoKouiTRecNo, 3) & ")　" & CDbl(StrDiv(4)) & MstTData(SinryoKouiTRecNo, 3), vbWide)
                    Else
                        SinryoKouiName = StrConv(SinryoKouiName & "(" & CDbl(MstTData(SinryoKouiTRecNo, 4)) & "円／" & MstTData(SinryoKouiTRecNo, 3) & ")　" & CDbl(StrDiv(4)) & MstTData(SinryoKouiTRecNo, 3), vbWide)
                    End If
                ' Type 9 shows only the quantity and unit, with no price.
                Case "9"		'9:なし　22,28,98,99
                    ' Type 9 follows the same unit choice as types 1 and 4: field 7 through
                    ' TanniName when a record price and a unit code are present, otherwise the
                    ' master unit.
                    If StrDiv(8) = "" Then
                        SinryoKouiName = StrConv(SinryoKouiName & "　" & CDbl(StrDiv(4)) & MstTData(SinryoKouiTRecNo, 3), vbWide)
                    Else
                        If StrDiv(7) <> "" Then
                            SinryoKouiName = StrConv(SinryoKouiName & "　" & CDbl(StrDiv(4)) & TanniName(CInt(StrDiv(7))), vbWide)
                        Else
                            SinryoKouiName = StrConv(SinryoKouiName & "　" & CDbl(StrDiv(4)) & MstTData(SinryoKouiTRecNo, 3), vbWide)
                        End If
                    End If
            End Select
        Else
            ' An unknown code shows field 2 and the widened quantity between ？ marks. That ？ in
            ' the name column turns the row pink and logs a code error further down when CheckCode
            ' is 1.
            If StrDiv(4) <> "" Then
                SinryoKouiName = "？" & "（" & StrDiv(2) & "）" & StrConv(CStr(CDbl(StrDiv(4))), vbWide) & "？"
            Else
                SinryoKouiName = "？" & "（" & StrDiv(2) & "）"
            End If
        End If
        ' Without field 10 text, the priced name goes on a full row with the code columns. With
        ' text, the first piece already carries the code, and the priced name follows on a row
        ' that has only the name and points.
        If SinryoKouiNamez(0) = "" Then
            If mnuViewHoubetu.Checked = False Then
                ' No text rows were shown on this path, so BLFlg is not needed and the day list
                ' goes straight in ahead of the priced row.
                If FlgLt = True Then
                    For liu3 As Integer = 0 To 9
                        If dLts(liu3) <> "" Then
                            Dim lslis99 As New ListViewItem
                            lsvTekiyo.Items.Add(lslis99)
                            lslis99.SubItems.Add(CmtCodeOut1)
                            lslis99.SubItems.Add(CmtCodeOut2)
                            lslis99.SubItems.Add("")
                            lslis99.SubItems.Add("")
                            lslis99.SubItems.Add(dLts(liu3))
                            lslis99.SubItems.Add("")
                            CmtCodeOut1 = "" : CmtCodeOut2 = ""
                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGray
                        End If
                    Next
                End If
                Dim lslis As New ListViewItem(StrDiv(2))
                lsvTekiyo.Items.Add(lslis)
                If SyukeiCodeSV <> SyukeiCode Then
                    lslis.SubItems.Add(SyukeiCode)
                    lslis.SubItems.Add(ZeroStr(CStr(SyukeiCodeNo), 2))
                Else
                    If SyukeiCodeNoSV <> SyukeiCodeNo Then
                        lslis.SubItems.Add("")
                        lslis.SubItems.Add(ZeroStr(CStr(SyukeiCodeNo), 2))
                    Else
                        lslis.SubItems.Add("")
                        lslis.SubItems.Add("")
                    End If
                End If
                lslis.SubItems.Add("TO")
                lslis.SubItems.Add(StrDiv(3))
                ' This row carries the priced name built above, not a text piece.
                lslis.SubItems.Add(SinryoKouiName)
                ' Field 5 is points and field 6 is the count; both must be set, and both must be
                ' numeric for CInt.
                If StrDiv(5) <> "" And StrDiv(6) <> "" Then
                    ' Worked example: points "120" and count "3" give SpaceStr("120",7), then ×,
                    ' then SpaceStr("3",4). CInt first normalises both values, so "0120" shows as
                    ' 120.
                    lslis.SubItems.Add(SpaceStr(CStr(CInt(StrDiv(5))), 7) & "×" & SpaceStr(CStr(CInt(StrDiv(6))), 4))
                Else
                    lslis.SubItems.Add("")
                End If
                FlgPrint = True
            Else
                ' Filtered out here means no row at all, and FlgPrint stays False unless an
                ' earlier text piece was shown.
                If HoubetuDispCheck(CInt(SyukeiCode)) = True Then
                    If FlgLt = True Then
                        For liu3 As Integer = 0 To 9
                            If dLts(liu3) <> "" Then
                                Dim lslis99 As New ListViewItem
                                lsvTekiyo.Items.Add(lslis99)
                                lslis99.SubItems.Add(CmtCodeOut1)
                                lslis99.SubItems.Add(CmtCodeOut2)
                                lslis99.SubItems.Add("")
                                lslis99.SubItems.Add("")
                                lslis99.SubItems.Add(dLts(liu3))
                                lslis99.SubItems.Add("")
                                CmtCodeOut1 = "" : CmtCodeOut2 = ""
                                lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGray
                            End If
                        Next
                    End If
                    Dim lslis As New ListViewItem(StrDiv(2))
                    lsvTekiyo.Items.Add(lslis)
                    If SyukeiCodeSV <> SyukeiCode Then
                        lslis.SubItems.Add(SyukeiCode)
                        lslis.SubItems.Add(ZeroStr(CStr(SyukeiCodeNo), 2))
                    Else
                        If SyukeiCodeNoSV <> SyukeiCodeNo Then
                            lslis.SubItems.Add("")
                            lslis.SubItems.Add(ZeroStr(CStr(SyukeiCodeNo), 2))
                        Else
                            lslis.SubItems.Add("")
                            lslis.SubItems.Add("")
                        End If
                    End If
                    lslis.SubItems.Add("TO")
                    lslis.SubItems.Add(StrDiv(3))
                    lslis.SubItems.Add(SinryoKouiName)
                    If StrDiv(5) <> "" And StrDiv(6) <> "" Then
                        lslis.SubItems.Add(SpaceStr(CStr(CInt(StrDiv(5))), 7) & "×" & SpaceStr(CStr(CInt(StrDiv(6))), 4))
                    Else
                        lslis.SubItems.Add("")
                    End If
                    FlgPrint = True
                End If
            End If
        Else
            If mnuViewHoubetu.Checked = False Then
                ' BLFlg is True if any text piece was shown, so the day list is not repeated
                ' before the priced row.
                If FlgLt = True And BLFlg = False Then
                    For liu3 As Integer = 0 To 9
                        If dLts(liu3) <> "" Then
                            Dim lslis99 As New ListViewItem
                            lsvTekiyo.Items.Add(lslis99)
                            lslis99.SubItems.Add(CmtCodeOut1)
                            lslis99.SubItems.Add(CmtCodeOut2)
                            lslis99.SubItems.Add("")
                            lslis99.SubItems.Add("")
                            lslis99.SubItems.Add(dLts(liu3))
                            lslis99.SubItems.Add("")
                            CmtCodeOut1 = "" : CmtCodeOut2 = ""
                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGray
                        End If
                    Next
                End If
                ' The priced name follows the text pieces on a row with blank code columns. The
                ' code and number were already shown on the first piece.
                Dim lslis As New ListViewItem("")
                lsvTekiyo.Items.Add(lslis)
                lslis.SubItems.Add("")
                lslis.SubItems.Add("")
                lslis.SubItems.Add("")
                lslis.SubItems.Add("")
                lslis.SubItems.Add(SinryoKouiName)
                If StrDiv(5) <> "" And StrDiv(6) <> "" Then
                    lslis.SubItems.Add(SpaceStr(CStr(CInt(StrDiv(5))), 7) & "×" & SpaceStr(CStr(CInt(StrDiv(6))), 4))
                Else
                    lslis.SubItems.Add("")
                End If
                FlgPrint = True
            Else
                If HoubetuDispCheck(CInt(SyukeiCode)) = True Then
                    If FlgLt = True And BLFlg = False Then
                        For liu3 As Integer = 0 To 9
                            If dLts(liu3) <> "" Then
                                Dim lslis99 As New ListViewItem
                                lsvTekiyo.Items.Add(lslis99)
                                lslis99.SubItems.Add(CmtCodeOut1)
                                lslis99.SubItems.Add(CmtCodeOut2)
                                lslis99.SubItems.Add("")
                                lslis99.SubItems.Add("")
                                lslis99.SubItems.Add(dLts(liu3))
                                lslis99.SubItems.Add("")
                                CmtCodeOut1 = "" : CmtCodeOut2 = ""
                                lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGray
                            End If
                        Next
                    End If
                    Dim lslis As New ListViewItem("")
                    lsvTekiyo.Items.Add(lslis)
                    lslis.SubItems.Add("")
                    lslis.SubItems.Add("")
                    lslis.SubItems.Add("")
                    lslis.SubItems.Add("")
                    lslis.SubItems.Add(SinryoKouiName)
                    If StrDiv(5) <> "" And StrDiv(6) <> "" Then
                        lslis.SubItems.Add(SpaceStr(CStr(CInt(StrDiv(5))), 7) & "×" & SpaceStr(CStr(CInt(StrDiv(6))), 4))
                    Else
                        lslis.SubItems.Add("")
                    End If
                    FlgPrint = True
                End If
            End If
        End If
        ' Colours apply only to the last row added. Green marks a filtered line. Pink is set after
        ' it, so an unknown code wins over the filter colour.
        If FlgPrint = True Then
            ' The filter colour applies only while btnReleaseFilterSet is enabled. FilterData is
            ' indexed by RecNo, so it must cover this record's position in RezeptData.
            If btnReleaseFilterSet.Enabled = True Then
                If FilterData(RecNo, 0) = "1" Then
                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGreen
                End If
            End If
            ' The last row is the priced-name row (a day-list row never comes after it), so this
            ' check finds the ？ that an unknown material code puts there.
            If InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") >= 1 And CheckCode = 1 Then
                lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                ' The error is logged against the current SyukeiCode and padded number and
                ' includes the material code from field 3.
                ErrMsgOut("コード誤り", "医療材料", SyukeiCode, ZeroStr(CStr(SyukeiCodeNo), 2), "マスタにない(" & StrDiv(3) & ")")
            End If
            ' Up to three comment pairs sit in fields 11 to 16. Each is checked against
            ' FilterDataComment column 0 together with its own column 1, 4 or 7. The checks read
            ' the last row of lsvTekiyo, so they see the comment only if DispSinryoCO added a row.
            If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 42004 Then
                '材料コメント,事前、今回(２コメ）
                If StrDiv(11) <> "" Then
                    ' Each pair is a comment code followed by its text, and DispSinryoCO receives
                    ' both. The colour and error checks below assume that the newest row is the
                    ' comment DispSinryoCO just showed.
                    DispSinryoCO(StrDiv(11), StrDiv(12))
                    If btnReleaseFilterSet.Enabled = True Then
                        ' Column 0 of FilterDataComment has to be set together with the column for
                        ' this pair. Columns 1, 4 and 7 belong to the first, second and third
                        ' pairs.
                        If FilterDataComment(RecNo, 0) = "1" And FilterDataComment(RecNo, 1) = "1" Then
                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGreen
                        End If
                    End If
                    ' This check is the same as the one for the material row, but the error is
                    ' filed under the comment category and quotes the comment code from field 11.
                    If InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") >= 1 And CheckCode = 1 Then
                        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                        ErrMsgOut("コード誤り", "材料ｺﾒﾝﾄ", SyukeiCode, ZeroStr(CStr(SyukeiCodeNo), 2), "マスタにない(" & StrDiv(11) & ")")
                    End If
                End If
                If StrDiv(13) <> "" Then
                    ' The second pair, fields 13 and 14, is handled only when field 13 is set. It
                    ' does not depend on the first pair being present.
                    DispSinryoCO(StrDiv(13), StrDiv(14))
                    If btnReleaseFilterSet.Enabled = True Then
                        If FilterDataComment(RecNo, 0) = "1" And FilterDataComment(RecNo, 4) = "1" Then
                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGreen
                        End If
                    End If
                    If InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") >= 1 And CheckCode = 1 Then
                        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                        ErrMsgOut("コード誤り", "材料ｺﾒﾝﾄ", SyukeiCode, ZeroStr(CStr(SyukeiCodeNo), 2), "マスタにない(" & StrDiv(13) & ")")
                    End If
                End If
                If StrDiv(15) <> "" Then
                    ' The third pair, fields 15 and 16. An empty field 15 skips it even if field
                    ' 16 holds text.
                    DispSinryoCO(StrDiv(15), StrDiv(16))
                    If btnReleaseFilterSet.Enabled = True Then
                        If FilterDataComment(RecNo, 0) = "1" And FilterDataComment(RecNo, 7) = "1" Then
                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGreen
                        End If
                    End If
                    If InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") >= 1 And CheckCode = 1 Then
                        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                        ErrMsgOut("コード誤り", "材料ｺﾒﾝﾄ", SyukeiCode, ZeroStr(CStr(SyukeiCodeNo), 2), "マスタにない(" & StrDiv(15) & ")")
                    End If
                End If
            End If
        End If
        '医療材料マスターへの反映
        If StrDiv(5) <> "" Then
            If SinryoKouiTRecNo <> 99999999 Then
                ' BeforeCalc receives "TO", the master row, the current SyukeiCode, field 2, the
                ' quantity in field 4, the points in field 5 and the count in field 6.
                BeforeCalc("TO", SinryoKouiTRecNo, SyukeiCode, StrDiv(2), StrDiv(4), StrDiv(5), StrDiv(6))
            End If
        End If
    End Sub
End Class
