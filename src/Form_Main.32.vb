' Prepares one chart-data line for the receipt totals. BeforeCalc sets the burden flags through
' HutanCheck20 or HutanCheck18, depending on column 13 of the displayed receipt's RezeptInfo row.
' It then tallies addition totals and adds points times count into the CheckTensu slots whose
' CheckTensuFlag is set. Finally it hands the line to TGCalc or TNCalc. The burden check must run
' first, because the totals read the flags it sets.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "カルテデータのチェック＆編集"

    Private Sub BeforeCalc(ByVal SType As String, ByVal MstRec As Integer, ByVal Sinku As String, ByVal HutanKubun As String, ByVal SuuRyo As String, ByVal Tensu As String, ByVal Kaisu As String)

        '負担区分のチェック
        If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 42004 Then
            HutanCheck20(HutanKubun)
        Else
            HutanCheck18(HutanKubun)
        End If

        '加算チェック用
        If SType = "SI" Then
            If Sinku = "90" Then
                ' Characters 2 to 4 of master column 8 are read as a number, so "1210" gives 210,
                ' which falls in the 200–299 range for initial or revisit items.
                Dim sA As Integer = CInt(Mid(MstSData(MstRec, 8), 2, 3))
                If sA >= 200 And sA <= 299 Then '初再診
                    For i As Integer = 0 To 4
                        ' The item's master column 6 value is added to all five KasanNow slots.
                        KasanNow(i) += CInt(MstSData(MstRec, 6))
                    Next
                End If
                ' For section 90 this exit comes after the KasanNow tally, so that tally still
                ' happens while the totals and the data step are skipped.
                If Not IsNumeric(Tensu) Or Not IsNumeric(Kaisu) Then
                    Exit Sub
                End If
            ElseIf Sinku = "92" Then
                If Not IsNumeric(Tensu) Or Not IsNumeric(Kaisu) Then
                    Exit Sub
                End If
            End If
        End If

        ' Blank points or count are zero for the totals and for both calculations.
        If Tensu = "" Then
            Tensu = "0"
        End If
        If Kaisu = "" Then
            Kaisu = "0"
        End If

        '振替チェック
        Select Case Sinku
            ' Section 97 adds nothing to CheckTensu, but it still reaches TGCalc or TNCalc below.
            Case "97"
            Case Else
                ' With points "30" and count "2", each flagged slot gains 60.
                If CheckTensuFlag(0) = True And Tensu <> "" Then CheckTensu(0) += CInt(Tensu) * CInt(Kaisu)
                If CheckTensuFlag(1) = True And Tensu <> "" Then CheckTensu(1) += CInt(Tensu) * CInt(Kaisu)
                If CheckTensuFlag(2) = True And Tensu <> "" Then CheckTensu(2) += CInt(Tensu) * CInt(Kaisu)
                If CheckTensuFlag(3) = True And Tensu <> "" Then CheckTensu(3) += CInt(Tensu) * CInt(Kaisu)
                If CheckTensuFlag(4) = True And Tensu <> "" Then CheckTensu(4) += CInt(Tensu) * CInt(Kaisu)
        End Select

        'データの追加
        If RezeptInfo(DispRezeptNo - 1, 1) = "9" Then '電カルはテーブルに追加
            TGCalc(SType, MstRec, CInt(Sinku), HutanKubun, SuuRyo, CInt(Tensu), CInt(Kaisu))
            Exit Sub
        End If
        TNCalc(SType, MstRec, CInt(Sinku), HutanKubun, SuuRyo, CInt(Tensu), CInt(Kaisu))
    End Sub

    ''' <summary>
    ''' Each burden code sets Hutan slots 0 to 2.
    ''' </summary>
    Private Sub HutanCheck18(ByVal HutanKubun As String)
        Dim HoBuf As String

        Select Case Trim(HutanKubun)
            Case "1"
                Hutan(0) = True : Hutan(1) = False : Hutan(2) = False
            Case "2"
                Hutan(0) = True : Hutan(1) = True : Hutan(2) = False
            Case "3"
                ' For code 3, a "3" as the second character of RezeptInfo column 17 turns on slot
                ' 1 instead of slot 2.
                If Mid(RezeptInfo(DispRezeptNo - 1, 17), 2, 1) = "3" Then
                    Hutan(0) = True : Hutan(1) = True : Hutan(2) = False
                Else
                    Hutan(0) = True : Hutan(1) = False : Hutan(2) = True
                End If
            Case "4"
                Hutan(0) = True : Hutan(1) = True : Hutan(2) = True
            Case "5"
                Hutan(0) = False : Hutan(1) = True : Hutan(2) = False
            Case "6"
                Hutan(0) = False : Hutan(1) = False : Hutan(2) = True
            Case "7"
                Hutan(0) = False : Hutan(1) = True : Hutan(2) = True
            Case "8"
                Hutan(0) = True : Hutan(1) = False : Hutan(2) = True
            Case "A"
                If Mid(RezeptInfo(DispRezeptNo - 1, 17), 2, 1) = "3" Then
                    Hutan(0) = True : Hutan(1) = True : Hutan(2) = True
                Else
                    Hutan(0) = True : Hutan(1) = True : Hutan(2) = True
                End If
            Case "D"
                Hutan(0) = False : Hutan(1) = True : Hutan(2) = True
            Case "F"
                Hutan(0) = False : Hutan(1) = False : Hutan(2) = True
            Case Else
                ' For an unknown code, Hutan keeps the previous line's values, and those values
                ' are still copied below.
                MsgBox("負担区分に使用できないコードが記録されています" & vbCrLf & _
                ("エラーコード：" & HutanKubun), vbCritical, "レセプト表示")
        End Select
        ' The flags are copied before the form-based overrides, so CheckTensu follows the code
        ' mapping, while only Hutan receives the overrides.
        CheckTensuFlag(0) = Hutan(0)
        CheckTensuFlag(1) = Hutan(1)
        CheckTensuFlag(2) = Hutan(2)
        ' Slots 3 and 4 stay off on this path, so they never accumulate.
        CheckTensuFlag(3) = False
        CheckTensuFlag(4) = False
        If lblHokenNo.Text = "" Then
            If lblKouhi1No.Text <> "" And lblKouhi2No.Text = "" Then
                '公費が一つの時
                Hutan(0) = True : Hutan(1) = False : Hutan(2) = False
            ElseIf lblKouhi1No.Text <> "" And lblKouhi2No.Text <> "" Then
                '公費二つの時
                If lblK1SeikyuTen.Text = lblK2SeikyuTen.Text Then
                    Hutan(0) = True : Hutan(1) = False : Hutan(2) = False
                End If
            End If
        End If

        ' When all three labels are blank they compare equal, so slots 1 and 2 are cleared.
        If lblHOSeikyuTen.Text = lblK1SeikyuTen.Text And lblHOSeikyuTen.Text = lblK2SeikyuTen.Text Then
            Hutan(1) = False : Hutan(2) = False
        ElseIf lblHOSeikyuTen.Text = lblK1SeikyuTen.Text And lblK2SeikyuTen.Text = "" Then
            Hutan(1) = False
        End If
        If lblKouhi2No.Text <> "" Then
            ' This applies when the second public number starts with "12" and column 13 is at
            ' least 41804.
            If Mid(lblKouhi2No.Text, 1, 2) = "12" AndAlso CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 41804 Then
                '重度公費は後期高齢優先、後期高齢の場合は負担金なし
                HoBuf = Mid(lblKouhi1No.Text, 1, 2)
                If HoBuf = "15" Or HoBuf = "16" Or HoBuf = "21" Then
                    Hutan(0) = True
                    Hutan(2) = False
                End If
            End If
        End If
        ' Slots 3 and 4 are always cleared here.
        Hutan(3) = False : Hutan(4) = False '後で使うので予約

    End Sub

#End Region

End Class
