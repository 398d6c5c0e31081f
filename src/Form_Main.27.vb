' Renders one drug (IY) record of the selected claim into the lsvTekiyo list and then passes its
' amounts to BeforeCalc. DispIY splits the quoted CSV record and may return early when zero-point
' rows are hidden. It can then emit gray per-day rows, followed by the drug row and up to three
' comment rows via DispSinryoCO, coloring rows for filter matches and unknown codes. It depends on
' shared form state: RezeptData, RezeptInfo, DispRezeptNo, the master table MstYData, the filter
' arrays, CheckCode, and the SyukeiCode/SyukeiCodeNo pair that SikibetuCheck is called to update.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " IY 医薬品の表示 "
    Private Sub DispIY(ByVal ProStr As String, ByVal RecNo As Integer)

        ' Quotes are stripped before splitting, so field indexes here match the raw CSV positions:
        ' 1 the grouping key, 2 the first column, 3 the drug code, 4 the quantity, 5 and 6 points
        ' and count, 7 to 12 comment code/text pairs, 13 to 43 the per-day counts.
        Dim buf_id() As String = Split(Replace(ProStr, """", ""), ",")

        Dim i2 As Integer

        ' With zero-point display off, walk forward from RecNo to the first record whose successor
        ' has a non-empty field 1. If that record is SI, IY or TO and its points field is blank or
        ' 0, nothing is shown or calculated.
        If mnuViewTRanZeroDisp.Checked = False Then '0点表示しない場合

            Dim i3 As Integer = RecNo
            Dim EndFlag As Boolean = False

            Do Until EndFlag

                ' Reads RecNo+1 onward, so the record list must continue past the record that
                ' closes this group.
                If Split(Replace(RezeptData(i3 + 1), """", ""), ",")(1) <> "" Then

                    Dim buf() As String = Split(Replace(RezeptData(i3), """", ""), ",")

                    If buf(0) = "SI" Or buf(0) = "IY" Or buf(0) = "TO" Then

                        If buf(5) = "" OrElse CType(buf(5), Integer) = 0 Then

                            Exit Sub

                        End If

                    End If

                    EndFlag = True

                End If

                i3 = i3 + 1

            Loop

        End If

        ' Up to ten display lines of day numbers; k is the line currently being filled.
        Dim tStrHoubetu() As String = {"", "", "", "", "", "", "", "", "", ""}

        Dim k As Integer = 0

        Dim DispDayFlag As Boolean = False

        If mnuViewTRanSanteiDisp.Checked = True Then

            ' Day rows appear only for claims whose field 13 reaches 42404. They also need either
            ' this record to start a group (field 1 set) or the preceding SI/IY/TO record to carry
            ' both points and count.
            If CType(RezeptInfo(DispRezeptNo - 1, 13), Integer) >= 42404 Then '42404増点処理対応

                If buf_id(1) <> "" Then

                    DispDayFlag = True

                Else

                    Dim check_custom() As String = Split(Replace(RezeptData(RecNo - 1), """", ""), ",")

                    Select Case check_custom(0)

                        Case "SI", "IY", "TO"

                            If check_custom(5) <> "" And check_custom(6) <> "" Then

                                DispDayFlag = True

                            End If

                    End Select

                End If

            End If

        End If

        If DispDayFlag = True Then

            ' Day i2+1 is read from field 13+i2, covering days 1 to 31. For example, fields 13="1"
            ' and 15="2" give day 1 (1) and day 3 (2), joined by ・. Once a line reaches 55
            ' characters, later days go to the next line.
            For i2 = 0 To 30

                If buf_id(13 + i2) <> "" Then

                    If tStrHoubetu(k) = "" Then

                        tStrHoubetu(k) = SpaceStr(CStr(i2 + 1), 2)

                    Else

                        tStrHoubetu(k) = tStrHoubetu(k) & ("・" & SpaceStr(CStr(i2 + 1), 2))

                    End If

                    tStrHoubetu(k) = tStrHoubetu(k) & ("(" & SpaceStr(CType(buf_id(13 + i2), Integer), 2) & ")")

                End If

                If Len(tStrHoubetu(k)) >= 55 Then

                    k = k + 1

                End If

            Next i2

            ' Each non-empty line is closed with the 日 suffix.
            For i2 = 0 To 9

                If tStrHoubetu(i2) <> "" Then

                    tStrHoubetu(i2) = tStrHoubetu(i2) & "日"

                End If

            Next i2

        End If

        ' Saved before SikibetuCheck so that the code and number columns are filled only when the
        ' call changed them. A changed code shows both; a changed number alone shows just the
        ' number.
        Dim OldSyukeiCode As String = SyukeiCode
        Dim OldSyukeiCodeNo As Integer = SyukeiCodeNo

        Dim LineOutFlag As Boolean = False

        SikibetuCheck(buf_id(1))

        Dim tBInfo As Integer = GetMstYRecNo(buf_id(3))
        Dim tStrYIName As String
        ' GetMstYRecNo returns 99999999 for a code missing from the drug master. The name then
        ' becomes ？（code）, plus the wide quantity and a closing ？ when a quantity exists. That ？
        ' later drives the pink error marking.
        If tBInfo <> 99999999 Then  '99999999->医薬品マスタ not found

            ' Master kind 1 appends the quantity in full-width digits and the master's unit text
            ' to the name.
            If MstYData(tBInfo, 5) = "1" Then       '1->内外

                tStrYIName = MstYData(tBInfo, 1) & "　" & StrConv(CType(buf_id(4), Double), VbStrConv.Wide) & MstYData(tBInfo, 3)

            Else

                tStrYIName = MstYData(tBInfo, 1)

            End If

        Else

            If buf_id(4) <> "" Then

                tStrYIName = "？（" & buf_id(3) & "）" & StrConv(CType(buf_id(4), Double), VbStrConv.Wide) & "？"

            Else

                tStrYIName = "？（" & buf_id(3) & "）"

            End If

        End If

        Dim tStrSyukeiCode As String = ""
        Dim tStrSyukeiCodeNo As String = ""

        If OldSyukeiCode <> SyukeiCode Then

            tStrSyukeiCode = SyukeiCode
            tStrSyukeiCodeNo = ZeroStr(SyukeiCodeNo, 2)

        Else

            If OldSyukeiCodeNo <> SyukeiCodeNo Then

                tStrSyukeiCodeNo = ZeroStr(SyukeiCodeNo, 2)

            End If

        End If

        If mnuViewHoubetu.Checked = False Then  '法別表示 false

            ' Day rows go above the drug row. Only the first of them carries the code and number,
            ' which are then blanked so later rows do not repeat them.
            If DispDayFlag = True Then

                For i2 = 0 To 9

                    If tStrHoubetu(i2) <> "" Then

                        With lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem)

                            .SubItems.Add(tStrSyukeiCode)
                            .SubItems.Add(tStrSyukeiCodeNo)
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .SubItems.Add(tStrHoubetu(i2))
                            .SubItems.Add("")

                        End With

                        tStrSyukeiCode = ""
                        tStrSyukeiCodeNo = ""

                        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGray

                    End If

                Next i2

            End If

            With lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(buf_id(2)))

                .SubItems.Add(tStrSyukeiCode)
                .SubItems.Add(tStrSyukeiCodeNo)
                .SubItems.Add("IY")
                .SubItems.Add(buf_id(3))
                .SubItems.Add(tStrYIName)

                ' Amount column: points×count when both are present. If only the count is present
                ' and the next record starts a new group, it shows ×count alone; otherwise it is
                ' blank.
                If buf_id(5) <> "" And buf_id(6) <> "" Then

                    .SubItems.Add(SpaceStr(CType(buf_id(5), Integer), 7) & "×" & SpaceStr(CType(buf_id(6), Integer), 4))

                ElseIf Split(Replace(RezeptData(RecNo + 1), """", ""), ",")(1) <> "" And buf_id(6) <> "" Then

                    .SubItems.Add("×" & SpaceStr(CType(buf_id(6), Integer), 4))

                Else

                    .SubItems.Add("")

                End If

            End With

            LineOutFlag = True

        Else    '法別表示 true

            'SyukeiCode を 剤形コードに変換、テーブルを検索して FALSEなら処理を終了

            If HoubetuDispCheck(CType(SyukeiCode, Integer)) Then

                If DispDayFlag = True Then

                    For i2 = 0 To 9

                        If tStrHoubetu(i2) <> "" Then

                            With lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem)

                                .SubItems.Add(tStrSyukeiCode)
                                .SubItems.Add(tStrSyukeiCodeNo)
                                .SubItems.Add("")
                                .SubItems.Add("")
                                .SubItems.Add(tStrHoubetu(i2))
                                .SubItems.Add("")

                            End With

                            tStrSyukeiCode = ""
                            tStrSyukeiCodeNo = ""

                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGray

                        End If

                    Next i2

                End If

                With lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(buf_id(2)))

                    .SubItems.Add(tStrSyukeiCode)
                    .SubItems.Add(tStrSyukeiCodeNo)
                    .SubItems.Add("IY")
                    .SubItems.Add(buf_id(3))
                    .SubItems.Add(tStrYIName)

                    If buf_id(5) <> "" And buf_id(6) <> "" Then

                        .SubItems.Add(SpaceStr(CType(buf_id(5), Integer), 7) & "×" & SpaceStr(CType(buf_id(6), Integer), 4))

                    ElseIf Split(Replace(RezeptData(RecNo + 1), """", ""), ",")(1) <> "" And buf_id(6) <> "" Then

                        .SubItems.Add("×" & SpaceStr(CType(buf_id(6), Integer), 4))

                    Else

                        .SubItems.Add("")

                    End If

                End With

                LineOutFlag = True

            End If

        End If

        ' The coloring below applies only if a row was added, and always to the last list row.
        ' Green marks a filter hit, and pink, applied afterwards, overrides it.
        If LineOutFlag = True Then

            If btnReleaseFilterSet.Enabled = True Then

                If FilterData(RecNo, 0) = "1" Then

                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGreen

                End If

            End If

            ' The empty Then branch means pink and the error message occur only when the name
            ' column contains ？ and CheckCode is 1.
            If InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") < 1 Or CheckCode <> 1 Then

            Else

                lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Pink

                Call ErrMsgOut("コード誤り", "医薬品", SyukeiCode, ZeroStr(SyukeiCodeNo, 2), "マスタにない(" & buf_id(3) & ")")

            End If

            ' From claim value 42004, the three comment pairs (7/8, 9/10, 11/12) are each shown
            ' through DispSinryoCO. The checks that follow act on the last row, which is the
            ' comment row just added. Each pair tests its own FilterDataComment column: 1, 4 and
            ' 7.
            If CType(RezeptInfo(DispRezeptNo - 1, 13), Integer) >= 42004 Then

                If buf_id(7) <> "" Then

                    DispSinryoCO(buf_id(7), buf_id(8))

                    If btnReleaseFilterSet.Enabled = True Then

                        If FilterDataComment(RecNo, 0) = "1" And FilterDataComment(RecNo, 1) = "1" Then

                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGreen

                        End If

                    End If

                    If InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") < 1 Or CheckCode <> 1 Then

                    Else

                        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Pink

                        Call ErrMsgOut("コード誤り", "医薬ｺﾒﾝﾄ", SyukeiCode, ZeroStr(SyukeiCodeNo, 2), "マスタにない(" & buf_id(7) & ")")

                    End If

                End If

                If buf_id(9) <> "" Then

                    Call DispSinryoCO(buf_id(9), buf_id(10))

                    If btnReleaseFilterSet.Enabled = True Then

                        If FilterDataComment(RecNo, 0) = "1" And FilterDataComment(RecNo, 4) = "1" Then

                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGreen

                        End If

                    End If

                    If InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") < 1 Or CheckCode <> 1 Then

                    Else

                        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Pink

                        Call ErrMsgOut("コード誤り", "医薬ｺﾒﾝﾄ", SyukeiCode, ZeroStr(SyukeiCodeNo, 2), "マスタにない(" & buf_id(9) & ")")

                    End If

                End If

                If buf_id(11) <> "" Then

                    Call DispSinryoCO(buf_id(11), buf_id(12))

                    If btnReleaseFilterSet.Enabled = True Then

                        If FilterDataComment(RecNo, 0) = "1" And FilterDataComment(RecNo, 7) = "1" Then

                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGreen

                        End If

                    End If

                    If InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") < 1 Or CheckCode <> 1 Then

                    Else

                        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Pink

                        Call ErrMsgOut("コード誤り", "医薬ｺﾒﾝﾄ", SyukeiCode, ZeroStr(SyukeiCodeNo, 2), "マスタにない(" & buf_id(11) & ")")

                    End If

                End If

            End If

        End If

        ' Calculation runs whether or not a row was displayed, but only for codes found in the
        ' master.
        If buf_id(5) <> "" Then

            If tBInfo <> 99999999 Then  '99999999->医薬品マスタ not found

                ' Master kind 7 negates the points. This is done after display, so the list shows
                ' the unsigned value while BeforeCalc receives it with a minus sign.
                If MstYData(tBInfo, 5) = "7" Then '7->吸収金額

                    buf_id(5) = "-" & buf_id(5)

                End If

                BeforeCalc("IY", tBInfo, SyukeiCode, buf_id(2), buf_id(4), buf_id(5), buf_id(6))

            End If

        End If

    End Sub
#End Region

End Class
