' Moves each receipt's memo and check flag between the memo controls and the RezeptInfo table, and
' fills the display labels from comma-separated records. MemoGet writes the text box into column
' 25 and the check box into column 29 of row DispRezeptNo - 1, and MemoDisp reads them back. Both
' pick the line-break encoding from SpecialMemoReturn, so memos round-trip only while that setting
' stays the same. DispRE, DispHO and DispRO each strip double quotes from one record, split it on
' commas and copy fields by fixed index into labels and shared fields such as KyuWari, Hokenjya,
' NNyuinDay and NHyojyunHutanFlag.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DragDropEffects
Imports System.Windows.Forms.LeftRightAlignment
Imports System.Math

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region
#Region "Id2"

    Private Sub MemoGet()

        'レセメモ取得
        If RezeptMax = 0 Then Exit Sub

        ' Only a double quote triggers the prompt. Commas are replaced or removed only when a
        ' quote is also present.
        If InStr(txtMemo.Text, Chr(&H22)) >= 1 Then
            If MsgBox("入力されたメモに半角の " & Chr(&H22) & " または , が含まれていますが、使用できません。" & vbCrLf & _
                 "全角に置き換えますか？" & vbCrLf & _
                 "はい　→置き換える" & vbCrLf & "いいえ→削除", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Example: a"b,c becomes a'b，c under Yes and abc under No.
                txtMemo.Text = Replace(txtMemo.Text, Chr(&H22), "'")
                txtMemo.Text = Replace(txtMemo.Text, Chr(&H2C), "，")
            Else
                txtMemo.Text = Replace(txtMemo.Text, Chr(&H22), "")
                txtMemo.Text = Replace(txtMemo.Text, Chr(&H2C), "")
            End If
        End If

        If SpecialMemoReturn = 1 Then
            ' Windows CRLF is stored as a bare LF, and MemoDisp turns each LF back into CRLF.
            RezeptInfo(DispRezeptNo - 1, 25) = Replace(txtMemo.Text, vbCrLf, Chr(&HA))
        Else
            ' Example: "a" CRLF "b" is stored as "a::b", and so is the bare LF that Enter types
            ' under Mono. A "::" typed by the user also comes back as a line break.
            RezeptInfo(DispRezeptNo - 1, 25) = Replace(Replace(txtMemo.Text, vbCrLf, "::"), vbLf, "::")
        End If

        ' Column 29 holds "1" for checked and "0" otherwise, and MemoDisp tests for exactly "1".
        If chkTenken.Checked = True Then
            RezeptInfo(DispRezeptNo - 1, 29) = "1"
        Else
            RezeptInfo(DispRezeptNo - 1, 29) = "0"

        End If

    End Sub

    Private Sub MemoDisp()

        If SpecialMemoReturn = 1 Then
            txtMemo.Text = Replace(RezeptInfo(DispRezeptNo - 1, 25), Chr(&HA), vbCrLf)
        Else
            txtMemo.Text = Replace(RezeptInfo(DispRezeptNo - 1, 25), "::", vbCrLf)
        End If

        ' The menu check is kept in step with the check box here, but MemoGet reads only
        ' chkTenken.
        If RezeptInfo(DispRezeptNo - 1, 29) = "1" Then
            chkTenken.Checked = True
            mnuEditTenken.Checked = True
        Else
            chkTenken.Checked = False
            mnuEditTenken.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Returns True at the first row whose memo is not blank after trimming, so a memo of only
    ''' spaces counts as empty. With RezeptMax 0 the loop does not run and the result is False.
    ''' </summary>
    Private Function MemoCheck() As Boolean

        Dim i As Integer

        For i = 0 To RezeptMax - 1
            If Trim(RezeptInfo(i, 25)) <> "" Then Return True
        Next i

        Return False

    End Function


    Private Sub DispRE(ByVal ProStr As String)

        Dim FusionStr() As String

        ' Quotes are removed before splitting, so a comma inside a quoted field shifts every later
        ' index. The record needs at least 13 fields, and 18 when the department comes from field
        ' 17.
        FusionStr = Split(Replace(ProStr, Chr(&H22), ""), Chr(&H2C))

        ' The chart number comes from column 5 of the table, not from the record.
        txtKarteNo.Text = RezeptInfo(DispRezeptNo - 1, 5)

        If FusionStr(9) <> "" Then
            lblByotou.Text = GetByotou(Trim(FusionStr(9)))
        Else
            lblByotou.Text = ""
        End If

        If FusionStr(11) <> "" Then
            lblTokki.Text = GetTokki(Trim(FusionStr(11)), 1)

        Else
            lblTokki.Text = ""
        End If

        ' Any RezeptType other than 1 to 3 shows a blank placeholder.
        Select Case RezeptType
            Case 1
                lblNyuGaiName.Text = "（医科入院外）"
            Case 2
                lblNyuGaiName.Text = "（医科入院）"
            Case 3
                lblNyuGaiName.Text = "（医科入院包括）"
            Case Else
                lblNyuGaiName.Text = "（　　　　　）"
        End Select

        lblRezeptSyubetu.Text = GetKubun(FusionStr(2))

        If FusionStr(7) <> "" Then
            KyuWari = FusionStr(7)
            ' Example: "70" gives 70 / 10 = 7 and shows ７割, while "75" shows ７．５割.
            lblKyuhuWariai.Text = StrConv((CInt(FusionStr(7)) / 10) & "割", VbStrConv.Wide)
        Else
            lblKyuhuWariai.Text = ""
        End If

        lblSinryoNengetu.Text = StrConv(Nengappi(SEItoWA(FusionStr(3)), 0), VbStrConv.Wide)
        ' The colour is set only while btnJyuran is checked. Otherwise the label keeps whatever
        ' colour it already had.
        If btnJyuran.Checked = True Then
            If RezeptInfo(DispRezeptNo - 1, 32) = "0" Then
                lblSinryoNengetu.ForeColor = Color.Red
            Else
                lblSinryoNengetu.ForeColor = Color.Black
            End If
        End If

        ' Resetting the back colour first stops the highlight for a second department from
        ' carrying over to the next receipt.
        lblSinryouKa.BackColor = SystemColors.Control


        ' The department source depends on CInt of the converted field 3. At 42204 or above,
        ' columns 36 to 38 are used; below it, field 17 is used, then column 14.
        If CInt(SEItoWA(FusionStr(3))) >= 42204 Then
            'レセプト詳細拡張が有りで選択中であれば科名を取得
            If RezeptInfo(DispRezeptNo - 1, 36) <> "::::" Then
                ' "::::" in column 36 means no department. Column 37 is read only when it does not
                ' start with ":", and column 38 only after 37 was used.
                lblSinryouKa.Text = "診療科（" & MakeKamei(RezeptInfo(DispRezeptNo - 1, 36)) & "）"
                If Mid(RezeptInfo(DispRezeptNo - 1, 37), 1, 1) <> ":" Then
                    lblSinryouKa.Text = lblSinryouKa.Text & "（" & MakeKamei(RezeptInfo(DispRezeptNo - 1, 37)) & "）"
                    ' A second department turns the label light salmon.
                    lblSinryouKa.BackColor = Color.LightSalmon
                    If Mid(RezeptInfo(DispRezeptNo - 1, 38), 1, 1) <> ":" Then
                        lblSinryouKa.Text = lblSinryouKa.Text & "（" & MakeKamei(RezeptInfo(DispRezeptNo - 1, 38)) & "）"
                    End If
                End If

            Else
                lblSinryouKa.Text = ""
            End If
        Else
            'レセプト詳細拡張がない、もしくは使用していない場合

            If FusionStr(17) <> "" Then

                '診療科名の取得
                lblSinryouKa.Text = "診療科（" & StrConv(FusionStr(17), VbStrConv.Wide) & Kamei(FusionStr(17)) & "）"

            ElseIf Trim(RezeptInfo(DispRezeptNo - 1, 14)) <> "" Then

                '*** 更新日 2009/6/17 ***
                lblSinryouKa.Text = "診療科（" & StrConv(RezeptInfo(DispRezeptNo - 1, 14), VbStrConv.Wide) & Kamei(RezeptInfo(DispRezeptNo - 1, 14)) & "）"
            Else
                lblSinryouKa.Text = ""
            End If
        End If

        If FusionStr(12) <> "" Then
            '病床数の取得
            lblByosyoSuu.Text = "（" & StrConv(FusionStr(12), VbStrConv.Wide) & "床）"
        Else
            lblByosyoSuu.Text = ""
        End If

        lblName.Text = Trim(FusionStr(4))
        ' The kana name comes from column 39 of the table.
        lblNameKana.Text = Trim(RezeptInfo(DispRezeptNo - 1, 39))

        lblSeibetu.Text = StrConv(FusionStr(5), VbStrConv.Wide) & Seibetu(FusionStr(5))

        lblSeinengappi.Text = Nengappi(SEItoWA(FusionStr(6)), 1)
        ' These shared fields keep their previous values for later use. NHyojyunHutanFlag is
        ' overwritten only when field 10 is non-empty.
        NNyuinDay = SEItoWA(FusionStr(8))
        If FusionStr(10) <> "" Then NHyojyunHutanFlag = FusionStr(10)

        If RezeptInfo(DispRezeptNo - 1, 40) <> "" Then
            Dim k As String

            '患者状態の取得
            k = GetKanjyaJyotai(RezeptInfo(DispRezeptNo - 1, 40), 0)

            ' When column 40 is set, a row is appended to lsvTekiyo with the patient state in
            ' column index 5. The item's own text is column 0, and the fifth added subitem lands
            ' at index 5.
            Dim Item As New ListViewItem("")

            lsvTekiyo.Items.Add(Item)
            Item.SubItems.Add("")
            Item.SubItems.Add("")
            Item.SubItems.Add("")
            Item.SubItems.Add("")
            Item.SubItems.Add(k)
            Item.SubItems.Add("")

        End If

    End Sub

    Private Sub DispHO(ByVal ProStr As String)

        Dim FusionStr() As String

        FusionStr = Split(Replace(ProStr, Chr(&H22), ""), Chr(&H2C))

        lblHokenNo.Text = FusionStr(1)
        ' Hokenjya is set only here, not in DispRO.
        Hokenjya = FusionStr(1)
        lblHokenKigou.Text = FusionStr(2)

        '半角変換
        lblHokenBangou.Text = StrConv(FusionStr(3), VbStrConv.Narrow)

        ' With field 9 empty, lblJiyuu keeps its previous text. The same holds for the other
        ' labels guarded by an empty check below.
        If FusionStr(9) <> "" Then
            lblJiyuu.Text = Jiyuu(FusionStr(9))
        End If

        ' CInt drops leading zeros: "05" shows ５日. Fields 4 and 5 are not checked for empty, so
        ' they must be numeric.
        lblSinryoHODay.Text = StrConv(CInt(FusionStr(4)), VbStrConv.Wide) & "日"
        lblSinryoHODayS.Text = "保 " & SpaceStr(FusionStr(4), 2, 0, True)

        lblHOSeikyuTen.Text = StrConv(CInt(FusionStr(5)), VbStrConv.Wide)

        If FusionStr(11) <> "" Then
            lblHOHutanKin.Text = StrConv(CInt(FusionStr(11)), VbStrConv.Wide)
        End If

        If FusionStr(12) <> "" Then
            Select Case FusionStr(12)
                Case "1"
                    lblGenMenYuuyo.Text = "減額"
                Case "2"
                    lblGenMenYuuyo.Text = "免除"
                Case "3"
                    lblGenMenYuuyo.Text = "猶予"
            End Select
        End If

        If FusionStr(7) <> "" Then
            lblHOSyokujiKai.Text = StrConv(CInt(FusionStr(7)), VbStrConv.Wide)
        End If

        If FusionStr(8) <> "" Then
            lblHOSyokujiSeikyuKin.Text = StrConv(CInt(FusionStr(8)), VbStrConv.Wide)
        End If

        Dim strHKind As String
        strHKind = RezeptInfo(DispRezeptNo - 1, 1)

        ' The standard meal amount (field 15) is shown only when column 1 is "0" to "3".
        If strHKind = "0" OrElse strHKind = "1" OrElse strHKind = "2" OrElse strHKind = "3" Then

            If FusionStr(15) <> "" Then
                lblHOSyokujiHyojyun.Text = StrConv(CInt(FusionStr(15)), VbStrConv.Wide)
            End If
        End If

        ' Insurer number validation runs only when CheckHoken is 1. When column 10 is "1", the
        ' trimmed number must be 4 or 8 characters, and only the 8-character form is
        ' digit-checked.
        If CheckHoken = 1 Then
            Dim bPositionNo As Boolean = True
            Dim bNumber As Boolean = True

            If RezeptInfo(DispRezeptNo - 1, 10) = "1" Then 'レセプト共通マニュアルに基づく場合
                '文字数チェック
                If (Len(Trim(FusionStr(1))) = 4) Or (Len(Trim(FusionStr(1))) = 8) Then
                    If Len(Trim(FusionStr(1))) = 8 Then
                        'OKなら数字チェック
                        bNumber = DigitCheck(Trim(FusionStr(1)))
                    End If
                Else
                    bPositionNo = False
                End If

            Else
                '文字数チェック
                If Len(Trim(FusionStr(1))) = 6 Then
                    'OKなら数字チェック
                    bNumber = DigitCheck(Trim(FusionStr(1)))
                ElseIf Len(Trim(FusionStr(1))) = 8 Then
                    'OKなら数字チェック
                    If Mid(FusionStr(1), 1, 2) <> "67" Then
                        ' For other receipts, 6 characters are digit-checked whole. With 8
                        ' characters, a number starting "67" has its last six characters checked,
                        ' one starting "39" is checked whole, and any other prefix fails. Example:
                        ' "12345678" is reported as an input error.
                        If Mid(FusionStr(1), 1, 2) = "39" Then
                            bNumber = DigitCheck(Trim(FusionStr(1)))
                        Else
                            bNumber = False
                        End If
                    Else
                        bNumber = DigitCheck(Mid(FusionStr(1), 3, 6))
                    End If

                Else
                    bPositionNo = False
                End If
            End If


            ' A length error takes precedence, so one message is raised per record, and the number
            ' is highlighted pink.
            If bPositionNo = False Or bNumber = False Then

                If bPositionNo = False Then
                    '文字数誤り
                    ErrMsgOut("桁数誤り", "保険", "", "", "保険者番号の誤り")
                ElseIf bNumber = False Then
                    '数字誤り
                    ErrMsgOut("入力誤り", "保険", "", "", "保険者番号の誤り")
                End If
                lblHokenNo.BackColor = Color.Pink
            End If

            ' A blank number field is reported separately, even when the insurer number passed.
            If Trim(FusionStr(3)) = "" Then
                '数字が表示されない可能性がある場合
                ErrMsgOut("入力誤り", "保険", "", "", "番号の漏れ")
                lblHokenBangou.BackColor = Color.Pink
            End If
        End If

    End Sub

    Private Sub DispRO(ByVal ProStr As String)

        Dim FusionStr() As String

        FusionStr = Split(Replace(ProStr, Chr(&H22), ""), Chr(&H2C))

        lblHokenNo.Text = FusionStr(1)
        lblHokenKigou.Text = FusionStr(2)

        '半角変換
        lblHokenBangou.Text = StrConv(FusionStr(3), VbStrConv.Narrow)
        ' DispRO uses the same layout as DispHO for fields 1 to 8, plus the rojin numbers in
        ' fields 9 and 10. It does not set Hokenjya and does not validate.
        lblRojinNo.Text = FusionStr(9)
        lblRojinBangou.Text = FusionStr(10)
        lblSinryoHODay.Text = StrConv(CInt(FusionStr(4)), VbStrConv.Wide) & "日"
        lblSinryoHODayS.Text = "保 " & SpaceStr(FusionStr(4), 2, 0, True)
        lblHOSeikyuTen.Text = StrConv(CInt(FusionStr(5)), VbStrConv.Wide)

        ' Column 15 chooses the burden amount: "0" takes field 12, and any other value takes field
        ' 13.
        If RezeptInfo(DispRezeptNo - 1, 15) = "0" Then
            If FusionStr(12) <> "" Then
                lblHOHutanKin.Text = StrConv(CInt(FusionStr(12)), VbStrConv.Wide)
            End If
        Else
            If FusionStr(13) <> "" Then
                lblHOHutanKin.Text = StrConv(CInt(FusionStr(13)), VbStrConv.Wide)
            End If
        End If

        If FusionStr(11) <> "" Then
            Select Case FusionStr(11)
                ' Codes "1" and "5" both display 減額, and unknown codes leave the label unchanged.
                Case "1", "5"
                    lblGenMenYuuyo.Text = "減額"
                Case "2"
                    lblGenMenYuuyo.Text = "免除"
                Case "3"
                    lblGenMenYuuyo.Text = "猶予"
            End Select
        End If

        If FusionStr(7) <> "" Then
            lblHOSyokujiKai.Text = StrConv(CInt(FusionStr(7)), VbStrConv.Wide)
        End If

        If FusionStr(8) <> "" Then
            lblHOSyokujiSeikyuKin.Text = StrConv(CInt(FusionStr(8)), VbStrConv.Wide)
        End If

        Dim strHKind As String
        strHKind = RezeptInfo(DispRezeptNo - 1, 1)

        ' Here the standard meal amount is field 14 rather than field 15.
        If strHKind = "0" OrElse strHKind = "1" OrElse strHKind = "2" OrElse strHKind = "3" Then
            If FusionStr(14) <> "" Then
                lblHOSyokujiHyojyun.Text = StrConv(CInt(FusionStr(14)), VbStrConv.Wide)
            End If
        End If


    End Sub

#End Region
End Class
