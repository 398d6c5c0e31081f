' Exports the errors shown for each claim that passes the current filter into a CSV file the user
' picks, writing one line per error row. The handler stops early when no claims are loaded, when
' checking is switched off or when no filter is active. It asks for confirmation and leaves
' reference mode if that is on. It then walks the filtered claims through DispRezeptNoCheck, loads
' each with GetMeisai, steps cmbDispMeisai through every entry and copies each lsvError row into
' the file. The displayed claim number and detail selection are saved before the scan and restored
' on both the normal and the error path.
Option Strict Off
Option Explicit On

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub mnuFileErrorListFilterSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileErrorListFilterSave.Click
        Dim FNameDir As String
        Dim fnum As Integer
        Dim wFRezeptNo As Integer
        Dim wFKamei As Integer

        Dim wLineData As String
        Dim wBikou As String
        Dim DispMeisaiCnt As Integer
        Dim Kensuu As Integer
        Dim iRow As Integer
        Dim DNo As Integer

        ' RezeptMax is the number of loaded claims; zero leaves nothing to export, and further
        ' down the same value sizes the progress bar.
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラーリスト保存")
            Exit Sub
        End If

        '現在の病名コードを記録
        MemoGet()

        'エラーチェック機能が無効になっているならばエラー
        If CheckFlag = 0 Then
            MsgBox("エラーチェック機能が無効になっています。" & vbCrLf & "ツールメニューのエラーチェック設定で、実行するチェックを選択してください。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "エラーリスト保存")
            Exit Sub
        End If

        'フィルタの設定がされていないならばエラー
        If btnReleaseFilterSet.Enabled = False Then
            MsgBox("フィルタが設定されていません。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "エラーリスト保存")
            Exit Sub
        End If

        'エラーチェックリストの出力時に全データのエラーを確認するため時間がかかります。
        If MsgBox("エラーリストの保存は全レセプトを表示してチェックするため時間がかかります。" & vbCrLf & "処理を中断することは出来ませんが、開始してもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "エラーリスト保存") = MsgBoxResult.No Then
            Exit Sub
        End If

        '参照モードならば参照モードの終了を確認
        If RezeptInfo(0, 33) <> "" Then
            If MsgBox("現在参照モードですが、フィルタ設定をする場合、参照モードを終了する必要があります。" & vbCrLf & "参照モードを終了しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "エラーリスト保存") = MsgBoxResult.No Then
                Exit Sub
            End If
            ' Reference mode is left before the save dialog opens, so cancelling the dialog
            ' afterwards still leaves the form showing CheckRezeptNo outside reference mode.
            SansyoInfoClear()
            'レセプト表示番号をエラーチェック行のものに戻す
            DispRezeptNo = CheckRezeptNo
            txtDispRezeptNow.Text = CStr(CheckRezeptNo)
            GetMeisai(CheckRezeptNo, DispRezeptContentsBakNo)
        End If

        FNameDir = ""
        With SaveFileDialog1
            .AddExtension = True
            .Filter = "カンマ区切り形式(*.csv)|*.csv"
            .FilterIndex = 0
            ' The dialog opens in the folder remembered from the last accepted name, which is
            ' updated further down after the extension check passes.
            .InitialDirectory = SFD_ErrorListFolder
            .OverwritePrompt = True 'ファイルを上書きする前に警告メッセージを表示するかどうかを示す値を取得または設定します。
            .FileName = ""
            .Title = "エラーリストを保存するファイルを指定してください。"

            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            FNameDir = .FileName
        End With

        ' A name made only of spaces is handled like a cancel.
        If Trim(FNameDir) = "" Then
            Exit Sub
        End If

        'csvファイルか否か？
        If Strings.Right(Trim(LCase(FNameDir)), 3) = "uke" Then
            MsgBox("ファイルの種類（拡張子）がＵＫＥのファイルには書き込めません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラーリスト保存")
            Exit Sub
        End If

        'フォルダを記録
        SFD_ErrorListFolder = Mid(FNameDir, 1, InStrRev(FNameDir, "\"))

        '現在のレセプト表示番号を記録
        wFRezeptNo = DispRezeptNo
        '現在の表示明細を記録
        wFKamei = cmbDispMeisai.SelectedIndex

        '空いているファイルを得る
        fnum = FreeFile()

        Kensuu = 0
        Try
            ' From here on the form-level DispRezeptNo, txtDispRezeptNow and cmbDispMeisai are
            ' changed for each claim, and wFRezeptNo and wFKamei are what puts them back
            ' afterwards.
            Cursor = Cursors.WaitCursor
            ' TenkenKekkaStop stays True for the whole scan and is set back to False before the
            ' final GetMeisai on both exit paths.
            TenkenKekkaStop = True

            stsProcess.Minimum = 0
            stsProcess.Value = 0
            ' Claim numbers run from 1, so the bar uses DNo - 1: with RezeptMax = 50 the maximum
            ' is 49 and claim 50 fills it.
            stsProcess.Maximum = RezeptMax - 1
            stsStatusStr.Text = "エラーリストを保存中..."
            stsStatusBar.Refresh()

            ' Output mode creates the file or empties an existing one, so a failed run leaves only
            ' the lines written before the failure.
            FileOpen(fnum, FNameDir, OpenMode.Output)

            '見出し行の作成
            wLineData = "社国,レセプト表示番号,明細内容,カルテ番号,氏名,生年月日,診療年月,診療科,入院・外来,エラー,種別,診区,一連番号,内容"
            ' The header has 14 columns, which match the 7 claim fields, the department, the ward
            ' type and the 5 lsvError sub-items written per row.
            PrintLine(fnum, wLineData)

            ' The local DNo hides the form-level DNo throughout this method. The loop ends when
            ' DispRezeptNoCheck returns 0, and each next search starts at DNo + 1 so no claim is
            ' visited twice.
            DNo = DispRezeptNoCheck(1, 2)
            Do While DNo <> 0
                stsProcess.Value = DNo - 1
                'DispMeisai1.SelectedIndexを全て参照するようにする
                DispMeisaiCnt = 0
                ' The number goes through the text box and back into DispRezeptNo, so both equal
                ' DNo before GetMeisai runs.
                txtDispRezeptNow.Text = CStr(DNo)
                DispRezeptNo = CInt(txtDispRezeptNow.Text)
                ' The claim is loaded at detail index 0, and the inner loop continues from there.
                GetMeisai(DNo, 0)
                wBikou = ""
                ' Claims whose column 13 is below 42204 take the department from Kamei by the code
                ' in column 14, or none when that is blank or non-numeric. Later claims build it
                ' from columns 36 to 38.
                If CInt(RezeptInfo(DNo - 1, 13)) < 42204 Then
                    If Trim(RezeptInfo(DNo - 1, 14)) <> "" And IsNumeric(RezeptInfo(DNo - 1, 14)) = True Then
                        wBikou = Kamei(CInt(RezeptInfo(DNo - 1, 14)))
                    End If
                Else
                    wBikou = MakeOutKamei(RezeptInfo(DNo - 1, 36), RezeptInfo(DNo - 1, 37), RezeptInfo(DNo - 1, 38))
                End If

                ' With N entries in cmbDispMeisai, indexes 0 to N-1 are visited; with no entries
                ' the body never runs and the claim writes nothing.
                Do While DispMeisaiCnt <= cmbDispMeisai.Items.Count - 1
                    ' Index 0 is left as GetMeisai(DNo, 0) set it, so the selection is changed
                    ' only for later entries.
                    If DispMeisaiCnt <> 0 Then
                        cmbDispMeisai.SelectedIndex = DispMeisaiCnt
                    End If

                    ' The written rows are whatever lsvError holds after the current load or
                    ' selection change.
                    If lsvError.Items.Count >= 1 Then
                        For iRow = 0 To lsvError.Items.Count - 1
                            ' Column 10 equal to "1" labels the line 社保, and any other value
                            ' labels it 国保. The next six fields are columns 0, the selected entry,
                            ' 5, 6, 8 and 13, in header order.
                            If RezeptInfo(DNo - 1, 10) = "1" Then
                                wLineData = "社保," & RezeptInfo(DNo - 1, 0) & "," & cmbDispMeisai.SelectedItem & "," & RezeptInfo(DNo - 1, 5) & "," & RezeptInfo(DNo - 1, 6) & "," & RezeptInfo(DNo - 1, 8) & "," & RezeptInfo(DNo - 1, 13) & ","
                            Else
                                wLineData = "国保," & RezeptInfo(DNo - 1, 0) & "," & cmbDispMeisai.SelectedItem & "," & RezeptInfo(DNo - 1, 5) & "," & RezeptInfo(DNo - 1, 6) & "," & RezeptInfo(DNo - 1, 8) & "," & RezeptInfo(DNo - 1, 13) & ","
                            End If

                            ' Column 15 equal to "0" writes 外来, and any other value writes 入院.
                            ' Each branch then appends the department, or an empty field, followed
                            ' by sub-items 0 to 4.
                            If RezeptInfo(DNo - 1, 15) = "0" Then
                                If CInt(RezeptInfo(DNo - 1, 13)) >= 42204 Then
                                    wLineData = wLineData & wBikou & ",外来," & lsvError.Items(iRow).SubItems(0).Text & "," & lsvError.Items(iRow).SubItems(1).Text & "," & _
                                                             lsvError.Items(iRow).SubItems(2).Text & "," & lsvError.Items(iRow).SubItems(3).Text & "," & lsvError.Items(iRow).SubItems(4).Text
                                Else
                                    If RezeptInfo(DNo - 1, 14) <> "" And IsNumeric(RezeptInfo(DNo - 1, 14)) = True Then
                                        wLineData = wLineData & wBikou & ",外来," & lsvError.Items(iRow).SubItems(0).Text & "," & lsvError.Items(iRow).SubItems(1).Text & "," & _
                                                                 lsvError.Items(iRow).SubItems(2).Text & "," & lsvError.Items(iRow).SubItems(3).Text & "," & lsvError.Items(iRow).SubItems(4).Text
                                    Else
                                        wLineData = wLineData & ",外来," & lsvError.Items(iRow).SubItems(0).Text & "," & lsvError.Items(iRow).SubItems(1).Text & "," & _
                                                                 lsvError.Items(iRow).SubItems(2).Text & "," & lsvError.Items(iRow).SubItems(3).Text & "," & lsvError.Items(iRow).SubItems(4).Text
                                    End If
                                End If
                            Else
                                If CInt(RezeptInfo(DNo - 1, 13)) >= 42204 Then
                                    wLineData = wLineData & wBikou & ",入院," & lsvError.Items(iRow).SubItems(0).Text & "," & lsvError.Items(iRow).SubItems(1).Text & "," & _
                                                             lsvError.Items(iRow).SubItems(2).Text & "," & lsvError.Items(iRow).SubItems(3).Text & "," & lsvError.Items(iRow).SubItems(4).Text
                                Else
                                    If RezeptInfo(DNo - 1, 14) <> "" And IsNumeric(RezeptInfo(DNo - 1, 14)) = True Then
                                        wLineData = wLineData & wBikou & ",入院," & lsvError.Items(iRow).SubItems(0).Text & "," & lsvError.Items(iRow).SubItems(1).Text & "," & _
                                                                 lsvError.Items(iRow).SubItems(2).Text & "," & lsvError.Items(iRow).SubItems(3).Text & "," & lsvError.Items(iRow).SubItems(4).Text
                                    Else
                                        wLineData = wLineData & ",入院," & lsvError.Items(iRow).SubItems(0).Text & "," & lsvError.Items(iRow).SubItems(1).Text & "," & _
                                                                 lsvError.Items(iRow).SubItems(2).Text & "," & lsvError.Items(iRow).SubItems(3).Text & "," & lsvError.Items(iRow).SubItems(4).Text
                                    End If
                                End If
                            End If
                            PrintLine(fnum, wLineData)
                            ' Kensuu counts the lines written below the header and is shown only
                            ' in the success message.
                            Kensuu = Kensuu + 1
                        Next iRow
                    End If
                    DispMeisaiCnt = DispMeisaiCnt + 1
                Loop
                DNo = DispRezeptNoCheck(DNo + 1, 2)
            Loop

            ' The file is closed before the display is restored, so the data is complete on disk
            ' even if the reload below fails.
            FileClose(fnum)

            txtDispRezeptNow.Text = CStr(wFRezeptNo)
            DispRezeptNo = wFRezeptNo

            TenkenKekkaStop = False
            ' The claim and detail shown before the export are reloaded, for example claim 12 with
            ' entry 2.
            GetMeisai(wFRezeptNo, wFKamei)

            MsgBox("エラーリストを " & Kensuu & "件出力し、保存を完了しました。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "エラーリスト保存")
        Catch ex As Exception
            ' The error path restores the same state as the normal path, without the count
            ' message.
            FileClose(fnum)
            txtDispRezeptNow.Text = CStr(wFRezeptNo)
            DispRezeptNo = wFRezeptNo
            TenkenKekkaStop = False
            GetMeisai(wFRezeptNo, wFKamei)
            ' DNo names the claim that was being processed when the exception happened.
            MsgBox("エラーリストの保存中に、" & DNo & "番目のレセプトでエラーが発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "エラーリスト保存")
        End Try
        ' The cursor is reset after the Try block, so it is restored on both the success path and
        ' the error path.
        Cursor = Cursors.Default

        ' The "saving" text is cleared only when the filter-release button is disabled by this
        ' point; otherwise it stays in the status bar.
        If btnReleaseFilterSet.Enabled = False Then
            stsStatusStr.Text = ""
        End If
        stsProcess.Value = 0
        stsStatusBar.Refresh()
    End Sub

End Class
