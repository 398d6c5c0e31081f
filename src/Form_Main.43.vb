' Writes one CSV row for each detail entry of every loaded Rezept by driving the form's own
' display. For each entry it calls GetMeisai, steps through the cmbDispMeisai items, and builds a
' row from RezeptInfo columns, label text and form-level fields. The displayed entry number and
' detail index are saved first and restored through GetMeisai on both the success path and the
' error path. GetWariai fills the shared KyuWari field from the current entry's RezeptInfo columns
' when it is empty, then returns it.
Option Strict Off
Option Explicit On



Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "

#End Region 

    Private Sub mnuFileRezeptListSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileRezeptListSave.Click
        Dim SaveFilePath As String
        Dim OldRezeptNo As Integer
        Dim OldMeisaiNo As Integer
        Dim FN As Integer
        Dim WriteRirekiText As String
        Dim KamokuName As String
        Dim stCount As Integer
        Dim ReturnCount As Integer
        Dim TenkenCount As Integer

        ' A zero count means there is nothing to export; it also keeps stsProcess.Maximum below
        ' from becoming -1.
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません。", MsgBoxStyle.Exclamation, "レセプトリスト保存")
            Exit Sub
        End If
        ' MemoGet runs before the confirmation, so it happens even if the user then declines.
        Call MemoGet()

        '保存してよいか確認する
        If MsgBox("レセプトリストの保存は全レセプトを表示するため時間がかかります。" & vbCrLf & "処理を中断することは出来ませんが、開始してもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "レセプトリスト保存") = MsgBoxResult.No Then Exit Sub

        '書き込むファイルを指定する
        SaveFilePath = ""
        With SaveFileDialog1
            .AddExtension = True
            .Filter = "カンマ区切り形式(*.csv)|*.csv"
            .FilterIndex = 0
            .InitialDirectory = SFD_RezeptListFolder
            .OverwritePrompt = True
            .FileName = ""
            .Title = "レセプトリストを保存するファイルを指定してください。"
            ' Cancelling leaves all form state untouched.
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            SaveFilePath = .FileName
        End With
        If Trim(SaveFilePath) = "" Then Exit Sub
        ' Only the last three characters of the lowercased, trimmed path are checked, so any name
        ' ending in "uke" is refused, with or without a dot.
        If Strings.Right(Trim(LCase(SaveFilePath)), 3) = "uke" Then
            MsgBox("ファイルの種類（拡張子）がＵＫＥのファイルには書き込めません。", MsgBoxStyle.Exclamation, "レセプトリスト保存")
            Exit Sub
        End If
        ' Keeps the folder with its trailing backslash for the next dialog, e.g.
        ' "C:\data\list.csv" gives "C:\data\"; with no backslash InStrRev returns 0 and the result
        ' is "".
        SFD_RezeptListFolder = Mid(SaveFilePath, 1, InStrRev(SaveFilePath, "\"))

        ' Saved because the loop changes the displayed entry and detail selection for every entry.
        OldRezeptNo = DispRezeptNo
        OldMeisaiNo = cmbDispMeisai.SelectedIndex

        FN = FreeFile()

        TenkenCount = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Reset to False on both the success and error paths.
            TenkenKekkaStop = True

            stsProcess.Minimum = 0
            stsProcess.Value = 0
            ' The progress value is the zero-based loop index, so the last entry reaches exactly
            ' Maximum.
            stsProcess.Maximum = RezeptMax - 1

            stsStatusStr.Text = "レセプトリストを保存中..."
            stsStatusBar.Refresh()

            FileOpen(FN, SaveFilePath, OpenMode.Output)

            ' The header's column order must match the field order built inside the loop; adding a
            ' column means changing both.
            WriteRirekiText = "社国,レセプト表示番号,レセプト区分,明細内容,カルテ番号,氏名,性別,生年月日,診療年月,診療科,入外,給付割合,保険,記号,番号,市町村,老人受,公費①,公受①,公費②,公受②,公費③,公受③,公費④,公受④,職務上事由,特記事項,診療実日数,公費①日数,公費②日数,公費③日数,公費④日数,保険請求点数,公費①請求点数,公費②請求点数,公費③請求点数,公費④請求点数,一部負担金,公費①一部負担金,公費②一部負担金,公費③一部負担金,公費④一部負担金,保険食事(回･日),保険食事請求(円),保険標準負担額,公費①食事(回･日),公費①食事請求(円),公費①標準負担額,公費②食事(回･日),公費②食事請求(円),公費②標準負担額,公費③食事(回･日),公費③食事請求(円),公費③標準負担額,公費④食事(回･日),公費④食事請求(円),公費④標準負担額,レセプト種別,負担額区分,公費①給付対象一部負担金,公費②給付対象一部負担金,公費③給付対象一部負担金,公費④給付対象一部負担金"
            PrintLine(FN, WriteRirekiText)

            ' RezeptInfo rows are zero-based while DispRezeptNo is one-based, hence stCount + 1.
            For stCount = 0 To RezeptMax - 1

                stsProcess.Value = stCount

                ReturnCount = 0

                txtDispRezeptNow.Text = stCount + 1
                DispRezeptNo = stCount + 1

                ' The row is built from labels and form-level fields read after this call, so it
                ' depends on GetMeisai having refreshed them for this entry.
                Call GetMeisai(DispRezeptNo, 0)

                KamokuName = ""

                ' CInt throws on a non-numeric column 13, which ends the export in the Catch
                ' block; older entries get a name only when column 14 is non-blank.
                If CInt(RezeptInfo(stCount, 13)) >= 42204 Then
                    '平成18年4月以後
                    KamokuName = MakeOutKamei(RezeptInfo(stCount, 36), RezeptInfo(stCount, 37), RezeptInfo(stCount, 38))
                ElseIf Trim(RezeptInfo(stCount, 14)) <> "" Then
                    KamokuName = Kamei(RezeptInfo(stCount, 14))
                End If

                ' Items.Count is re-read on every pass, and an entry whose combo has no items
                ' writes no row.
                While ReturnCount <= cmbDispMeisai.Items.Count - 1

                    ' Index 0 is not reassigned, so the first row uses the selection left after
                    ' GetMeisai.
                    If ReturnCount <> 0 Then cmbDispMeisai.SelectedIndex = ReturnCount

                    ' Column 10 equal to "1" gives 社保, anything else 国保. The first row puts the
                    ' combo text in the レセプト区分 column, and later rows shift it one column right
                    ' into 明細内容, so every row keeps the same column count.
                    If RezeptInfo(stCount, 10) = "1" Then
                        If ReturnCount = 0 Then
                            WriteRirekiText = "社保," & RezeptInfo(stCount, 0) & "," & cmbDispMeisai.SelectedItem & ",," & RezeptInfo(stCount, 5) & "," & RezeptInfo(stCount, 6) & ","
                        Else
                            WriteRirekiText = "社保," & RezeptInfo(stCount, 0) & ",," & cmbDispMeisai.SelectedItem & "," & RezeptInfo(stCount, 5) & "," & RezeptInfo(stCount, 6) & ","
                        End If
                    Else
                        If ReturnCount = 0 Then
                            WriteRirekiText = "国保," & RezeptInfo(stCount, 0) & "," & cmbDispMeisai.SelectedItem & ",," & RezeptInfo(stCount, 5) & "," & RezeptInfo(stCount, 6) & ","
                        Else
                            WriteRirekiText = "国保," & RezeptInfo(stCount, 0) & ",," & cmbDispMeisai.SelectedItem & "," & RezeptInfo(stCount, 5) & "," & RezeptInfo(stCount, 6) & ","
                        End If
                    End If

                    ' Column 15 equal to "0" writes 外来, anything else 入院. For older entries
                    ' KamokuName is written only when column 14 is numeric; otherwise that column
                    ' is left empty.
                    If RezeptInfo(stCount, 15) = "0" Then
                        If CInt(RezeptInfo(stCount, 13)) >= 42204 Then
                            WriteRirekiText = WriteRirekiText & RezeptInfo(stCount, 7) & "," & RezeptInfo(stCount, 8) & "," & RezeptInfo(stCount, 13) & "," & KamokuName & "," & "外来" & ","
                        Else
                            If RezeptInfo(stCount, 14) <> "" And IsNumeric(RezeptInfo(stCount, 14)) Then
                                WriteRirekiText = WriteRirekiText & RezeptInfo(stCount, 7) & "," & RezeptInfo(stCount, 8) & "," & RezeptInfo(stCount, 13) & "," & KamokuName & "," & "外来" & ","
                            Else
                                WriteRirekiText = WriteRirekiText & RezeptInfo(stCount, 7) & "," & RezeptInfo(stCount, 8) & "," & RezeptInfo(stCount, 13) & "," & "" & "," & "外来" & ","
                            End If
                        End If
                    Else
                        If CInt(RezeptInfo(stCount, 13)) >= 42204 Then
                            WriteRirekiText = WriteRirekiText & RezeptInfo(stCount, 7) & "," & RezeptInfo(stCount, 8) & "," & RezeptInfo(stCount, 13) & "," & KamokuName & "," & "入院" & ","
                        Else
                            If RezeptInfo(stCount, 14) <> "" And IsNumeric(RezeptInfo(stCount, 14)) Then
                                WriteRirekiText = WriteRirekiText & RezeptInfo(stCount, 7) & "," & RezeptInfo(stCount, 8) & "," & RezeptInfo(stCount, 13) & "," & KamokuName & "," & "入院" & ","
                            Else
                                WriteRirekiText = WriteRirekiText & RezeptInfo(stCount, 7) & "," & RezeptInfo(stCount, 8) & "," & RezeptInfo(stCount, 13) & "," & "" & "," & "入院" & ","
                            End If
                        End If
                    End If

                    ' KyuWari is read directly, not through GetWariai, so the row gets whatever
                    ' value was last assigned to it.
                    WriteRirekiText = WriteRirekiText & KyuWari & "," & lblHokenNo.Text & "," & lblHokenKigou.Text & "," & lblHokenBangou.Text & "," & lblRojinNo.Text & "," & lblRojinBangou.Text & ","
                    WriteRirekiText = WriteRirekiText & K1Hutanjya & "," & K1Jyukyusya & "," & K2Hutanjya & "," & K2Jyukyusya & "," & K3Hutanjya & "," & K3Jyukyusya & "," & K4Hutanjya & "," & K4Jyukyusya & ","
                    ' Line breaks are replaced with "::" so that each row stays on a single line.
                    WriteRirekiText = WriteRirekiText & Replace(lblJiyuu.Text, vbCrLf, "::") & "," & Replace(lblTokki.Text, vbCrLf, "::") & ","
                    ' StrConv Narrow turns full-width characters into half-width, e.g. "１２"
                    ' becomes "12"; the day count also drops its "日" suffix.
                    WriteRirekiText = WriteRirekiText & StrConv(Replace(lblSinryoHODay.Text, "日", ""), VbStrConv.Narrow) & "," & K1day & "," & K2day & "," & K3day & "," & K4day & "," & StrConv(lblHOSeikyuTen.Text, VbStrConv.Narrow) & "," & StrConv(lblK1SeikyuTen.Text, VbStrConv.Narrow) & "," & StrConv(lblK2SeikyuTen.Text, VbStrConv.Narrow) & "," & StrConv(lblK3SeikyuTen.Text, VbStrConv.Narrow) & "," & StrConv(lblK4SeikyuTen.Text, VbStrConv.Narrow) & ","
                    WriteRirekiText = WriteRirekiText & StrConv(lblHOHutanKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK1HutanKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK2HutanKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK3HutanKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK4HutanKin.Text, VbStrConv.Narrow) & ","
                    WriteRirekiText = WriteRirekiText & StrConv(lblHOSyokujiKai.Text, VbStrConv.Narrow) & "," & StrConv(lblHOSyokujiSeikyuKin.Text, VbStrConv.Narrow) & "," & StrConv(lblHOSyokujiHyojyun.Text, VbStrConv.Narrow) & ","
                    WriteRirekiText = WriteRirekiText & StrConv(lblK1SyokujiKai.Text, VbStrConv.Narrow) & "," & StrConv(lblK1SyokujiSeikyuKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK1SyokujiHyojyun.Text, VbStrConv.Narrow) & ","
                    WriteRirekiText = WriteRirekiText & StrConv(lblK2SyokujiKai.Text, VbStrConv.Narrow) & "," & StrConv(lblK2SyokujiSeikyuKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK2SyokujiHyojyun.Text, VbStrConv.Narrow) & ","
                    WriteRirekiText = WriteRirekiText & StrConv(lblK3SyokujiKai.Text, VbStrConv.Narrow) & "," & StrConv(lblK3SyokujiSeikyuKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK3SyokujiHyojyun.Text, VbStrConv.Narrow) & ","
                    WriteRirekiText = WriteRirekiText & StrConv(lblK4SyokujiKai.Text, VbStrConv.Narrow) & "," & StrConv(lblK4SyokujiSeikyuKin.Text, VbStrConv.Narrow) & "," & StrConv(lblK4SyokujiHyojyun.Text, VbStrConv.Narrow) & "," & RezeptInfo(stCount, 17) & "," & lblNGenmen.Text & ","
                    ' The last field has no trailing comma, which closes the row.
                    WriteRirekiText = WriteRirekiText & Trim(KouhiTaisyo(0)) & "," & Trim(KouhiTaisyo(1)) & "," & Trim(KouhiTaisyo(2)) & "," & Trim(KouhiTaisyo(3))

                    PrintLine(FN, WriteRirekiText)
                    ' Counts rows written, not Rezept entries, so an entry with three detail items
                    ' adds 3.
                    TenkenCount = TenkenCount + 1

                    ReturnCount = ReturnCount + 1

                End While

            Next

            FileClose(FN)

            txtDispRezeptNow.Text = OldRezeptNo
            DispRezeptNo = OldRezeptNo

            TenkenKekkaStop = False

            ' Reloads the originally shown entry and detail index so that the form ends where the
            ' user left it.
            Call GetMeisai(OldRezeptNo, OldMeisaiNo)

            MsgBox("レセプトリストを " & TenkenCount & "件出力し、保存を完了しました。", MsgBoxStyle.Information, "レセプトリスト保存")

        Catch ex As Exception

            'エラー時
            FileClose(FN)

            ' Rows written before the failure stay in the file; the display is restored the same
            ' way as on success.
            txtDispRezeptNow.Text = OldRezeptNo
            DispRezeptNo = OldRezeptNo

            TenkenKekkaStop = False

            Call GetMeisai(OldRezeptNo, OldMeisaiNo)

            ' If the failure happens before the loop starts, for example in FileOpen, stCount is
            ' still 0 and the message reports entry 1.
            MsgBox("レセプトリストの保存中に、" & stCount + 1 & "番目のレセプトでエラーが発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "レセプトリスト保存")

        End Try

        '終了処理
        Me.Cursor = Cursors.Default

        ' The status text is cleared only while btnReleaseFilterSet is disabled.
        If btnReleaseFilterSet.Enabled = False Then
            stsStatusStr.Text = ""
        End If

        stsProcess.Value = 0

        stsStatusBar.Refresh()

    End Sub

    ''' <summary>
    ''' Derives a percentage string from the current entry (DispRezeptNo - 1) and caches it in
    ''' KyuWari.
    ''' </summary>
    Private Function GetWariai() As String

        ' A non-empty KyuWari is returned unchanged, so the value is computed at most once until
        ' something clears it.
        If KyuWari = "" Then
            ' With no insurer number and a second character of column 17 other than "3", the
            ' result is "100".
            If lblHokenNo.Text = "" And Mid(RezeptInfo(DispRezeptNo - 1, 17), 2, 1) <> "3" Then
                KyuWari = "100"
            Else
                ' The last character of column 17 decides the value, e.g. "9" with column 13 at
                ' 41810 gives "70", and at 41809 gives "80"; unlisted characters fall to "70".
                Select Case Strings.Right(RezeptInfo(DispRezeptNo - 1, 17), 1)
                    Case "7", "8"
                        KyuWari = "90"
                    Case "9", "0"
                        If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 41810 Then
                            KyuWari = "70"
                        Else
                            KyuWari = "80"
                        End If
                    Case "3", "4"
                        KyuWari = "80"
                    Case Else
                        KyuWari = "70"
                End Select
            End If
        End If

        ' The result stays in KyuWari, so the export loop and any later call see the same value.
        Return KyuWari

    End Function

End Class
