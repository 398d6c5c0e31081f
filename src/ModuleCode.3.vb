' Turns a coded comment and its free text into display text. GetCommentName picks a formatting
' pattern from characters 2–3 of the code, finds the MstCData row whose numeric code matches, and
' builds the result from that row's text. Some patterns pass parts of the text to date, time, name
' and padding helpers, then widen the result to full-width characters. GetCommentName reads the
' module-level MstCData and MstSData and may set CommentErrorNow, so those arrays must be loaded
' before it is called. GetMstKRecNo finds a row by binary search, and the last two functions map
' fixed codes to fixed labels.
Partial Module ModuleCode

    Function GetCommentName(ByVal RezeCode As String, ByVal CommentStr As String) As String

        Dim WorkSTR As String = ""
        Dim RecodeI As Integer
        Dim RecodeNL As Integer
        Dim TiCdSTR As Integer

        ' CInt runs before any branch, so RezeCode must be numeric text even for the 10 and 90
        ' patterns, which never use the number.
        TiCdSTR = CInt(RezeCode)

        ' Characters 2–3 select the pattern; for example, Mid("830000001", 2, 2) gives "30".
        Select Case Mid$(RezeCode, 2, 2)
            Case "10"
                GetCommentName = CommentStr
            Case "90"
                GetCommentName = Replace(GetSyusyokuName(StrConv(CommentStr, vbNarrow)), ",", "")
            Case Else
                ' This is a linear scan, and rows match on the numeric value of column 0, so
                ' leading zeros on either side do not matter. Column 1 is the row's base text.
                RecodeNL = UBound(MstCData)
                For RecodeI = 0 To RecodeNL
                    If CInt(MstCData(RecodeI, 0)) = CInt(TiCdSTR) Then
                        Select Case Mid$(RezeCode, 2, 2)
                            Case "20"
                                GetCommentName = MstCData(RecodeI, 1)
                                Exit Function
                            Case "30"
                                GetCommentName = MstCData(RecodeI, 1) & CommentStr
                                Exit Function
                            Case "31"
                                Dim TmpSRecNo As Integer
                                ' The text is narrowed before the lookup, and 99999999 is the
                                ' not-found result.
                                TmpSRecNo = GetMstSRecNo(StrConv(CommentStr, vbNarrow)) '２）
                                If TmpSRecNo <> 99999999 Then
                                    GetCommentName = MstCData(RecodeI, 1) & "；" & MstSData(TmpSRecNo, 1)
                                Else
                                    GetCommentName = MstCData(RecodeI, 1) & "；" & CommentStr
                                End If
                                Exit Function
                            Case "40", "41"
                                Dim TmpEndFLG As Boolean = False
                                Dim TCounter As Integer = 0
                                Dim CodeBT As Integer
                                Dim CodeBL As Integer
                                Dim TmpCH As String = ""
                                ' Patterns 40 and 41 treat column 1 as a template and overwrite up
                                ' to four slots. Each slot's start and length sit in the column
                                ' pairs (3,4), (5,6), (7,8) and (9,10), and a start of 0 ends the
                                ' list early.
                                WorkSTR = MstCData(RecodeI, 1)
                                Do Until TmpEndFLG
                                    CodeBT = MstCData(RecodeI, 3 + TCounter * 2)
                                    If CodeBT <> 0 Then
                                        CodeBL = MstCData(RecodeI, 3 + TCounter * 2 + 1)
                                        ' Input shorter than the slot is padded to the slot
                                        ' length, and CommentErrorNow is set to 1 so callers can
                                        ' see that the text did not fill the template.
                                        If Len(CommentStr) < CodeBL Then
                                            CommentStr = SpaceStr(CommentStr, CodeBL, 1, 0)
                                            CommentErrorNow = 1
                                        End If
                                        ' A numeric piece goes through CInt and then SpaceStr,
                                        ' while other text is copied as it is.
                                        If IsNumeric(Mid(CommentStr, 1, CodeBL)) Then
                                            TmpCH = SpaceStr(CInt(Mid(CommentStr, 1, CodeBL)), CodeBL, 0, 0)
                                        Else
                                            TmpCH = Mid(CommentStr, 1, CodeBL)
                                        End If
                                        ' A slot starting at 1 has no leading part, so the result
                                        ' is only the piece plus the tail.
                                        If CodeBT = 1 Then
                                            WorkSTR = TmpCH & Mid(WorkSTR, CodeBT + CodeBL, Len(WorkSTR) - (CodeBT + CodeBL - 1))
                                        Else
                                            ' For template "ABCDEFGH", start 3, length 2 and piece
                                            ' "12", the parts are "AB", "12" and Mid from 5 for
                                            ' 8-4=4 characters ("EFGH"), giving "AB12EFGH".
                                            WorkSTR = Mid(WorkSTR, 1, CodeBT - 1) & TmpCH & Mid(WorkSTR, CodeBT + CodeBL, Len(WorkSTR) - (CodeBT + CodeBL - 1))
                                        End If
                                        ' This consumes the slot's characters so the next slot
                                        ' reads the rest of the text. The padding above keeps the
                                        ' length argument from going negative.
                                        CommentStr = Mid(CommentStr, CodeBL + 1, Len(CommentStr) - CodeBL)
                                        ' The loop stops after the fourth slot, which matches the
                                        ' last column pair (9,10).
                                        If TCounter = 3 Then
                                            TmpEndFLG = True
                                        Else
                                            TCounter += 1
                                        End If
                                    Else
                                        TmpEndFLG = True
                                    End If
                                Loop
                                WorkSTR = StrConv(WorkSTR, vbWide)
                                GetCommentName = WorkSTR
                                Exit Function

                            Case "42"
                                GetCommentName = MstCData(RecodeI, 1) & "；" & CommentStr
                                Exit Function

                            Case "50"
                                WorkSTR = StrConv(CommentStr, vbNarrow)
                                WorkSTR = MstCData(RecodeI, 1) & "；" & StrConv(Nengappi(WorkSTR, 0), vbWide)
                                GetCommentName = Replace(WorkSTR, "　０日", "")
                                Exit Function

                            Case "51"
                                GetCommentName = MstCData(RecodeI, 1) & "；" & StrConv(Jikoku(StrConv(CommentStr, vbNarrow), 0), vbWide)
                                Exit Function

                            Case "52"
                                ' The narrowed text goes through CInt, so it must be numeric, and
                                ' the original length is passed as the width.
                                GetCommentName = MstCData(RecodeI, 1) & "；" & StrConv(SpaceStr(CInt(StrConv(CommentStr, vbNarrow)), Len(CommentStr), 0, True), vbWide) & "分"
                                Exit Function

                            Case "53"
                                ' Characters 1–2 are shown as the day, and characters 3–6 go to
                                ' Jikoku; for example, "150930" gives "15" and Jikoku of "0930".
                                GetCommentName = MstCData(RecodeI, 1) & "；" & StrConv(Mid(CommentStr, 1, 2), vbWide) & "日" & StrConv(Jikoku(StrConv(Mid(CommentStr, 3, 4), vbNarrow), 0), vbWide)
                                Exit Function

                            Case "80"
                                Dim Comm80WS As String
                                Comm80WS = StrConv(CommentStr, vbNarrow)
                                ' The first seven characters are formatted as a date only when all
                                ' seven are numeric. Otherwise they are shown inside an error
                                ' label.
                                If Len(CommentStr) >= 7 And IsNumeric(Mid(CommentStr, 1, 7)) Then
                                    Comm80WS = MstCData(RecodeI, 1) & "；" & StrConv(Nengappi(Mid(Comm80WS, 1, 7), 0), vbWide)
                                Else
                                    Comm80WS = MstCData(RecodeI, 1) & "；年月日誤り（" & StrConv(Mid(Comm80WS, 1, 7), vbWide) & "）"
                                End If

                                ' Characters 8–15 of the narrowed text hold the test value.
                                Dim Comm80WSA As String = Mid(StrConv(CommentStr, vbNarrow), 8, 8)
                                If Len(Comm80WSA) >= 1 Then
                                    ' Leading zeros are stripped, and then a zero is restored
                                    ' before a leading point. For example, "0000.50" becomes ".50"
                                    ' and then "0.50", while "000125" becomes "125".
                                    Do Until Not ((Len(Comm80WSA) >= 1) And (Mid(Comm80WSA, 1, 1) = "0"))
                                        Comm80WSA = Mid(Comm80WSA, 2, Len(Comm80WSA) - 1)
                                    Loop
                                    If Mid(Comm80WSA, 1, 1) = "." Then
                                        Comm80WSA = "0" & Comm80WSA
                                    End If
                                    Comm80WSA = StrConv(Comm80WSA, vbWide)
                                Else
                                    ' Text no longer than the seven-character date has no test
                                    ' value, so an error label is shown.
                                    Comm80WSA = "誤り（）"
                                End If
                                GetCommentName = Replace(Comm80WS & "　検査値：" & Comm80WSA, "　０日", "")
                                Exit Function

                            Case Else
                                ' Unlisted patterns still return text, marked as unsupported.
                                ' Every other case exits early, so this is the only branch that
                                ' reaches the assignment after End Select.
                                WorkSTR = "未対応：" & MstCData(RecodeI, 1) & "：" & CommentStr
                        End Select
                        GetCommentName = WorkSTR
                        Exit Function
                    End If
                Next
                ' This is reached only when no MstCData row has the code.
                GetCommentName = "？" & "(" & TiCdSTR & ")"
        End Select
    End Function

    Function GetMstKRecNo(ByVal SinryoCode As String) As Integer
        'MstKDataの該当するコードのレコード番号を返す。なければ99999999を返す。

        Dim L As Integer
        Dim H As Integer
        Dim N As Integer

        L = 0
        H = UBound(MstKData)
        Do Until L > H
            ' The "/" operator yields a Double that rounds half to even when assigned to an
            ' Integer. For example, L=0,H=3 gives 1.5 → 2, and L=0,H=1 gives 0.5 → 0. N stays
            ' within L..H, so the range shrinks on every pass.
            N = (L + H) / 2
            ' Column 0 must be sorted ascending under the same string comparison used here;
            ' otherwise existing codes can be missed.
            If MstKData(N, 0) = SinryoCode Then
                GetMstKRecNo = N
                Exit Function
            ElseIf MstKData(N, 0) < SinryoCode Then
                L = N + 1
            Else
                H = N - 1
            End If
        Loop
        GetMstKRecNo = 99999999
    End Function


    Function SyobyoKubunName(ByVal Kubun As String) As String
        ' Unlisted codes return "未対応" rather than raising an error.
        Select Case Kubun
            Case "01" : SyobyoKubunName = "傷病名（医療資源を最も投入した傷病名）"
            Case "02" : SyobyoKubunName = "副傷病名"
            Case "11" : SyobyoKubunName = "主傷病名"
            Case "21" : SyobyoKubunName = "入院の契機となった傷病名"
            Case "31" : SyobyoKubunName = "医療資源を２番目に投入した傷病名"
            Case "41" : SyobyoKubunName = "入院時併存傷病名（１）"
            Case "42" : SyobyoKubunName = "入院時併存傷病名（２）"
            Case "43" : SyobyoKubunName = "入院時併存傷病名（３）"
            Case "44" : SyobyoKubunName = "入院時併存傷病名（４）"
            Case "51" : SyobyoKubunName = "入院後発症傷病名（１）"
            Case "52" : SyobyoKubunName = "入院後発症傷病名（２）"
            Case "53" : SyobyoKubunName = "入院後発症傷病名（３）"
            Case "54" : SyobyoKubunName = "入院後発症傷病名（４）"
            Case Else : SyobyoKubunName = "未対応"
        End Select
    End Function


    ''' <summary>
    ''' No return type is declared, so the function returns Object. Codes "1" and "2" are not listed
    ''' and fall through to "未対応".
    ''' </summary>
    Function GaihakuName(ByVal GaihakuCode As String)
        Select Case GaihakuCode
            Case "0" : GaihakuName = "外泊、７日以内の再入院及び再転棟までの日等以外"
            Case "3" : GaihakuName = "地域包括ケア病棟入院料の病棟への転棟期間"
            Case "4" : GaihakuName = "地域包括ケア入院医療管理料の病室への転室期間"
            Case "5" : GaihakuName = "地域包括ケア病棟入院料の病棟の転棟日かつ外泊"
            Case "6" : GaihakuName = "地域包括ケア入院医療管理料の病室の転室日かつ外泊"
            Case "7" : GaihakuName = "７日以内の再転棟までの日"
            Case "8" : GaihakuName = "７日以内の再入院までの日"
            Case "9" : GaihakuName = "外泊"
            Case Else : GaihakuName = "未対応"
        End Select
    End Function
End Module
