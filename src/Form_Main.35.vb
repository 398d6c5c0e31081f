' Adds the points and counts of one billed row into form-level tallies, chosen by the row's
' treatment classification code. In most cases Kaisu times Tensu is added to that category's
' five-element total, but only at the indexes whose Hutan flag is True; Hutan is read here and
' never written. Some categories also raise a visit, day or count tally, in some cases only for
' certain record types, and SType also decides between the plain and Y-suffixed totals. The test
' and imaging cases use up the pending addition in KasanNow, move it into KasanTotal and clear it,
' so each pending amount is charged once.
Partial Public Class Form_Main
    Inherits Form

    ''' <summary>
    ''' Reads Hutan, KasanNow, MstSData and MstTData and writes only form-level tallies. Tensu is
    ''' the per-unit point value and Kaisu the count, so most totals grow by Kaisu*Tensu. VB checks
    ''' overflow by default, so a product beyond Integer range raises OverflowException rather than
    ''' wrapping. SuuRyo is only converted, with CInt, in the 97 branch.
    ''' </summary>
    Private Sub TNCalc(ByVal SType As String, ByVal MstRec As Integer, ByVal Sinku As Integer, ByVal HutanKubun As String, ByVal SuuRyo As String, ByVal Tensu As Integer, ByVal Kaisu As Integer)
        'SType :レコードタイプ
        'MstRec:Mstのレコード番号
        'Kaisu:回数
        '診療識別（Sinku）による処理----------------------------------------------
        Dim I As Integer
        Dim HutanTen As Integer
        Dim KasanKai() As Integer
        Dim GazoKai() As Integer
        If SType = "SI" Then
            Dim HutanKen As Integer = MstSData(MstRec, 5)
        End If

        I = 0

        ' Each case writes arrays indexed 0 to 4. Indexes whose Hutan flag is False keep their
        ' previous totals, so the same row can raise some indexes and not others.
        Select Case Sinku

            Case "11" '初診料（普通）
                ' Code 11 is the only first-visit code that also counts occurrences; codes 13 and
                ' 14 add points only.
                N110Kai += Kaisu
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N110TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "13" '初診料（時間）
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N130TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "14" '初診料（電話等）
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N140TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "21" '往診（歯科）
                ' Codes 21 to 23 add Kaisu to a Tan tally, 24 and 26 add it to a Day tally, and 27
                ' and 28 keep no count. Where a count is kept it rises once per row, whatever
                ' Hutan holds.
                N210Tan += Kaisu
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N210TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "22" '往診（小児）
                N220Tan += Kaisu
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N220TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "23" '往診（準夜）
                N230Tan += Kaisu
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N230TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "24" '往診（深夜）
                N240Day += Kaisu
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N240TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "26" '居宅（歯科）
                N260Day += Kaisu
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N260TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "27" '居宅（小児）
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N270TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "28" '居宅（準夜）
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N280TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "31" '再診
                ' The revisit count rises only for IY rows, but rows of any type still add their
                ' points. A revisit billed through another record type therefore raises the point
                ' total without raising the count.
                If SType = "IY" Then
                    N311Kai += Kaisu
                End If
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N311TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "32" '再診（時間）
                If SType = "IY" Then
                    N321Kai += Kaisu
                End If
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N321TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "33" '再診（電話）
                If SType = "IY" Then
                    N331Kai += Kaisu
                End If
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N331TenKei(I) += (Kaisu * Tensu)
                    End If
                Next

            Case "39" '薬剤料減点
                ' No tally changes for this code: the user is told and the row is skipped. For SI
                ' rows the message quotes columns 0 and 1 of the master row and uses style 64, the
                ' information icon; otherwise a plain OK box appears. The box is modal, so
                ' processing waits until it is closed.
                If SType = "SI" Then
                    MsgBox("診療識別 39 薬剤料減点 は未対応です。以下の内容の処理をスキップします。" & MstSData(MstRec, 0) & " " & MstSData(MstRec, 1), 0 + 64)
                Else
                    MsgBox("診療識別 39 薬剤料減点 は未対応です。", 0)
                End If

            Case "40" '在宅診療等（医療機関）
                ' SI rows feed the plain array and the count, and every other record type feeds
                ' the Y-suffixed array with no count. Codes 50/54 and 60 follow the same split,
                ' and 80 does too but keeps no count.
                If SType = "SI" Then
                    N400Kai += Kaisu
                    For I = 0 To 4
                        If Hutan(I) = True Then
                            N400TenKei(I) += (Kaisu * Tensu)
                        End If
                    Next
                Else
                    For I = 0 To 4
                        If Hutan(I) = True Then
                            N400YTenKei(I) += (Kaisu * Tensu)
                        End If
                    Next
                End If

            ' Codes 50 and 54 share one set of tallies, so the totals cannot tell them apart
            ' afterwards.
            Case "50", "54" '入院料
                If SType = "SI" Then
                    N500Kai += Kaisu
                    For I = 0 To 4
                        If Hutan(I) = True Then
                            N500TenKei(I) += (Kaisu * Tensu)
                        End If
                    Next
                Else
                    For I = 0 To 4
                        If Hutan(I) = True Then
                            N500YTenKei(I) += (Kaisu * Tensu)
                        End If
                    Next
                End If

            Case "60" '入院時食事療養（Ⅰ・Ⅱ）
                If SType = "SI" Then
                    N600Kai += Kaisu
                    For I = 0 To 4
                        If Hutan(I) = True Then
                            N600TenKei(I) += (Kaisu * Tensu)
                        End If
                    Next
                Else
                    For I = 0 To 4
                        If Hutan(I) = True Then
                            N600YTenKei(I) += (Kaisu * Tensu)
                        End If
                    Next
                End If

            Case "70" '入院時食事（生活療養）
                If SType = "SI" Then
                    N700Kai += Kaisu
                    For I = 0 To 4
                        If Hutan(I) = True Then
                            N700TenKei(I) += (Kaisu * Tensu)
                        End If
                    Next
                ElseIf SType = "TO" Then
                    ' For TO rows the unit in column 3 of the MstTData row decides the target. The
                    ' unit 枚 sends the points to the plain N700 array, as for SI rows but without
                    ' raising N700Kai. Any other unit sends them to the Y array.
                    If MstTData(MstRec, 3) = "枚" Then
                        For I = 0 To 4
                            If Hutan(I) = True Then
                                N700TenKei(I) += (Kaisu * Tensu)
                            End If
                        Next
                    Else
                        For I = 0 To 4
                            If Hutan(I) = True Then
                                N700YTenKei(I) += (Kaisu * Tensu)
                            End If
                        Next
                    End If
                Else
                    For I = 0 To 4
                        If Hutan(I) = True Then
                            N700YTenKei(I) += (Kaisu * Tensu)
                        End If
                    Next
                End If

            Case "80" '保険外繰り入れ
                If SType = "SI" Then
                    For I = 0 To 4
                        If Hutan(I) = True Then
                            N800TenKei(I) += (Kaisu * Tensu)
                        End If
                    Next
                Else
                    For I = 0 To 4
                        If Hutan(I) = True Then
                            N800YTenKei(I) += (Kaisu * Tensu)
                        End If
                    Next
                End If

            Case "90" '検査
                ' ReDim gives six zeroed elements, indexes 0 to 5, of which 0 to 4 are used. Each
                ' element is the base value left once the pending addition in KasanNow is taken
                ' out of Tensu.
                ReDim KasanKai(5)

                ' Example: Tensu 150 with KasanNow(0) 30 gives KasanKai(0) 120. With Kaisu 2 the
                ' chosen slot gains 240 and KasanTotal(0) later gains 60, so the 300 for the row
                ' is split, not doubled.
                For I = 0 To 4
                    KasanKai(I) = Tensu - KasanNow(I) '転写とかのときに、前の千点とかの余りが次に繰り越されない しないほうがよいと思うが... 
                Next

                ' Slots N9031 to N9035 each hold one base point value. The slot is chosen by
                ' KasanKai(0) on every pass, so all five indexes of a row land in one slot. That
                ' slot is the first one, in order, that already holds the value or is still 0. If
                ' all five hold other values, no N903x tally changes, though KasanNow is still
                ' moved below.
                For I = 0 To 4
                    If N9031Ten = KasanKai(0) Then
                        ' Only the pass with I = 0 stores the value and adds Kaisu to the day
                        ' count, so a row counts once however many indexes are active. On later
                        ' passes the slot now equals KasanKai(0), so the first test in the chain
                        ' picks the same slot again.
                        If I = 0 Then
                            N9031Ten = KasanKai(I)
                            N9031Day += Kaisu
                        End If
                        If Hutan(I) = True Then
                            N9031TenKei(I) += (KasanKai(I) * Kaisu)
                        End If
                    ElseIf N9031Ten = 0 Then
                        If I = 0 Then
                            N9031Ten = KasanKai(I)
                            N9031Day += Kaisu
                        End If
                        If Hutan(I) = True Then
                            N9031TenKei(I) += (KasanKai(I) * Kaisu)
                        End If
                    ElseIf N9032Ten = KasanKai(0) Then
                        If I = 0 Then
                            N9032Ten = KasanKai(I)
                            N9032Day += Kaisu
                        End If
                        If Hutan(I) = True Then
                            N9032TenKei(I) += (KasanKai(I) * Kaisu)
                        End If
                    ElseIf N9032Ten = 0 Then
                        If I = 0 Then
                            N9032Ten = KasanKai(I)
                            N9032Day += Kaisu
                        End If
                        If Hutan(I) = True Then
                            N9032TenKei(I) += (KasanKai(I) * Kaisu)
                        End If
                    ElseIf N9033Ten = KasanKai(0) Then
                        If I = 0 Then
                            N9033Ten = KasanKai(I)
                            N9033Day += Kaisu
                        End If
                        If Hutan(I) = True Then
                            N9033TenKei(I) += (KasanKai(I) * Kaisu)
                        End If
                    ElseIf N9033Ten = 0 Then
                        If I = 0 Then
                            N9033Ten = KasanKai(I)
                            N9033Day += Kaisu
                        End If
                        If Hutan(I) = True Then
                            N9033TenKei(I) += (KasanKai(I) * Kaisu)
                        End If
                    ElseIf N9034Ten = KasanKai(0) Then
                        If I = 0 Then
                            N9034Ten = KasanKai(I)
                            N9034Day += Kaisu
                        End If
                        If Hutan(I) = True Then
                            N9034TenKei(I) += (KasanKai(I) * Kaisu)
                        End If
                    ElseIf N9034Ten = 0 Then
                        If I = 0 Then
                            N9034Ten = KasanKai(I)
                            N9034Day += Kaisu
                        End If
                        If Hutan(I) = True Then
                            N9034TenKei(I) += (KasanKai(I) * Kaisu)
                        End If
                    ElseIf N9035Ten = KasanKai(0) Then
                        If I = 0 Then
                            N9035Ten = KasanKai(I)
                            N9035Day += Kaisu
                        End If
                        If Hutan(I) = True Then
                            N9035TenKei(I) += (KasanKai(I) * Kaisu)
                        End If
                    ElseIf N9035Ten = 0 Then
                        If I = 0 Then
                            N9035Ten = KasanKai(I)
                            N9035Day += Kaisu
                        End If
                        If Hutan(I) = True Then
                            N9035TenKei(I) += (KasanKai(I) * Kaisu)
                        End If
                    End If
                Next

                ' The pending addition moves into KasanTotal for active indexes and is cleared for
                ' all five, so the next test or imaging row starts from zero. Clearing also covers
                ' indexes whose Hutan is False, so their pending amount is dropped without being
                ' added anywhere.
                For I = 0 To 4
                    If Hutan(I) = True Then
                        KasanTotal(I) += (KasanNow(I) * Kaisu)
                    End If
                    KasanNow(I) = 0
                Next

            Case "92" '画像
                ' Unlike test rows, imaging keeps the full Tensu in N920TenKei and still adds
                ' KasanNow to KasanTotal. Example: Tensu 150, KasanNow 30 and Kaisu 1 give
                ' N920TenKei +150 and KasanTotal +30. Inactive indexes stay 0 in GazoKai and add
                ' nothing.
                ReDim GazoKai(5)
                For I = 0 To 4
                    If Hutan(I) = True Then
                        GazoKai(I) = Tensu
                    End If
                Next
                For I = 0 To 4
                    If Hutan(I) = True Then
                        N920TenKei(I) += (GazoKai(I) * Kaisu)
                    End If
                Next
                For I = 0 To 4
                    If Hutan(I) = True Then
                        KasanTotal(I) += (KasanNow(I) * Kaisu)
                    End If
                    KasanNow(I) = 0
                Next

            Case "97" '医学管理料など

                ' Rows with code 97 are routed again by column 5 of the MstSData row at MstRec,
                ' whatever SType is. Several branches then match the item code in column 0, and
                ' codes not listed change nothing.
                Select Case MstSData(MstRec, 5)

                    Case "970" '豊 薬剤料
                        Select Case MstSData(MstRec, 0)
                            Case "197000110" '1
                                ' Each level code sets N970SKijyun to its level and overwrites the
                                ' unit price from column 6, so the last row seen decides both,
                                ' while quantities keep adding up. Example: SuuRyo "3" with Kaisu
                                ' 2 adds 6 to N970A1Kai. CInt raises an exception for non-numeric
                                ' text and rounds halves to even, so "2.5" becomes 2.
                                N970SKijyun = 1
                                N970A1Yen = CInt(MstSData(MstRec, 6))
                                N970A1Kai = N970A1Kai + CInt(SuuRyo) * Kaisu
                            Case "197000710" '2(含む) 
                                N970SKijyun = 2
                                N970A1Yen = CInt(MstSData(MstRec, 6))
                                N970A1Kai = N970A1Kai + CInt(SuuRyo) * Kaisu
                            Case "197003110" '3
                                N970SKijyun = 3
                                N970A1Yen = CInt(MstSData(MstRec, 6))
                                N970A1Kai = N970A1Kai + CInt(SuuRyo) * Kaisu
                            Case "197003210" '4
                                N970SKijyun = 4
                                N970A1Yen = CInt(MstSData(MstRec, 6))
                                N970A1Kai = N970A1Kai + CInt(SuuRyo) * Kaisu
                            Case "197000470" '3.5ml以上 50点上乗せ算定
                                N970A2Yen = CInt(MstSData(MstRec, 6))
                                N970A2Kai = N970A2Kai + CInt(SuuRyo) * Kaisu
                            Case "197000570" '海外渡航（月8日を限度） 
                                ' Travel rows count days, not quantity, and ignore SuuRyo. The 972
                                ' branch writes the same N970A3 fields, so both sources share one
                                ' day total and the latest price.
                                N970A3Yen = CInt(MstSData(MstRec, 6))
                                N970A3Day = N970A3Day + Kaisu
                        End Select

                    Case "971" '触媒 
                        ' Codes 971, 973 and 975 skip the item-code lookup and add Kaisu*Tensu to
                        ' HyojyunHutan for each active index.
                        For I = 0 To 4
                            If Hutan(I) = True Then
                                HyojyunHutan(I) += Kaisu * Tensu
                            End If
                        Next

                    Case "972" '永代 
                        Select Case MstSData(MstRec, 0)
                            Case "197001310" '1
                                N970SKijyun = 1
                                ' This follows the 970 level pattern but writes the B1 fields.
                                ' N970SKijyun is shared, so a 972 row can overwrite a level set by
                                ' a 970 or 974 row.
                                N970B1Yen = CInt(MstSData(MstRec, 6))
                                N970B1Kai = N970B1Kai + CInt(SuuRyo) * Kaisu
                            Case "197001710" '2(含む)
                                N970SKijyun = 2
                                N970B1Yen = CInt(MstSData(MstRec, 6))
                                N970B1Kai = N970B1Kai + CInt(SuuRyo) * Kaisu
                            Case "197003510" '3
                                N970SKijyun = 3
                                N970B1Yen = CInt(MstSData(MstRec, 6))
                                N970B1Kai = N970B1Kai + CInt(SuuRyo) * Kaisu
                            Case "197001570" '無痛
                                N970B2Yen = CInt(MstSData(MstRec, 6))
                                N970B2Kai = N970B2Kai + CInt(SuuRyo) * Kaisu
                            Case "197001670" '海外渡航（月8日を限度） 
                                N970A3Yen = CInt(MstSData(MstRec, 6))
                                N970A3Day = N970A3Day + Kaisu
                        End Select

                    Case "973" '造影
                        For I = 0 To 4
                            If Hutan(I) = True Then
                                HyojyunHutan(I) += Kaisu * Tensu
                            End If
                        Next

                    Case "974" '小器具 
                        Select Case MstSData(MstRec, 0)
                            Case "197001410" '1
                                N970SKijyun = 1
                                ' The 974 price comes from Tensu rather than column 6, and the
                                ' tally counts Kaisu as days with no SuuRyo conversion.
                                N970A4Yen = Tensu
                                N970A4Day = N970A4Day + Kaisu
                            Case "197001810" '2(含む) 
                                N970SKijyun = 2
                                N970A4Yen = Tensu
                                N970A4Day = N970A4Day + Kaisu
                        End Select

                    Case "975" '使い捨て素材 
                        For I = 0 To 4
                            If Hutan(I) = True Then
                                HyojyunHutan(I) += Kaisu * Tensu
                            End If
                        Next

                End Select

            ' Any other classification adds nothing and shows no message, so such rows drop out of
            ' every total without notice.
            Case Else

        End Select

    End Sub

End Class
