' Fills two disease-name list views, lsvSyobyo and lsvTSyobyo, with one row per DispSY call, and
' tracks runs of a section code. DispSY builds a display name from a comma-separated disease
' record, using master lookups, a modifier, a note and a main-disease mark. It adds matching rows
' to both views, then colours them and reports findings through ErrMsgOut according to
' module-level check settings. Later colour assignments overwrite earlier ones, so pink from a
' check replaces blue or green. SikibetuCheck keeps SyukeiCode and SyukeiCodeNo as running state
' shared across calls and calls TekiyoSikiri when the code changes.
Imports ERezept2.ModuleMain
Imports ERezept2.ModuleCode
Imports ERezept2.ModuleTools

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fields used after quotes are stripped: 1 code, 2 start date, 3 passed to TenkiNameIka, 4
    ''' modifier code, 5 free-text name, 6 main flag, 7 optional note. Indexes 1 to 6 are read
    ''' without a bounds check, so a record needs at least seven fields. RecNo is used only to index
    ''' FilterData.
    ''' </summary>
    Private Sub DispSY(ByVal ProStr As String, ByVal RecNo As Integer)

        ' Quotes are removed before splitting, so a quoted field that contains a comma is split
        ' into separate fields.
        Dim SyobyoData() As String = Split(Replace(ProStr, """", ""), ",")
        Dim WkSyobyoName As String
        Dim SyobyoCode As Integer
        Dim SyusyokuCode As String
        ' Set when the name, or the modifier text if there is one, contains 疑い. It drives the
        ' counter below and the check for suspected names left in place.
        Dim Sirusi As Boolean = False

        '傷病コードから傷病名を引き出し

        If SyobyoData(1) <> "0000999" Then
            ' Any return value other than &H5F5E0FF is used as a row index into MstBData, and
            ' column 1 of that row gives the name.
            SyobyoCode = GetSyobyoName(SyobyoData(1))
            If SyobyoCode <> &H5F5E0FF Then
                WkSyobyoName = MstBData(SyobyoCode, 1)
            Else
                ' Shows the unknown code inside full-width brackets after ？; the code-error check
                ' further down looks for this ？.
                WkSyobyoName = "？（" & SyobyoData(1) & "）"
            End If
        Else
            ' For code 0000999 no master lookup is done, and the name is taken as-is from field 5.
            WkSyobyoName = SyobyoData(5)
        End If

        '修飾語があれば加える

        If SyobyoData(4) <> "" Then
            SyusyokuCode = GetSyusyokuName(SyobyoData(4))
            ' Commas in the text returned by GetSyusyokuName are replaced by the disease name, so
            ' each comma marks where the name goes. For example, "X,Y" with name "N" becomes
            ' "XNY". The row number is Count+1 because the row has not yet been added; for the
            ' fourth row this gives "( 4) " if SpaceStr pads to width 2.
            WkSyobyoName = "(" & SpaceStr(CStr(lsvSyobyo.Items.Count + 1), 2) & ") " & Replace(SyusyokuCode, ",", WkSyobyoName)
            ' With a modifier, only the modifier text is searched for 疑い, not the base name.
            If InStr(SyusyokuCode, "疑い") <> 0 Then Sirusi = True
        Else

            WkSyobyoName = "(" & SpaceStr(CStr(lsvSyobyo.Items.Count + 1), 2) & ") " & WkSyobyoName
            If InStr(WkSyobyoName, "疑い") <> 0 Then Sirusi = True
        End If

        '傷病バックカウント加算
        If CheckSyobyo9SOFlag = 1 Then
            ' When CheckSyobyo9SOFlag is 1, every row is counted. Otherwise rows marked as
            ' suspected are skipped.
            ErrorCheckSyobyoCnt += 1
        Else
            If Sirusi = False Then
                ErrorCheckSyobyoCnt += 1
            End If
        End If


        'レセ摘要があれば加える
        If UBound(SyobyoData) >= 7 Then
            ' A blank or whitespace-only note is ignored. Otherwise it is appended after a
            ' full-width space.
            If Trim(SyobyoData(7)) <> "" Then
                WkSyobyoName = WkSyobyoName & "　" & Trim(SyobyoData(7))
            End If
        End If

        If SyobyoData(6) = "01" Then

            WkSyobyoName = WkSyobyoName & " (主)"

        End If

        ' The raw code becomes the row's first column. Columns 1 to 3 then hold the built name,
        ' the numbered start date and the TenkiNameIka text.
        Dim lvl As New ListViewItem(SyobyoData(1))
        lsvSyobyo.Items.Add(lvl)
        lvl.SubItems.Add(WkSyobyoName)

        ' The view now contains the new row, so Count equals the row number used for the name
        ' prefix above.
        lvl.SubItems.Add("(" & SpaceStr(CStr(lsvSyobyo.Items.Count), 2) & ") " & Nengappi(SEItoWA(SyobyoData(2)), 3))
        lvl.SubItems.Add(TenkiNameIka(SyobyoData(3)))

        Dim lvl2 As New ListViewItem(SyobyoData(1))
        lsvTSyobyo.Items.Add(lvl2)
        ' The second view receives the subitems of the row just added, so both views show the same
        ' text.
        lvl2.SubItems.Add(lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).SubItems(1))
        lvl2.SubItems.Add(lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).SubItems(2))
        lvl2.SubItems.Add(lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).SubItems(3))

        '特殊傷病名（慢性腎不全）対応
        If SpecialStillSyobyoCode = 1 Then
            Select Case SyobyoData(1)
                Case "0000999"
                    ' Blue is applied first so that the green and pink assignments below can
                    ' overwrite it.
                    lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.PowderBlue
                    lsvTSyobyo.Items(lsvTSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.PowderBlue
            End Select
        End If

        '追加-1-ここから
        'ためよみ完了時の処理
        If btnReleaseFilterSet.Enabled = True Then

            '完了の状態を反映
            Select Case FilterData(RecNo, 0)
                Case "1"
                    ' Green is applied only while btnReleaseFilterSet is enabled and the record's
                    ' first FilterData column is "1".
                    lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGreen
                    lsvTSyobyo.Items(lsvTSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.LightGreen

            End Select

        End If
        '追加-1-ここまで

        If CheckFlag = 1 Then

            'コード誤り

            If InStr(WkSyobyoName, "？") >= 1 And CheckCode = 1 Then

                ' The test also matches a ？ that comes from the free-text name, the modifier or
                ' the note, not only from the unknown-code text.
                lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                lsvTSyobyo.Items(lsvTSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                ErrMsgOut("コード誤り", "傷病名", "", SpaceStr(CStr(lsvSyobyo.Items.Count), 2), "マスタにない(" & SyobyoData(1) & ")")

            End If

            '疑い病名消し忘れ

            If Sirusi = True And CheckSyobyo5 = 1 Then

                ' NenGetuMinusCalc is applied to column 13 of the current receipt and the
                ' configured month count, and the result is compared with the first five
                ' characters of the converted start date. Both sides pass through CInt, so they
                ' must share the same numeric layout. The check fires only when the start date is
                ' not later than the shifted value.
                If CInt(NenGetuMinusCalc(RezeptInfo(DispRezeptNo - 1, 13), CheckSyobyo5Month)) >= CInt(Mid(SEItoWA(SyobyoData(2)), 1, 5)) Then

                    ' When Tenki is 0, every old suspected name is flagged. When it is 1, only
                    ' rows whose raw field 3 equals "1" are flagged.
                    If (CheckSyobyo5Tenki = 0) Or (CheckSyobyo5Tenki = 1 And SyobyoData(3) = "1") Then
                        lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                        lsvTSyobyo.Items(lsvTSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                        ErrMsgOut("要確認", "傷病名", "", SpaceStr(CStr(lsvSyobyo.Items.Count), 2), "疑い病名消し忘れの可能性(" & WkSyobyoName & ")(診療開始日:" & Nengappi(SEItoWA(SyobyoData(2)), 5) & ")")

                    End If
                End If

            End If

            '追加-2-ここから

            '新設:指定した病名が残っていることをチェックする文字列
            If CheckSyobyo6 = 1 And Trim(CheckSyobyo6Str) <> "" Then
                If CInt(NenGetuMinusCalc(RezeptInfo(DispRezeptNo - 1, 13), CheckSyobyo6Month)) >= CInt(Mid(SEItoWA(SyobyoData(2)), 1, 5)) Then
                    ' Split without a delimiter splits on spaces, so the setting is a
                    ' space-separated keyword list in which any one keyword can match.
                    Dim SirusiLine() As String = Split(CheckSyobyo6Str)
                    Dim SirusiMatch As Boolean = False

                    'OR条件分判定
                    For SirusiCnt As Integer = 0 To UBound(SirusiLine)
                        ' Once a keyword has matched, the remaining keywords are skipped.
                        If SirusiMatch = False Then
                            If InStr(WkSyobyoName, SirusiLine(SirusiCnt)) <> 0 Then
                                '見つけた場合
                                If Trim(CheckSyobyo6NotStr) <> "" Then

                                    'その見つけたものが除外する項目ではないか
                                    Dim SirusiNotLine() As String = Split(CheckSyobyo6NotStr)
                                    Dim SirusiNotCnt As Integer = 0
                                    Dim SirusiNotMatch As Boolean = True
                                    ' The loop stops at the first exclusion word found in the
                                    ' name.
                                    Do While SirusiNotMatch = True And SirusiNotCnt <= UBound(SirusiNotLine)
                                        If InStr(WkSyobyoName, SirusiNotLine(SirusiNotCnt)) <> 0 Then
                                            SirusiNotMatch = False
                                        End If
                                        SirusiNotCnt += 1
                                    Loop

                                    '該当しない場合は以後発生してもよし
                                    '該当する（かつ除外文字は該当しない）場合
                                    If SirusiNotMatch = False Then
                                        ' Exclusion words are searched in the whole name, so once
                                        ' one is present every keyword is rejected. With keywords
                                        ' "A B", exclusion "C" and name "AB C", no flag is raised;
                                        ' with name "AB", a flag is raised.
                                        SirusiMatch = False
                                    Else
                                        SirusiMatch = True
                                    End If
                                Else
                                    SirusiMatch = True
                                End If
                            End If
                        End If
                    Next SirusiCnt

                    If SirusiMatch = True Then
                        ' Unlike the suspected-name check, this Tenki test looks at the displayed
                        ' TenkiNameIka text being empty, not at the raw field.
                        If (CheckSyobyo6Tenki = 0) Or (CheckSyobyo6Tenki = 1 And lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).SubItems(3).Text = "") Then
                            lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                            lsvTSyobyo.Items(lsvTSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                            ErrMsgOut("要確認", "傷病名", "", SpaceStr(CStr(lsvSyobyo.Items.Count), 2), "病名消し忘れの可能性(" & WkSyobyoName & ")(診療開始日:" & Nengappi(SEItoWA(SyobyoData(2)), 5) & ")")

                        End If

                    End If
                End If
            End If

            '指定した病名が残っていることをチェックする文字列（引き続き）
            If CheckSyobyo7 = 1 And Trim(CheckSyobyo7Str) <> "" Then
                ' Same logic as the previous block but with the setting-7 values. Each block
                ' reports on its own, so one row can produce the same message more than once.
                If CInt(NenGetuMinusCalc(RezeptInfo(DispRezeptNo - 1, 13), CheckSyobyo7Month)) >= CInt(Mid(SEItoWA(SyobyoData(2)), 1, 5)) Then
                    Dim SirusiLine() As String = Split(CheckSyobyo7Str)
                    Dim SirusiMatch As Boolean = False

                    'OR条件分判定
                    For SirusiCnt As Integer = 0 To UBound(SirusiLine)
                        If SirusiMatch = False Then
                            If InStr(WkSyobyoName, SirusiLine(SirusiCnt)) <> 0 Then
                                '見つけた場合
                                If Trim(CheckSyobyo7NotStr) <> "" Then

                                    'その見つけたものが除外する項目ではないか
                                    Dim SirusiNotLine() As String = Split(CheckSyobyo7NotStr)
                                    Dim SirusiNotCnt As Integer = 0
                                    Dim SirusiNotMatch As Boolean = True
                                    Do While SirusiNotMatch = True And SirusiNotCnt <= UBound(SirusiNotLine)
                                        If InStr(WkSyobyoName, SirusiNotLine(SirusiNotCnt)) <> 0 Then
                                            SirusiNotMatch = False
                                        End If
                                        SirusiNotCnt += 1
                                    Loop

                                    '該当しない場合は以後発生してもよし
                                    '該当する（かつ除外文字は該当しない）場合
                                    If SirusiNotMatch = False Then
                                        SirusiMatch = False
                                    Else
                                        SirusiMatch = True
                                    End If
                                Else
                                    SirusiMatch = True
                                End If
                            End If
                        End If
                    Next SirusiCnt

                    If SirusiMatch = True Then
                        If (CheckSyobyo7Tenki = 0) Or (CheckSyobyo7Tenki = 1 And lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).SubItems(3).Text = "") Then
                            lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                            lsvTSyobyo.Items(lsvTSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                            ErrMsgOut("要確認", "傷病名", "", SpaceStr(CStr(lsvSyobyo.Items.Count), 2), "病名消し忘れの可能性(" & WkSyobyoName & ")(診療開始日:" & Nengappi(SEItoWA(SyobyoData(2)), 5) & ")")

                        End If

                    End If
                End If
            End If

            '指定した病名が残っていることをチェックする文字列（引き続き２）
            If CheckSyobyo8 = 1 And Trim(CheckSyobyo8Str) <> "" Then

                ' Third copy of the keyword check, driven by the setting-8 values.
                If CInt(NenGetuMinusCalc(RezeptInfo(DispRezeptNo - 1, 13), CheckSyobyo8Month)) >= CInt(Mid(SEItoWA(SyobyoData(2)), 1, 5)) Then
                    Dim SirusiLine() As String = Split(CheckSyobyo8Str)
                    Dim SirusiMatch As Boolean = False

                    'OR条件分判定
                    For SirusiCnt As Integer = 0 To UBound(SirusiLine)
                        If SirusiMatch = False Then
                            If InStr(WkSyobyoName, SirusiLine(SirusiCnt)) <> 0 Then
                                '見つけた場合
                                If Trim(CheckSyobyo8NotStr) <> "" Then

                                    'その見つけたものが除外する項目ではないか
                                    Dim SirusiNotLine() As String = Split(CheckSyobyo8NotStr)
                                    Dim SirusiNotCnt As Integer = 0
                                    Dim SirusiNotMatch As Boolean = True
                                    Do While SirusiNotMatch = True And SirusiNotCnt <= UBound(SirusiNotLine)
                                        If InStr(WkSyobyoName, SirusiNotLine(SirusiNotCnt)) <> 0 Then
                                            SirusiNotMatch = False
                                        End If
                                        SirusiNotCnt += 1
                                    Loop

                                    '該当しない場合は以後発生してもよし
                                    '該当する（かつ除外文字は該当しない）場合
                                    If SirusiNotMatch = False Then
                                        SirusiMatch = False
                                    Else
                                        SirusiMatch = True
                                    End If
                                Else
                                    SirusiMatch = True
                                End If
                            End If
                        End If
                    Next SirusiCnt

                    If SirusiMatch = True Then
                        If (CheckSyobyo8Tenki = 0) Or (CheckSyobyo8Tenki = 1 And lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).SubItems(3).Text = "") Then
                            lsvSyobyo.Items(lsvSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                            lsvTSyobyo.Items(lsvTSyobyo.Items.Count - 1).BackColor = System.Drawing.Color.Pink
                            ErrMsgOut("要確認", "傷病名", "", SpaceStr(CStr(lsvSyobyo.Items.Count), 2), "病名消し忘れの可能性(" & WkSyobyoName & ")(診療開始日:" & Nengappi(SEItoWA(SyobyoData(2)), 5) & ")")

                        End If

                    End If
                End If
            End If

            '追加-2-ここまで

        End If

    End Sub

    ''' <summary>
    ''' Counts how many calls in a row carry the same section code. When the code changes, the count
    ''' restarts at 1 and TekiyoSikiri is called.
    ''' </summary>
    Private Sub SikibetuCheck(ByVal Sinku As String)

        ' An empty code leaves the state untouched.
        If Sinku <> "" Then
            If SyukeiCode = "" Then
                ' The first code seen starts a run without calling TekiyoSikiri.
                SyukeiCode = Sinku
                SyukeiCodeNo = 1
            Else
                If SyukeiCode = Sinku Then
                    SyukeiCodeNo += 1
                Else
                    ' Codes that differ as text but are equal as numbers, such as "01" and "1",
                    ' change neither the count nor the stored code. A code that CInt cannot
                    ' convert raises InvalidCastException.
                    If CInt(Sinku) <> CInt(SyukeiCode) Then
                        SyukeiCode = Sinku
                        SyukeiCodeNo = 1
                        TekiyoSikiri()
                    End If
                End If
            End If
        End If

    End Sub

End Class
