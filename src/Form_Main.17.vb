' Turns comma-separated record strings into output on the main form. Each routine removes every
' double quote, splits on commas and reads fields by fixed position. DispKO keeps state across
' calls in the K1 to K4 fields. A record goes to the first slot whose Hutanjya value is still
' empty, so the order of calls decides which slot it fills. Slots 1 and 2 are written to their own
' labels, while slots 3 and 4 become rows in lsvTekiyo. Counts and amounts are mostly shown as
' full-width digits through StrConv.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows field 6 of the record, which is the seventh field. A record with fewer than seven
    ''' comma-separated fields throws IndexOutOfRangeException here.
    ''' </summary>
    Private Sub DispSN(ByVal ProStr As String)
        Dim InStr As String
        Dim EachStr(0) As String
        ' The local InStr hides the VB InStr function inside this method. Quotes are removed
        ' before splitting, so a quoted value that contains a comma splits in two and shifts every
        ' later index; for example a,"b,c",d yields four fields.
        InStr = Replace(ProStr, """", "")
        EachStr = Split(InStr, ",")

        lblHokenEdaban.Text = EachStr(6)

    End Sub
    Private Sub DispGR(ByVal ProStr As String)

        Dim InStr As String

        InStr = Replace(ProStr, """", "")

        Dim EachStr() As String
        EachStr = Split(InStr, ",")
        '2007.5 筆頭摘要に画面コントロール使用不可のため： TekiyoSikiri() 呼出し
        'ListView用に変更

        Call TekiyoSikiri()

        ' Builds a row from an empty item plus six subitems. "GR" goes in the fourth column and
        ' the converted code in the sixth, which is the same column DispKO uses for its slot 3 and
        ' 4 text.
        Dim itmX As New ListViewItem("")
        lsvTekiyo.Items.Add(itmX)
        itmX.SubItems.Add("")
        itmX.SubItems.Add("")
        itmX.SubItems.Add("GR")   '(add) 19/08/20 "GR" 行追加

        itmX.SubItems.Add("")
        ' CInt needs field 1 to be numeric. A value such as "12" becomes 12 before it reaches
        ' IkaSanteiCode, and a blank or non-numeric value throws InvalidCastException.
        itmX.SubItems.Add(IkaSanteiCode(CInt(EachStr(1))))
        itmX.SubItems.Add("")
        '(MOD)2010/04/09 DPCコード表示追加 --------------------------------------------------------
        If Trim(EachStr(2)) <> "" Then
            ' The extra row is added only when field 2 is non-blank after trimming. That row sits
            ' before the closing TekiyoSikiri call.
            Dim itmY As New ListViewItem("")
            lsvTekiyo.Items.Add(itmY)
            itmY.SubItems.Add("")
            itmY.SubItems.Add("")
            itmY.SubItems.Add("")
            itmY.SubItems.Add("")
            ' Wide conversion turns narrow characters into full-width ones; for example "0123"
            ' becomes "０１２３".
            itmY.SubItems.Add("ＤＰＣコード：" & StrConv(EachStr(2), VbStrConv.Wide))
            itmY.SubItems.Add("")
        End If
        '--------------------------------------------------------------------

        '2007.5 筆頭摘要に画面コントロール使用不可のため
        Call TekiyoSikiri()

    End Sub
    ''' <summary>
    ''' Every record needs at least twelve fields, because fields 10 and 11 are always indexed. It
    ''' needs a thirteenth when field 12 is read. Fields 4 and 5 go through CInt without a blank
    ''' check, so an empty value throws.
    ''' </summary>
    Private Sub DispKO(ByVal ProStr As String)

        Dim InStr As String
        Dim EachStr(0) As String
        InStr = Replace(ProStr, """", "")
        EachStr = Split(InStr, ",")

        ' All four flags start True. When CheckKouhi is not 1 no check runs and no error is
        ' raised, whatever the numbers look like.
        Dim FutanFlag As Boolean = True
        Dim JyukyuFlag As Boolean = True
        Dim FutanJudgeFlag As Boolean = True
        Dim JyukyuJudgeFlag As Boolean = True

        If CheckKouhi = 1 Then
            '公費負担者、受給者チェック
            If VB.Len(Trim(EachStr(1))) <> 8 Then
                FutanFlag = False
            Else
                ' DigitCheck runs only once the length is right. At most one of the two messages
                ' can therefore appear for field 1.
                FutanJudgeFlag = DigitCheck(Trim(EachStr(1)))
            End If

            ' Field 2 fails when it is blank, non-numeric or not exactly 7 characters after
            ' trimming. Or evaluates all three tests, but each is harmless on any string.
            ' DigitCheck then runs only on values that pass.
            If (Trim(EachStr(2)) = "" Or (IsNumeric(EachStr(2)) = False) Or (VB.Len(Trim(EachStr(2))) <> 7)) Then
                JyukyuFlag = False
            Else
                JyukyuJudgeFlag = DigitCheck(Trim(EachStr(2)))
            End If
        End If

        ' Slot 1 takes the record only while K1Hutanjya is empty. If field 1 is empty the slot
        ' stays empty, so the next record lands in the same slot and overwrites these labels.
        If K1Hutanjya = "" Then
            K1Hutanjya = EachStr(1)
            K1Jyukyusya = EachStr(2)
            K1day = EachStr(4)

            lblKouhi1No.Text = EachStr(1)
            lblKouhi1Bangou.Text = EachStr(2)
            ' CInt drops leading zeros before widening; for example "05" becomes 5 and then "５日".
            lblSinryoK1Day.Text = StrConv(CStr(CInt(EachStr(4))), VbStrConv.Wide) & "日"
            lblSinryoK1DayS.Text = "①" & " " & SpaceStr(EachStr(4), 2, 0, True)
            lblK1SeikyuTen.Text = StrConv(CStr(CInt(EachStr(5))), VbStrConv.Wide)
            If EachStr(6) <> "" Then
                lblK1HutanKin.Text = StrConv(CStr(CInt(EachStr(6))), VbStrConv.Wide)
            End If
            ' Column 15 of the current RezeptInfo row chooses field 7 when it is "0", otherwise
            ' field 8. lblHOKouhiKakkoKin is shared by all four slots, so the last slot that
            ' carries a value decides its text. That text keeps narrow digits, for example "1200"
            ' shows as "(1200)".
            If RezeptInfo(DispRezeptNo - 1, 15) = "0" Then
                '本人公費
                If EachStr(7) <> "" Then
                    lblHOKouhiKakkoKin.Text = "(" & CStr(CInt(EachStr(7))) & ")"
                    KouhiTaisyo(0) = EachStr(7)
                End If
            Else
                '家族公費
                If EachStr(8) <> "" Then
                    lblHOKouhiKakkoKin.Text = "(" & CStr(CInt(EachStr(8))) & ")"
                    KouhiTaisyo(0) = EachStr(8)
                End If
            End If
            If EachStr(10) <> "" Then
                lblK1SyokujiKai.Text = StrConv(CStr(CInt(EachStr(10))), VbStrConv.Wide)
            End If
            If EachStr(11) <> "" Then
                lblK1SyokujiSeikyuKin.Text = StrConv(CStr(CInt(EachStr(11))), VbStrConv.Wide)
            End If

            ' Field 12 is read only when column 1 of the RezeptInfo row is "0" to "3". For other
            ' values the label is left untouched and a twelve-field record is enough.
            Select Case RezeptInfo(DispRezeptNo - 1, 1)
                Case "0", "1", "2", "3"
                    If EachStr(12) <> "" Then
                        lblK1SyokujiHyojyun.Text = StrConv(CStr(CInt(EachStr(12))), VbStrConv.Wide)
                    End If
            End Select

            ' Messages are raised only after every label is filled. Each failed flag gives its own
            ' ErrMsgOut call and turns the matching number label pink.
            If CheckKouhi = 1 Then
                If FutanFlag = False Then
                    Call ErrMsgOut("桁数誤り", "公費", "", "", "公費①負担者番号")
                    lblKouhi1No.BackColor = Color.Pink
                End If
                If FutanJudgeFlag = False Then
                    Call ErrMsgOut("入力誤り", "公費", "", "", "公費①負担者番号")
                    lblKouhi1No.BackColor = Color.Pink
                End If
                If JyukyuFlag = False Then
                    Call ErrMsgOut("桁数誤り", "公費", "", "", "公費①受給者番号")
                    lblKouhi1Bangou.BackColor = Color.Pink
                End If
                If JyukyuJudgeFlag = False Then
                    Call ErrMsgOut("入力誤り", "公費", "", "", "公費①受給者番号")
                    lblKouhi1Bangou.BackColor = Color.Pink
                End If
            End If

            ' Leaving here makes sure one record fills only one slot; without it, slot 2 would
            ' take the same data.
            Exit Sub
        End If

        ' Slot 2 follows the same steps as slot 1 but writes to its own labels and to
        ' KouhiTaisyo(1).
        If K2Hutanjya = "" Then
            K2Hutanjya = EachStr(1)
            K2Jyukyusya = EachStr(2)
            K2day = EachStr(4)

            lblKouhi2No.Text = EachStr(1)
            lblKouhi2Bangou.Text = EachStr(2)
            lblSinryoK2Day.Text = StrConv(CStr(CInt(EachStr(4))), VbStrConv.Wide) & "日"
            lblSinryoK2DayS.Text = "②" & " " & SpaceStr(EachStr(4), 2, 0, True)
            lblK2SeikyuTen.Text = StrConv(CStr(CInt(EachStr(5))), VbStrConv.Wide)
            If EachStr(6) <> "" Then
                lblK2HutanKin.Text = StrConv(CStr(CInt(EachStr(6))), VbStrConv.Wide)
            End If
            If RezeptInfo(DispRezeptNo - 1, 15) = "0" Then
                '本人公費
                If EachStr(7) <> "" Then
                    lblHOKouhiKakkoKin.Text = "(" & CStr(CInt(EachStr(7))) & ")"
                    KouhiTaisyo(1) = EachStr(7)
                End If
            Else
                '家族公費
                If EachStr(8) <> "" Then
                    lblHOKouhiKakkoKin.Text = "(" & CStr(CInt(EachStr(8))) & ")"
                    KouhiTaisyo(1) = EachStr(8)
                End If
            End If
            If EachStr(10) <> "" Then
                lblK2SyokujiKai.Text = StrConv(CStr(CInt(EachStr(10))), VbStrConv.Wide)
            End If
            If EachStr(11) <> "" Then
                lblK2SyokujiSeikyuKin.Text = StrConv(CStr(CInt(EachStr(11))), VbStrConv.Wide)
            End If
            Select Case RezeptInfo(DispRezeptNo - 1, 1)
                Case "0", "1", "2", "3"
                    If EachStr(12) <> "" Then
                        lblK2SyokujiHyojyun.Text = StrConv(CStr(CInt(EachStr(12))), VbStrConv.Wide)
                    End If
            End Select

            If CheckKouhi = 1 Then
                If FutanFlag = False Then
                    Call ErrMsgOut("桁数誤り", "公費", "", "", "公費②負担者番号")
                    lblKouhi2No.BackColor = Color.Pink
                End If
                If FutanJudgeFlag = False Then
                    Call ErrMsgOut("入力誤り", "公費", "", "", "公費②負担者番号")
                    lblKouhi2No.BackColor = Color.Pink
                End If
                If JyukyuFlag = False Then
                    Call ErrMsgOut("桁数誤り", "公費", "", "", "公費②受給者番号")
                    lblKouhi2Bangou.BackColor = Color.Pink
                End If
                If JyukyuJudgeFlag = False Then
                    Call ErrMsgOut("入力誤り", "公費", "", "", "公費②受給者番号")
                    lblKouhi2Bangou.BackColor = Color.Pink
                End If
            End If

            Exit Sub
        End If

        '公費３，公費４追加
        Dim KouhisanItem As String
        ' Slots 3 and 4 have no number labels. Their numbers and days are put together into one
        ' text line in lsvTekiyo.
        If K3Hutanjya = "" Then
            K3Hutanjya = EachStr(1)
            K3Jyukyusya = EachStr(2)
            K3day = EachStr(4)

            ' Field 4 goes through CInt before SpaceStr, so "05" is passed as "5". SpaceStr gets
            ' widths 8, 7 and 2, and each result is widened.
            KouhisanItem = "公３：" & StrConv(SpaceStr(EachStr(1), 8, 1), vbWide) & "，　受：" & StrConv(SpaceStr(EachStr(2), 7, 1), vbWide) & "，　実：" & StrConv(SpaceStr(CStr(CInt(EachStr(4))), 2, 0), vbWide) & "日"
            'ListView用に変更
            Dim itm As New ListViewItem("")
            ' Uses the same seven-column layout as DispGR, with the text in the sixth column.
            lsvTekiyo.Items.Add(itm)
            itm.SubItems.Add("")
            itm.SubItems.Add("")
            itm.SubItems.Add("")
            itm.SubItems.Add("")
            itm.SubItems.Add(KouhisanItem)
            itm.SubItems.Add("")
            ' TekiyoSikiri runs after the row is added. The highlights below count back from the
            ' end of the list instead of holding on to itm.
            Call TekiyoSikiri()

            lblK3SeikyuTen.Text = StrConv(CStr(CInt(EachStr(5))), VbStrConv.Wide)
            If EachStr(6) <> "" Then
                lblK3HutanKin.Text = StrConv(CStr(CInt(EachStr(6))), VbStrConv.Wide)
            End If
            If RezeptInfo(DispRezeptNo - 1, 15) = "0" Then
                If EachStr(7) <> "" Then
                    lblHOKouhiKakkoKin.Text = "(" & CStr(CInt(EachStr(7))) & ")"
                    KouhiTaisyo(2) = EachStr(7)
                End If
            Else
                If EachStr(8) <> "" Then
                    lblHOKouhiKakkoKin.Text = "(" & CStr(CInt(EachStr(8))) & ")"
                    KouhiTaisyo(2) = EachStr(8)
                End If
            End If
            If EachStr(10) <> "" Then
                lblK3SyokujiKai.Text = StrConv(CStr(CInt(EachStr(10))), VbStrConv.Wide)
            End If
            If EachStr(11) <> "" Then
                lblK3SyokujiSeikyuKin.Text = StrConv(CStr(CInt(EachStr(11))), VbStrConv.Wide)
            End If
            Select Case RezeptInfo(DispRezeptNo - 1, 1)
                Case "0", "1", "2", "3"
                    If EachStr(12) <> "" Then
                        lblK3SyokujiHyojyun.Text = StrConv(CStr(CInt(EachStr(12))), VbStrConv.Wide)
                    End If
            End Select

            If CheckKouhi = 1 Then
                If FutanFlag = False Then
                    Call ErrMsgOut("桁数誤り", "公費", "", "", "公費③負担者番号")
                    ' Count - 2 skips the last entry. It lands on the row added above when
                    ' TekiyoSikiri has added exactly one row after it.
                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 2).BackColor = Color.Pink

                End If
                If FutanJudgeFlag = False Then
                    Call ErrMsgOut("入力誤り", "公費", "", "", "公費③負担者番号")
                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 2).BackColor = Color.Pink

                End If
                If JyukyuFlag = False Then
                    Call ErrMsgOut("桁数誤り", "公費", "", "", "公費③受給者番号")
                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 2).BackColor = Color.Pink

                End If
                If JyukyuJudgeFlag = False Then
                    Call ErrMsgOut("入力誤り", "公費", "", "", "公費③受給者番号")
                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 2).BackColor = Color.Pink
                End If
            End If
            ' Leaving here keeps the record out of slot 4.
            Exit Sub
        End If

        ' Once all four slots are filled, none of these blocks runs. A further record changes
        ' nothing on screen, and its flags raise no message.
        If K4Hutanjya = "" Then
            K4Hutanjya = EachStr(1)
            K4Jyukyusya = EachStr(2)
            K4day = EachStr(4)

            KouhisanItem = "公４：" & StrConv(SpaceStr(EachStr(1), 8, 1), vbWide) & "，　受：" & StrConv(SpaceStr(EachStr(2), 7, 1), vbWide) & "，　実：" & StrConv(SpaceStr(CStr(CInt(EachStr(4))), 2, 0), vbWide) & "日"
            'ListView用に変更
            Dim itm As New ListViewItem("")
            lsvTekiyo.Items.Add(itm)
            itm.SubItems.Add("")
            itm.SubItems.Add("")
            itm.SubItems.Add("")
            itm.SubItems.Add("")
            itm.SubItems.Add(KouhisanItem)
            itm.SubItems.Add("")
            Call TekiyoSikiri()

            ' The seikyu, futan and syokuji fields follow the same empty checks and CInt widening
            ' as the other slots, and KouhiTaisyo(3) holds the field 7 or 8 value.
            lblK4SeikyuTen.Text = StrConv(CStr(CInt(EachStr(5))), VbStrConv.Wide)
            If EachStr(6) <> "" Then
                lblK4HutanKin.Text = StrConv(CStr(CInt(EachStr(6))), VbStrConv.Wide)
            End If
            If RezeptInfo(DispRezeptNo - 1, 15) = "0" Then
                If EachStr(7) <> "" Then
                    lblHOKouhiKakkoKin.Text = "(" & CStr(CInt(EachStr(7))) & ")"
                    KouhiTaisyo(3) = EachStr(7)
                End If
            Else
                If EachStr(8) <> "" Then
                    lblHOKouhiKakkoKin.Text = "(" & CStr(CInt(EachStr(8))) & ")"
                    KouhiTaisyo(3) = EachStr(8)
                End If
            End If
            If EachStr(10) <> "" Then
                lblK4SyokujiKai.Text = StrConv(CStr(CInt(EachStr(10))), VbStrConv.Wide)
            End If
            If EachStr(11) <> "" Then
                lblK4SyokujiSeikyuKin.Text = StrConv(CStr(CInt(EachStr(11))), VbStrConv.Wide)
            End If
            Select Case RezeptInfo(DispRezeptNo - 1, 1)
                Case "0", "1", "2", "3"
                    If EachStr(12) <> "" Then
                        lblK4SyokujiHyojyun.Text = StrConv(CStr(CInt(EachStr(12))), VbStrConv.Wide)
                    End If
            End Select

            If CheckKouhi = 1 Then
                If FutanFlag = False Then
                    Call ErrMsgOut("桁数誤り", "公費", "", "", "公費④負担者番号")
                    ' Same Count - 2 rule as slot 3. Any row added to the list between the item
                    ' and this point would move the highlight onto a different row.
                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 2).BackColor = Color.Pink

                End If
                If FutanJudgeFlag = False Then
                    Call ErrMsgOut("入力誤り", "公費", "", "", "公費④負担者番号")
                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 2).BackColor = Color.Pink

                End If
                If JyukyuFlag = False Then
                    Call ErrMsgOut("桁数誤り", "公費", "", "", "公費④受給者番号")
                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 2).BackColor = Color.Pink

                End If
                If JyukyuJudgeFlag = False Then
                    Call ErrMsgOut("入力誤り", "公費", "", "", "公費④受給者番号")
                    lsvTekiyo.Items(lsvTekiyo.Items.Count - 2).BackColor = Color.Pink

                End If
            End If
        End If
    End Sub

End Class
