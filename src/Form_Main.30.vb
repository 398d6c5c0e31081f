' Renders DPC-related records of the current receipt into the form's list views and labels.
' DispSB, DispKK and DispSK each take one comma-separated record, strip its double quotes, split
' it into fields and add rows to lsvDPCKiso or set the disease labels. DispSB shares state across
' calls through SBState, which holds the category of the previous disease record and decides
' whether group header rows are needed. DPCAdjustCheck and GTCheck instead scan the RezeptData
' records that follow RecNo. The first sets DPCAdjustKubun, and the second adds one dated row to
' lsvTekiyo.
Option Explicit On
Option Strict On

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    '/*********************************************/
    '/*        傷病情報を表示                     */
    '/*********************************************/
    Private Sub DispSB(ByVal ProStr As String, ByVal RecNo As Integer)
        ' Field 1 is the disease code, field 2 the modifier codes, field 3 a written name, field 4
        ' the ICD10 code, field 5 the category and field 7 an optional remark. The fixed indices
        ' up to 5 require at least six fields.
        Dim CData() As String   'データの配列
        Dim strSBName As String    '傷病名称

        'ヘッダーの表示

        If lsvDPCKiso.Items.Count = 0 Then
            ' The section header is added only for the first record written into an empty list, so
            ' later disease records reuse it.
            lsvDPCKiso.Items.Add("＜傷病情報＞")
            lsvDPCKiso.Items(lsvDPCKiso.Items.Count - 1).BackColor = Color.Khaki
        End If

        'データの分割
        CData = Split(Replace(ProStr, Chr(34), ""), ",")

        ' When the code is "0000999", the name comes straight from field 3 and no master lookup or
        ' modifier is applied.
        If CData(1) = "0000999" Then '傷病名記載ありの場合
            strSBName = CData(3)
        Else
            Dim MstBIdx As Integer
            'マスタBの検索
            If CData(1) <> "0000999" Then
                ' A return value of 99999999 from GetSyobyoName means the code was not found. In
                ' that case the name becomes "？（code）", and that "？" later triggers the error
                ' coloring.
                MstBIdx = GetSyobyoName(CData(1))
                If MstBIdx <> 99999999 Then
                    strSBName = MstBData(MstBIdx, 1)
                Else
                    strSBName = "？（" & CData(1) & "）"
                End If
            Else
                strSBName = CData(5)
            End If

            If CData(2) <> "" Then
                ' Every comma in the text returned by GetSyusyokuName is replaced by the disease
                ' name, so the modifier text wraps around it.
                strSBName = Replace(GetSyusyokuName(CData(2)), ",", strSBName)
            End If
        End If

        '補足コメントがある場合
        If UBound(CData) >= 7 Then
            ' The remark is appended after a full-width space only when the record has at least
            ' eight fields and field 7 is not blank.
            If Trim(CData(7)) <> "" Then
                strSBName = strSBName & "　" & Trim(CData(7))
            End If
        End If

        'データの表示
        Select Case CData(5)
            ' Categories 01 and 02 go to fixed labels instead of list rows. Because of this, the
            ' later coloring steps color the labels for these two categories.
            Case "01"
                lblDPCSyobyoName.Text = strSBName
                lblDPCICD10Syobyo.Text = CData(4)

                '主傷病の保存
                SBState = CData(5)

            Case "02"
                lblDPCSubSyobyoName.Text = strSBName
                lblDPCICD10SubSyobyo.Text = CData(4)

                '主傷病の保存
                SBState = CData(5)

            Case "11", "21", "31"
                lsvDPCKiso.Items.Add(SyobyoKubunName(CData(5)))
                lsvDPCKiso.Items(lsvDPCKiso.Items.Count - 1).BackColor = Color.LightGoldenrodYellow

                ' The ICD10 code is padded by StrFormat and widened with StrConv, then followed by
                ' the name, all indented under the category row.
                lsvDPCKiso.Items.Add("　" & StrConv(StrFormat(CData(4), " ", 5, 0), vbWide) & "　" & strSBName)

                '主傷病の保存
                SBState = CData(5)
                ' These flags record that a category 11 or 21 record was seen while this receipt
                ' was displayed.
                If CData(5) = "11" Then CheckDPCSyuSyobyo = True
                If CData(5) = "21" Then CheckDPCNyuinKeiki = True

            Case "41", "42", "43", "44"
                ' A header is added only when the previous category was below 41. For example, for
                ' the sequence 11, 41, 42, the header is added before 41 but not before 42,
                ' because SBState is then "41".
                If CInt(SBState) < 41 Then
                    lsvDPCKiso.Items.Add("入院時併存傷病名")
                    lsvDPCKiso.Items(lsvDPCKiso.Items.Count - 1).BackColor = Color.LightGoldenrodYellow

                End If

                lsvDPCKiso.Items.Add("　" & StrConv(StrFormat(CData(4), " ", 5, 0), vbWide) & "　" & strSBName)

                '主傷病の保存
                SBState = CData(5)

            Case "51", "52", "53", "54"
                ' The same rule applies for the 5x group. If SBState holds a 4x value, the
                ' "入院後発症傷病名" header is added once before the first 5x record.
                If CInt(SBState) < 51 Then
                    lsvDPCKiso.Items.Add("入院後発症傷病名")
                    lsvDPCKiso.Items(lsvDPCKiso.Items.Count - 1).BackColor = Color.LightGoldenrodYellow

                End If

                lsvDPCKiso.Items.Add("　" & StrConv(StrFormat(CData(4), " ", 5, 0), vbWide) & "　" & strSBName)

                '主傷病の保存
                SBState = CData(5)

            Case Else

                ' An unknown category is marked with a leading "？". The error coloring below
                ' detects this mark.
                lsvDPCKiso.Items.Add("？" & StrConv(StrFormat(CData(4), " ", 5, 0), vbWide) & "　" & strSBName)

        End Select

        '特定疾患療養管理料で主傷病がない場合の着色
        If SpecialStillSyobyoCode = 1 Then
            ' The light blue highlight applies only to records that carry a written name (code
            ' "0000999") and only while SpecialStillSyobyoCode is 1.
            If CData(1) = "0000999" Then
                Select Case CData(5)
                    Case "01"
                        lblDPCSyobyoName.BackColor = Color.PowderBlue
                        lblDPCICD10Syobyo.BackColor = Color.PowderBlue

                    Case "02"
                        lblDPCSubSyobyoName.BackColor = Color.PowderBlue
                        lblDPCICD10SubSyobyo.BackColor = Color.PowderBlue

                    Case Else
                        ' For list categories, the row colored is always the last one added, which
                        ' is the row just written for this record.
                        lsvDPCKiso.Items(lsvDPCKiso.Items.Count - 1).BackColor = Color.PowderBlue
                End Select
            End If
        End If

        'フィルター設定に該当する場合の着色
        If btnReleaseFilterSet.Enabled = True Then
            ' Filter highlighting applies only while btnReleaseFilterSet is enabled and this
            ' record's FilterData flag is "1". Being applied later, green overrides light blue.
            If FilterData(RecNo, 0) = "1" Then

                Select Case CData(5)
                    Case "01"
                        lblDPCSyobyoName.BackColor = Color.LightGreen
                        lblDPCICD10Syobyo.BackColor = Color.LightGreen

                        '主傷病の保存
                        SBState = CData(5)
                    Case "02"
                        lblDPCSubSyobyoName.BackColor = Color.LightGreen
                        lblDPCICD10SubSyobyo.BackColor = Color.LightGreen

                        '主傷病の保存
                        SBState = CData(5)

                    Case Else
                        lsvDPCKiso.Items(lsvDPCKiso.Items.Count - 1).BackColor = Color.LightGreen
                End Select
            End If
        End If

        '傷病名のエラー着色
        If CheckCode = 1 Then
            ' This search finds the "？" prefix set for unknown codes and unknown categories, and
            ' it looks at the name for categories 01 and 02, otherwise at the last list item.
            If InStr(If(CData(5) = "01" Or CData(5) = "02", strSBName, lsvDPCKiso.Items(lsvDPCKiso.Items.Count - 1).Text), "？") >= 1 And CheckCode = 1 Then
                ' Pink is applied last, so it overrides both the light blue and the green set
                ' above on the same label or row.
                Select Case CData(5)
                    Case "01"
                        lblDPCSyobyoName.BackColor = Color.Pink
                        lblDPCICD10Syobyo.BackColor = Color.Pink
                    Case "02"
                        lblDPCSubSyobyoName.BackColor = Color.Pink
                        lblDPCICD10SubSyobyo.BackColor = Color.Pink
                    Case Else
                        lsvDPCKiso.Items(lsvDPCKiso.Items.Count - 1).BackColor = Color.Pink
                End Select

                ' The message always reports field 1, even when the "？" came from an unknown
                ' category instead of an unknown code.
                ErrMsgOut("コード誤り", "傷病", "", "", "マスタにない(" & CData(1) & ")")
            End If
        End If

    End Sub

    '/*********************************************/
    '/*       入退院情報を表示                    */
    '/*********************************************/
    Private Sub DispKK(ByVal ProStr As String)
        ' The fixed fields used here run up to index 14, so the record must have at least 15
        ' fields. Fields 13 and 15 are checked with UBound before use.
        Dim CData() As String   'データの配列

        'データの分割
        CData = Split(Replace(ProStr, Chr(34), ""), ",")

        'ヘッダーの表示
        lsvDPCKiso.Items.Add("＜入退院情報＞")
        lsvDPCKiso.Items(lsvDPCKiso.Items.Count - 1).BackColor = Color.Khaki

        '転科の情報
        If CData(1) <> "" Then
            ' A transfer value of "2" shows あり and "1" shows なし. Any other non-empty value adds no
            ' row.
            If CData(1) = "2" Then
                lsvDPCKiso.Items.Add("転科　　　　　　　　　：あり")
            ElseIf CData(1) = "1" Then
                lsvDPCKiso.Items.Add("転科　　　　　　　　　：なし")
            End If
        End If

        '一般病棟以外の病棟移動の情報
        If CData(2) <> "" Then
            If CData(2) = "1" Then
                lsvDPCKiso.Items.Add("一般病棟以外の病棟移動：あり")
            Else
                lsvDPCKiso.Items.Add("一般病棟以外の病棟移動：なし")
            End If
        End If

        '予定・緊急入院区分
        If IsNumeric(CData(3)) Then
            ' IsNumeric guards the CInt, so a non-numeric admission category shows only the label,
            ' with no value.
            lsvDPCKiso.Items.Add("予定・緊急入院区分　　：" & StrConv(CData(3), vbWide) & "　" & NyuinKubun(CInt(CData(3))))
        Else
            lsvDPCKiso.Items.Add("予定・緊急入院区分　　：")
        End If

        '前回退院年月日
        If CData(4) <> "" Then
            ' The date is converted by SEItoWA and formatted by Nengappi before being widened to
            ' full-width characters.
            lsvDPCKiso.Items.Add("前回退院年月日　　　　：" & StrConv(Nengappi(CStr(SEItoWA(CData(4))), 0), vbWide))
        End If

        '前回同一傷病での入院
        If CData(5) <> "" Then
            If CData(5) = "1" Then
                lsvDPCKiso.Items.Add("前回同一傷病での入院　：あり")
            Else
                lsvDPCKiso.Items.Add("前回同一傷病での入院　：なし")
            End If
        End If

        'ヘッダーの表示
        lsvDPCKiso.Items.Add("＜診療関連情報＞")
        lsvDPCKiso.Items(lsvDPCKiso.Items.Count - 1).BackColor = Color.Khaki

        '入院時年齢
        If CData(6) <> "" Then
            ' The age row is skipped entirely when the record has fewer than 14 fields, even if
            ' field 6 is filled.
            If UBound(CData) >= 13 Then
                If CData(13) <> "" Then
                    lsvDPCKiso.Items.Add("入院時年齢：" & StrConv(CData(6), vbWide) & "歳 " & StrConv(CData(13), vbWide) & "ヶ月")
                Else
                    lsvDPCKiso.Items.Add("入院時年齢：" & StrConv(CData(6), vbWide) & "歳")
                End If
            End If
        End If

        '出生児体重(g)
        If CData(7) <> "" Then
            ' The weight is shown with thousands separators; for example, 3000 becomes "3,000" in
            ' full-width digits. A non-numeric value makes CInt throw.
            lsvDPCKiso.Items.Add("出生児体重：" & StrConv(Format(CInt(CData(7)), "#,##0"), vbWide) & "ｇ")
        End If

        'ＪＣＳ
        If CData(8) <> "" Then
            lsvDPCKiso.Items.Add("ＪＣＳ　　：" & StrConv(CData(8), vbWide))
        End If

        'ＧＡＦ
        If CData(12) <> "" Then
            ' GAF (field 12) is listed before Burn Index (field 10), so the display order differs
            ' from the field order.
            lsvDPCKiso.Items.Add("ＧＡＦ　　：" & StrConv(CData(12), vbWide))
        End If

        'Burn Index
        If CData(10) <> "" Then
            lsvDPCKiso.Items.Add("Burn Index：" & StrConv(CData(10), vbWide))
        End If

        '重症度等
        If Len(CData(11)) <> 0 Then

            ' The division gives a Double that CInt rounds to even. For a length of 20, 19/20 =
            ' 0.95 → 1, giving one row. For 31, 30/20 = 1.5 → 2, giving rows of 20 and 11
            ' characters. For 92, 91/20 = 4.55 → 5, the limit message is shown.
            Select Case CInt((Len(CData(11)) - 1) / 20)
                Case 0
                    lsvDPCKiso.Items.Add("重症度等　：" & CData(11))
                Case 1
                    lsvDPCKiso.Items.Add("重症度等　：" & Mid(CData(11), 1, 20))
                    If Len(CData(11)) > 20 Then
                        lsvDPCKiso.Items.Add("　　　　　　" & Mid(CData(11), 21, Len(CData(11)) - 20))
                    End If
                Case 2
                    lsvDPCKiso.Items.Add("重症度等　：" & Mid(CData(11), 1, 20))
                    lsvDPCKiso.Items.Add("　　　　　　" & Mid(CData(11), 21, 20))
                    If Len(CData(11)) > 40 Then
                        lsvDPCKiso.Items.Add("　　　　　　" & Mid(CData(11), 41, Len(CData(11)) - 40))
                    End If
                Case 3
                    lsvDPCKiso.Items.Add("重症度等　：" & Mid(CData(11), 1, 20))
                    lsvDPCKiso.Items.Add("　　　　　　" & Mid(CData(11), 21, 20))
                    lsvDPCKiso.Items.Add("　　　　　　" & Mid(CData(11), 41, 20))
                    If Len(CData(11)) > 60 Then
                        lsvDPCKiso.Items.Add("　　　　　　" & Mid(CData(11), 61, Len(CData(11)) - 60))
                    End If
                Case 4
                    lsvDPCKiso.Items.Add("重症度等　：" & Mid(CData(11), 1, 20))
                    lsvDPCKiso.Items.Add("　　　　　　" & Mid(CData(11), 21, 20))
                    lsvDPCKiso.Items.Add("　　　　　　" & Mid(CData(11), 41, 20))
                    lsvDPCKiso.Items.Add("　　　　　　" & Mid(CData(11), 61, 20))
                    If Len(CData(11)) > 80 Then
                        lsvDPCKiso.Items.Add("　　　　　　" & Mid(CData(11), 81, Len(CData(11)) - 80))
                    End If
                Case Else
                    lsvDPCKiso.Items.Add("重症度等　：文字数が制限を超えています")
            End Select

        End If

        '妊娠週数
        If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 50204 Then
            If CData(14) <> "" Then
                If CData(14) = "99" Then
                    lsvDPCKiso.Items.Add("妊娠週数　：不明")
                Else
                    lsvDPCKiso.Items.Add("妊娠週数　：" & StrConv(CData(14), vbWide) & "週")
                End If
            End If
        End If

        '分娩時出血量
        If UBound(CData) >= 15 Then
            If CData(15) <> "" Then
                ' The value "99999" is shown as unknown. Otherwise the amount is widened and given
                ' a ml suffix.
                If CData(15) = "99999" Then
                    lsvDPCKiso.Items.Add("分娩時出血量：不明")
                Else
                    lsvDPCKiso.Items.Add("分娩時出血量：" & StrConv(CData(15), vbWide) & "ｍｌ")
                End If
            End If
        End If

    End Sub

    '/*********************************************/
    '/*       処置情報を表示                      */
    '/*********************************************/
    Private Sub DispSK(ByVal ProStr As String)
        Dim CData() As String   'データの配列

        'データの分割
        CData = Split(Replace(ProStr, Chr(34), ""), ",")

        ' Field 1 is a master code, field 2 the treatment code, field 3 the date, field 5 a
        ' category and field 6 a written name.
        Dim strSinryo As String = StrFormat(Trim(CData(2)), " ", 10, 0)
        Dim strSinryoName As String = Trim(CData(6))

        ' The sources are tried in order: the written name with its code, then a master S lookup
        ' by field 1, then the category name from field 5. If none applies, an "ERR" row is shown.
        If CData(2) <> "" And CData(6) <> "" Then
            strSinryo = StrFormat(Trim(CData(2)), " ", 10, 0)
            strSinryoName = CData(6)
        ElseIf CData(1) <> "" And CData(2) <> "" Then
            strSinryo = StrFormat(Trim(CData(2)), " ", 10, 0)
            Dim MstSIdx As Integer = GetMstSRecNo(CData(1))
            If MstSIdx <> 99999999 Then
                strSinryoName = MstSData(MstSIdx, 1)
            Else
                strSinryoName = "？（" & CData(1) & "）"
            End If
        ElseIf CData(5) <> "" Then
            strSinryo = StrFormat(Trim(CData(5)), " ", 10, 0)
            strSinryoName = SinryoKubunName(CData(5))
        Else
            strSinryo = "ERR"
            strSinryoName = "記録仕様に合いません"
        End If

        ' When the formatted code is longer than 20 characters, the name is split into two rows of
        ' up to 20 characters each, and text past 40 characters is not shown.
        If Len(strSinryo) <= 20 Then
            lsvDPCKiso.Items.Add("　" & strSinryo & " " & strSinryoName)
        Else
            lsvDPCKiso.Items.Add("　" & strSinryo & Mid(strSinryoName, 1, 20))
            lsvDPCKiso.Items.Add("　　　　　" & Mid(strSinryoName, 21, 20))
        End If

        '実施年月日
        If CData(3) <> "" Then
            ' The first five characters of the converted date are compared with field 13 of the
            ' current receipt. A later value is labeled 実施予定 instead of 実施.
            If CInt(Mid(CStr(SEItoWA(CData(3))), 1, 5)) > CInt(RezeptInfo(DispRezeptNo - 1, 13)) Then
                lsvDPCKiso.Items.Add("　　　　　　　" & StrConv(Nengappi(CStr(SEItoWA(CData(3))), 0), vbWide) & "実施予定")
            Else
                lsvDPCKiso.Items.Add("　　　　　　　" & StrConv(Nengappi(CStr(SEItoWA(CData(3))), 0), vbWide) & "実施")
            End If

        End If

    End Sub

    '/*********************************************/
    '/*       DPC診療情報調整区分の確認           */
    '/*********************************************/
    Private Sub DPCAdjustCheck(ByVal RecNo As Integer)
        Dim i As Integer
        Dim CData() As String

        'ヘッダーの表示
        If lsvTekiyo.Items.Count = 0 Then
            ' The header row fills seven columns and puts its text in the sixth, matching the
            ' column layout of the rows GTCheck adds.
            Dim lsvItem As New ListViewItem("")

            lsvTekiyo.Items.Add(lsvItem)
            lsvItem.SubItems.Add("")
            lsvItem.SubItems.Add("")
            lsvItem.SubItems.Add("")
            lsvItem.SubItems.Add("")
            lsvItem.SubItems.Add("＜包括評価部分＞")
            lsvItem.SubItems.Add("")
            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Khaki

        End If

        i = 1
        ' Each following record of type GA, HH or GT is tested, and the first record of another
        ' type ends the scan. Any field 2 of "3" sets kubun 1, otherwise 2. A record of
        ' another type must follow the group, or the scan runs past the data.
        Do
            CData = Split(RezeptData(RecNo + i), ",")

            If (CData(0) = "GA" Or CData(0) = "HH" Or CData(0) = "GT") AndAlso CData(2) = "3" Then
                DPCAdjustKubun = 1
                Exit Sub
            End If

            i += 1
        Loop While CData(0) = "GA" Or CData(0) = "HH" Or CData(0) = "GT"

        DPCAdjustKubun = 2

    End Sub

    '/*********************************************/
    '/*       容態などの日付を検索                */
    '/*********************************************/
    Private Sub GTCheck(ByVal RecNo As Integer)
        ' Records after RecNo are scanned while they are GA or HH. The first GT record ends the
        ' scan, whether or not it adds a row, and any other record type also stops it.
        Dim TmpBuf As String
        Dim TmpData() As String
        Dim lsvItem As ListViewItem
        Dim Tmp1 As Integer

        TmpBuf = ""
        Tmp1 = 1

        '日付を取り出し 
        Do
            '患者傷病名記録行の読み込み
            TmpBuf = RezeptData(RecNo + Tmp1)

            Select Case Mid(TmpBuf, 1, 2)
                Case "GT"
                    TmpData = Split(Replace(TmpBuf, Chr(34), ""), ",")

                    ' A GT record with an empty field 10 ends the search without adding a row.
                    If Trim(TmpData(10)) = "" Then Exit Sub

                    Dim Month As Integer
                    Dim Day1 As Integer

                    ' A value of eight or more characters takes the month from positions 5–6 and
                    ' the day from 7–8. A shorter value takes them from positions 4–5 and 6–7.
                    If Len(TmpData(10)) >= 8 Then
                        Month = CInt(Mid(TmpData(10), 5, 2))
                        Day1 = CInt(Mid(TmpData(10), 7, 2))
                    Else
                        Month = CInt(Mid(TmpData(10), 4, 2))
                        Day1 = CInt(Mid(TmpData(10), 6, 2))
                    End If

                    lsvItem = New ListViewItem("")
                    lsvTekiyo.Items.Add(lsvItem)
                    lsvItem.SubItems.Add("")
                    lsvItem.SubItems.Add("")
                    lsvItem.SubItems.Add("")
                    lsvItem.SubItems.Add("")
                    ' CStr drops leading zeros, so a month of "03" is shown as 3 before widening,
                    ' followed by the text of field 11.
                    lsvItem.SubItems.Add("　" & StrConv(CStr(Month) & "月" & CStr(Day1) & "日　", vbWide) & TmpData(11))
                    lsvItem.SubItems.Add("")

                    Exit Sub

            End Select

            Tmp1 += 1

        Loop While Mid(TmpBuf, 1, 2) = "GA" Or Mid(TmpBuf, 1, 2) = "HH"

    End Sub

End Class
