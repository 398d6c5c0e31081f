' TGCalc folds one entry into running totals held in fields of Form_Main. It picks the bucket from
' the Sinku code, the entry type in SType and, for some codes, the master row at MstRec. Each
' chosen bucket is a five-slot array that gains Kaisu * Tensu in every slot whose Hutan flag is
' True, and many buckets also add Kaisu to a Kai or Tan count. Several buckets also remember the
' first nonzero Tensu seen and clear a matching Disp flag when a later entry brings a different
' one. Nothing is reset here, so totals keep growing across calls until other code clears them.
Option Strict Off
Option Explicit On
Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SType steers each branch: "SI" entries read MstSData at MstRec, "TO" entries read MstTData
    ''' at MstRec under Sinku 70, and "IY" matters only for the counts under 31 to 33. A Sinku value
    ''' not listed below leaves every field unchanged. Under Visual Basic's default checked
    ''' arithmetic, a Kaisu * Tensu product or running sum beyond Integer range raises
    ''' OverflowException partway through a slot loop, after the earlier slots were already updated.
    ''' </summary>
    Private Sub TGCalc(ByVal SType As String, ByVal MstRec As Integer, ByVal Sinku As Integer, ByVal HutanKubun As String, ByVal SuuRyo As String, ByVal Tensu As Integer, ByVal Kaisu As Integer)

        ' BTen stays 0 for any SType other than "SI", so a Sinku 12 entry of another type matches
        ' none of the inner cases and adds nothing.
        Dim BTen As Integer = 0

        If SType = "SI" Then
            ' Column 4 of the master row goes through CInt, so a blank or non-numeric value there
            ' throws before any total changes.
            BTen = CInt(MstSData(MstRec, 4))
        End If

        Dim ii As Integer = 0
        Select Case Sinku
            Case 11
                G110Kai = G110Kai + Kaisu
                ' Hutan is read at indices 0 to 4 in every branch, so it and every TenKei array
                ' need at least five elements. Example: Kaisu 3, Tensu 45 and Hutan True only at 0
                ' and 2 add 135 to G110TenKei(0) and G110TenKei(2), and 3 to G110Kai.
                For ii = 0 To 4
                    If Hutan(ii) = True Then
                        G110TenKei(ii) = G110TenKei(ii) + (Kaisu * Tensu)
                    End If
                Next

            Case 12
                ' Only master values 120, 122, 123, 124 and 125 are tallied here; any other BTen
                ' falls through with no change.
                Select Case BTen
                    Case 120
                        ' G120Ten uses 0 to mean not yet seen. The first nonzero Tensu is stored,
                        ' and a later different one clears DispG120Ten without replacing the
                        ' stored value. Example: calls with 50, 50, 60 leave G120Ten at 50 and
                        ' DispG120Ten False. A Tensu of 0 is never kept, so the next call stores
                        ' its own value instead. The same pattern repeats for every Ten and Disp
                        ' pair below.
                        If G120Ten = 0 Then
                            G120Ten = Tensu
                        ElseIf G120Ten <> Tensu Then
                            DispG120Ten = False
                        End If
                        G120Kai = G120Kai + Kaisu
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G120TenKei(ii) = G120TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    Case 122
                        If G122Ten = 0 Then
                            G122Ten = Tensu
                        ElseIf G122Ten <> Tensu Then
                            DispG122Ten = False
                        End If
                        G122Kai = G122Kai + Kaisu
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G122TenKei(ii) = G122TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    Case 123
                        If G123Ten = 0 Then
                            G123Ten = Tensu
                        ElseIf G123Ten <> Tensu Then
                            DispG123Ten = False
                        End If
                        G123Kai = G123Kai + Kaisu
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G123TenKei(ii) = G123TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    Case 124
                        If G124Ten = 0 Then
                            G124Ten = Tensu
                        ElseIf G124Ten <> Tensu Then
                            DispG124Ten = False
                        End If
                        G124Kai = G124Kai + Kaisu
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G124TenKei(ii) = G124TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    Case 125
                        If G125Ten = 0 Then
                            G125Ten = Tensu
                        ElseIf G125Ten <> Tensu Then
                            DispG125Ten = False
                        End If
                        G125Kai = G125Kai + Kaisu
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G125TenKei(ii) = G125TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                End Select

            ' Code 13 keeps only the per-slot sums, with no count and no first-value check.
            Case 13
                For ii = 0 To 4
                    If Hutan(ii) = True Then
                        G130TenKei(ii) = G130TenKei(ii) + (Kaisu * Tensu)
                    End If
                Next

            Case 14
                ' Entries that are not "SI" all land in G146TenKei, while "SI" entries are sorted
                ' by master column 0 and by words in the name in column 1.
                If SType = "SI" Then
                    ' The tests run in order and the first match wins. Two fixed codes go to G140,
                    ' then names containing 往診 (house call) with 夜間 (night) go to G142, then 往診
                    ' with 緊急 (emergency) or 深夜 (late night) go to G143, then one more fixed code
                    ' goes to G144. A name holding both 夜間 and 深夜 therefore counts under G142, and
                    ' the G144 code is reached only when its name fails both name tests.
                    If MstSData(MstRec, 0) = "114000110" Or MstSData(MstRec, 0) = "114001610" Then
                        If G140Ten = 0 Then
                            G140Ten = Tensu
                        ElseIf G140Ten <> Tensu Then
                            DispG140Ten = False
                        End If
                        G140Kai = G140Kai + Kaisu
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G140TenKei(ii) = G140TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    ElseIf InStr(MstSData(MstRec, 1), "往診") >= 1 And InStr(MstSData(MstRec, 1), "夜間") >= 1 Then
                        If G142Ten = 0 Then
                            G142Ten = Tensu
                        ElseIf G142Ten <> Tensu Then
                            DispG142Ten = False
                        End If
                        G142Kai = G142Kai + Kaisu
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G142TenKei(ii) = G142TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    ElseIf InStr(MstSData(MstRec, 1), "往診") >= 1 And (InStr(MstSData(MstRec, 1), "緊急") >= 1 Or InStr(MstSData(MstRec, 1), "深夜") >= 1) Then
                        If G143Ten = 0 Then
                            G143Ten = Tensu
                        ElseIf G143Ten <> Tensu Then
                            DispG143Ten = False
                        End If
                        G143Kai = G143Kai + Kaisu
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G143TenKei(ii) = G143TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    ElseIf MstSData(MstRec, 0) = "114001110" Then
                        If G144Ten = 0 Then
                            G144Ten = Tensu
                        ElseIf G144Ten <> Tensu Then
                            DispG144Ten = False
                        End If
                        G144Kai = G144Kai + Kaisu
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G144TenKei(ii) = G144TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    Else
                        ' The fallback bucket for "SI" rows records only slot sums, with no count
                        ' and no first-value check.
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G145TenKei(ii) = G145TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    End If
                Else
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G146TenKei(ii) = G146TenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                End If

            Case 21
                ' For codes 21 and 23, "SI" entries go to the C-suffixed fields with first-value
                ' tracking and a Kai count. Other types go to the plain fields and count into Tan
                ' instead.
                If SType = "SI" Then
                    If G210CTen = 0 Then
                        G210CTen = Tensu
                    ElseIf G210CTen <> Tensu Then
                        DispG210CTen = False
                    End If
                    G210CKai = G210CKai + Kaisu
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G210CTenKei(ii) = G210CTenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                Else
                    G210Tan = G210Tan + Kaisu
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G210TenKei(ii) = G210TenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                End If

            Case 22
                ' Code 22 counts into G220Tan and sums for every SType alike.
                G220Tan = G220Tan + Kaisu
                For ii = 0 To 4
                    If Hutan(ii) = True Then
                        G220TenKei(ii) = G220TenKei(ii) + (Kaisu * Tensu)
                    End If
                Next

            Case 23
                If SType = "SI" Then
                    If G230CTen = 0 Then
                        G230CTen = Tensu
                    ElseIf G230CTen <> Tensu Then
                        DispG230CTen = False
                    End If
                    G230CKai = G230CKai + Kaisu
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G230CTenKei(ii) = G230CTenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                Else
                    G230Tan = G230Tan + Kaisu
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G230TenKei(ii) = G230TenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                End If

            Case 25
                ' The first-value check here runs for every SType and is not limited to "SI".
                If G250Ten = 0 Then
                    G250Ten = Tensu
                ElseIf G250Ten <> Tensu Then
                    DispG250Ten = False
                End If
                ' The count skips master rows whose name contains 加算 (addition). Their Kaisu *
                ' Tensu is still summed, and their Tensu has already taken part in the G250Ten
                ' check above.
                If InStr(MstSData(MstRec, 1), "加算") = 0 Then
                    G250Kai = G250Kai + Kaisu
                End If
                For ii = 0 To 4
                    If Hutan(ii) = True Then
                        G250TenKei(ii) = G250TenKei(ii) + (Kaisu * Tensu)
                    End If
                Next

            Case 26
                ' Code 26 counts and sums for every SType without a first-value check.
                G260Kai = G260Kai + Kaisu
                For ii = 0 To 4
                    If Hutan(ii) = True Then
                        G260TenKei(ii) = G260TenKei(ii) + (Kaisu * Tensu)
                    End If
                Next

            Case 27
                ' Code 27 keeps only the slot sums.
                For ii = 0 To 4
                    If Hutan(ii) = True Then
                        G270TenKei(ii) = G270TenKei(ii) + (Kaisu * Tensu)
                    End If
                Next

            Case 28
                ' Codes 28 and 39 only show a notice that the category is unsupported and add
                ' nothing. For "SI" entries the notice also names the skipped master code and
                ' text. The box is modal, so processing waits until each notice is dismissed.
                If SType = "SI" Then
                    MsgBox("診療識別 28 その他 は未対応です。以下の内容の処理をスキップします。" & MstSData(MstRec, 0) & " " & MstSData(MstRec, 1), MsgBoxStyle.Information)
                Else
                    MsgBox("診療識別 28 その他 は未対応です。")
                End If

            Case 31
                ' For codes 31 to 33 every entry adds to the slot sums, but only "IY" entries
                ' raise the count.
                If SType = "IY" Then
                    G311Kai = G311Kai + Kaisu
                End If
                For ii = 0 To 4
                    If Hutan(ii) = True Then
                        G311TenKei(ii) = G311TenKei(ii) + (Kaisu * Tensu)
                    End If
                Next

            Case 32
                If SType = "IY" Then
                    G321Kai = G321Kai + Kaisu
                End If
                For ii = 0 To 4
                    If Hutan(ii) = True Then
                        G321TenKei(ii) = G321TenKei(ii) + (Kaisu * Tensu)
                    End If
                Next

            Case 33
                If SType = "IY" Then
                    G331Kai = G331Kai + Kaisu
                End If
                For ii = 0 To 4
                    If Hutan(ii) = True Then
                        G331TenKei(ii) = G331TenKei(ii) + (Kaisu * Tensu)
                    End If
                Next

            Case 39
                ' As with code 28, nothing is tallied for code 39 whatever the SType.
                If SType = "SI" Then
                    MsgBox("診療識別 39 薬剤料減点 は未対応です。以下の内容の処理をスキップします。" & MstSData(MstRec, 0) & " " & MstSData(MstRec, 1), MsgBoxStyle.Information)
                Else
                    MsgBox("診療識別 39 薬剤料減点 は未対応です。")
                End If

            Case 40
                ' Codes 40, 50/54, 60 and 70 split by type. "SI" entries add to the count and the
                ' plain TenKei array, while other types add only to the Y-suffixed array.
                If SType = "SI" Then
                    G400Kai = G400Kai + Kaisu
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G400TenKei(ii) = G400TenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                Else
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G400YTenKei(ii) = G400YTenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                End If

            ' Codes 50 and 54 share the same fields, so their amounts cannot be told apart
            ' afterwards.
            Case 50, 54
                If SType = "SI" Then
                    G500Kai = G500Kai + Kaisu
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G500TenKei(ii) = G500TenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                Else
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G500YTenKei(ii) = G500YTenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                End If

            Case 60
                If SType = "SI" Then
                    G600Kai = G600Kai + Kaisu
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G600TenKei(ii) = G600TenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                Else
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G600YTenKei(ii) = G600YTenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                End If

            Case 70
                If SType = "SI" Then
                    G700Kai = G700Kai + Kaisu
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G700TenKei(ii) = G700TenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                ElseIf SType = "TO" Then
                    ' "TO" entries read column 3 of MstTData rather than MstSData. A value of 枚 (a
                    ' counter for sheets) sends the amount to G700TenKei alongside "SI" entries
                    ' but leaves G700Kai unchanged. Any other value goes to G700YTenKei.
                    If MstTData(MstRec, 3) = "枚" Then
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G700TenKei(ii) = G700TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    Else
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G700YTenKei(ii) = G700YTenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    End If
                Else
                    ' Types other than "SI" and "TO" go straight to G700YTenKei with no master
                    ' lookup.
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G700YTenKei(ii) = G700YTenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                End If

            Case 80
                If SType = "SI" Then
                    ' For "SI", names containing 処方せん (prescription) go to the G800S fields and
                    ' all other names go to G800TenKei. Other types go to G800YTenKei.
                    If InStr(MstSData(MstRec, 1), "処方せん") >= 1 Then
                        ' As with code 25, names containing 加算 still add to G800STenKei but are
                        ' left out of G800SKai.
                        If InStr(MstSData(MstRec, 1), "加算") = 0 Then
                            G800SKai = G800SKai + Kaisu
                        End If
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G800STenKei(ii) = G800STenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    Else
                        For ii = 0 To 4
                            If Hutan(ii) = True Then
                                G800TenKei(ii) = G800TenKei(ii) + (Kaisu * Tensu)
                            End If
                        Next
                    End If
                Else
                    ' Entries that are not "SI" skip the name tests entirely and only add to the
                    ' Y-suffixed sums.
                    For ii = 0 To 4
                        If Hutan(ii) = True Then
                            G800YTenKei(ii) = G800YTenKei(ii) + (Kaisu * Tensu)
                        End If
                    Next
                End If

        End Select

    End Sub

End Class
