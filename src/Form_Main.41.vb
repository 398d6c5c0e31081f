' Menu handlers that move per-receipt data between the shared RezeptInfo array and CSV files. One
' writes the memo column out, one reads a memo CSV back and matches each line against the loaded
' receipts, and one steps through every receipt on the form to export its error list. Loading
' treats CSV field 1 as a 1-based receipt number, while RezeptInfo rows start at 0, so it
' subtracts one. All three handlers stop when RezeptMax is 0 and call MemoGet before their checks.
' The error export changes the form's current receipt and detail selection, so it records both
' first and restores them on success and on failure.
Option Strict Off
Option Explicit On
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

	'＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝
	'　メニュー処理
	'＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝

	Private Sub mnuFileMemoSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileMemoSave.Click

		'****************************************************************************************
		'　処理概要：メモリストの保存
		'****************************************************************************************

		Dim SFD_File As String
		Dim NowFile As Integer
		Dim Index As Integer
		Dim OutPut1 As String
		Dim OutCnt As Integer
		Dim OutKamei As String

		' MemoGet runs before MemoCheck is tested. The handler stops with a notice when no
		' receipts are loaded or MemoCheck is False, so the save dialog only opens when there is
		' something to write.
		Call MemoGet()
		If (RezeptMax = 0 Or MemoCheck = False) Then
			Call MsgBox("メモがありません。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Information, "メモリスト保存")
			Exit Sub
		End If
		SFD_File = ""

		With SaveFileDialog1
			.AddExtension = True
			.Filter = "カンマ区切り形式(*.csv)|*.csv"
			.FilterIndex = 0
			.InitialDirectory = OSD_MemoFolder
			.OverwritePrompt = True
			.FileName = ""
			.Title = "メモリストを保存するファイルを指定してください。"
			If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
				Exit Sub
			End If
			SFD_File = .FileName
		End With
		If Trim(SFD_File) = "" Then
			Exit Sub
		End If

		' The trimmed, lower-cased name is rejected when its last three characters are uke, so
		' memo.UKE is refused. No dot is required, so any name ending in those letters is refused
		' too.
		If Strings.Right(Trim(LCase(SFD_File)), 3) = "uke" Then
			MsgBox("ファイルの種類（拡張子）がＵＫＥのファイルには書き込めません。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation, "メモリスト保存")
			Exit Sub
		End If

		' Keeps the folder with its trailing backslash, so C:\work\list.csv gives C:\work\ for the
		' next dialog; a name with no backslash gives an empty string.
		OSD_MemoFolder = Mid(SFD_File, 1, InStrRev(SFD_File, "\"))

		NowFile = FreeFile
		' ファイルの作成
		Index = 0
		Try
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			' The bar runs from 0 to RezeptMax - 1, matching the OutCnt values assigned in the
			' loop.
			stsProcess.Maximum = RezeptMax - 1
			stsStatusStr.Text = "メモリストを保存中..."
			stsStatusBar.Refresh()

			FileOpen(NowFile, SFD_File, OpenMode.Output)

			' The header fixes nine columns. The loader reads them back by position: department in
			' field 6, outpatient/inpatient in field 7 and the memo in field 8.
			OutPut1 = "社国,レセプト表示番号,カルテ番号,氏名,生年月日,診療年月,診療科,入院・外来,メモ内容"
			PrintLine(NowFile, OutPut1)

			For OutCnt = 0 To RezeptMax - 1
				stsProcess.Value = OutCnt
				' Only receipts with a non-empty memo in column 25 produce a row, and Index counts
				' those rows for the completion message.
				If RezeptInfo(OutCnt, 25) <> "" Then
					OutKamei = ""
					' The department text depends on the numeric value of column 13. At or above
					' 42204 it is built by MakeOutKamei from columns 36 to 38. Otherwise it is
					' looked up with Kamei only when column 14 holds a number, and is left empty
					' if not.
					If CInt(RezeptInfo(OutCnt, 13)) >= 42204 Then  '新区分から出力はコードで出力に変更
						OutKamei = MakeOutKamei(RezeptInfo(OutCnt, 36), RezeptInfo(OutCnt, 37), RezeptInfo(OutCnt, 38))
					Else
						If Trim(RezeptInfo(OutCnt, 14)) <> "" And IsNumeric(RezeptInfo(OutCnt, 14)) Then
							OutKamei = Kamei(RezeptInfo(OutCnt, 14))
						End If
					End If
					' Column 10 equal to "1" is written as 社保 and any other value as 国保. The
					' display number, chart number, name, birth date and treatment month follow,
					' from columns 0, 5, 6, 8 and 13.
					If RezeptInfo(OutCnt, 10) = "1" Then
						OutPut1 = "社保," & RezeptInfo(OutCnt, 0) & "," & RezeptInfo(OutCnt, 5) & "," & RezeptInfo(OutCnt, 6) & "," & RezeptInfo(OutCnt, 8) & "," & RezeptInfo(OutCnt, 13) & ","
					Else
						OutPut1 = "国保," & RezeptInfo(OutCnt, 0) & "," & RezeptInfo(OutCnt, 5) & "," & RezeptInfo(OutCnt, 6) & "," & RezeptInfo(OutCnt, 8) & "," & RezeptInfo(OutCnt, 13) & ","
					End If
					' Column 15 equal to "0" writes 外来 and anything else writes 入院. The memo is
					' wrapped in double quotes because the loader takes field 8 from between the
					' first and last quote, which lets a memo contain commas.
					If RezeptInfo(OutCnt, 15) = "0" Then
						If CInt(RezeptInfo(OutCnt, 13)) >= 2204 Then  '新区分から出力はコードで出力に変更
							OutPut1 = OutPut1 & OutKamei & ",外来,""" & RezeptInfo(OutCnt, 25) & """"
						Else
							If (RezeptInfo(OutCnt, 14) <> "") And IsNumeric(RezeptInfo(OutCnt, 14)) Then
								OutPut1 = OutPut1 & OutKamei & ",外来,""" & RezeptInfo(OutCnt, 25) & """"
							Else
								OutPut1 = OutPut1 & ",外来,""" & RezeptInfo(OutCnt, 25) & """"
							End If
						End If
					Else
						If CInt(RezeptInfo(OutCnt, 13)) >= 2204 Then  '新区分から出力はコードで出力に変更
							OutPut1 = OutPut1 & OutKamei & ",入院,""" & RezeptInfo(OutCnt, 25) & """"
						Else
							If (RezeptInfo(OutCnt, 14) <> "") And IsNumeric(RezeptInfo(OutCnt, 14)) Then
								OutPut1 = OutPut1 & OutKamei & ",入院,""" & RezeptInfo(OutCnt, 25) & """"
							Else
								OutPut1 = OutPut1 & ",入院,""" & RezeptInfo(OutCnt, 25) & """"
							End If
						End If
					End If
					PrintLine(NowFile, OutPut1)
					Index = Index + 1
				End If
			Next
			FileClose(NowFile)
			Call MsgBox("メモリストを " & CStr(Index) & "件出力し、保存を完了しました。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Information, "メモリスト保存")
		Catch ex As Exception
			' On failure the handle is closed and the message gives OutCnt + 1, the 1-based
			' position of the receipt being written.
			FileClose(NowFile)
			Call MsgBox("メモリストの保存中に、" & CStr(OutCnt + 1) & "番目のレセプトでエラーが発生しました。" & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical, "メモリスト保存")
		End Try

		' The cursor and progress reset run after both paths. The status text is cleared only when
		' btnReleaseFilterSet is disabled and is left in place otherwise.
		Me.Cursor = System.Windows.Forms.Cursors.Default
		If btnReleaseFilterSet.Enabled = False Then
			stsStatusStr.Text = ""
		End If
		stsProcess.Value = 0
		stsStatusBar.Refresh()

	End Sub

	Private Sub mnuFileMemoOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileMemoOpen.Click

		'****************************************************************************************
		'　処理概要：メモリストの読み込み
		'****************************************************************************************

		Dim OFD_File As String
		Dim NowFile As Integer
		Dim MeisaiText As String
		Dim NowNo As Integer
		Dim CancelFlag As Boolean
		Dim ErrDetail As String

		' Loading needs receipts to match against. If MemoCheck is True after MemoGet, the user
		' must confirm the discard, with No as the default button.
		If RezeptMax = 0 Then
			Call MsgBox("レセプトファイルが開かれていません。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation, "メモリスト読み込み")
			Exit Sub
		End If
		Call MemoGet()
		If MemoCheck = True Then
			If MsgBox("メモが登録されていますが、破棄して読み込みますか？。", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "メモリスト読み込み") = MsgBoxResult.No Then
				Exit Sub
			End If
		End If

		OFD_File = ""

		With OpenFileDialog1
			.Filter = "カンマ区切り形式(*.csv)|*.csv"
			.FilterIndex = 0
			.InitialDirectory = OSD_MemoFolder
			.Multiselect = False
			.FileName = ""
			.Title = "読み込むメモリストファイルを指定してください。"
			If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
				Exit Sub
			End If
			OFD_File = .FileName
		End With
		If Trim(OFD_File) = "" Then
			Exit Sub
		End If

		OSD_MemoFolder = Mid(OFD_File, 1, InStrRev(OFD_File, "\"))

		' Every memo is cleared before reading, so the load is all-or-nothing. A mismatch or
		' exception below clears column 25 again, and earlier memos are not restored.
		For NowNo = 0 To RezeptMax - 1
			RezeptInfo(NowNo, 25) = ""
		Next

		NowFile = FreeFile
		MeisaiText = ""
		CancelFlag = False
		Try
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			FileOpen(NowFile, OFD_File, OpenMode.Input)
			' The first line is the header written by the memo save; it is read and discarded.
			MeisaiText = LineInput(NowFile)
			ErrDetail = ""
			Do While (EOF(NowFile) = False) And (CancelFlag = False)
				MeisaiText = LineInput(NowFile)
				' When SpecialMemoReturn is 1, a memo cell that spans several lines is rejoined:
				' lines are appended with vbLf until the text ends with a double quote. Hitting
				' end of file first makes LineInput throw, which leads to the Catch.
				If SpecialMemoReturn = 1 Then
					ErrDetail = "Error：エクセルセル内改行処理"   '' 20140106
					Do While (Strings.Right(MeisaiText, 1) <> Chr(34))
						MeisaiText = MeisaiText & vbLf & LineInput(NowFile)
					Loop
				End If
				Dim MemoWork As String() = Split(Trim(MeisaiText), ",")
				ErrDetail = "Error：DQ_Process"   ''DQ　20140212

				' Field 8 is replaced by the text between the first and last double quote of the
				' whole line. For quotes at positions 10 and 13 around ab, Mid(s, 10, 3) gives the
				' opening quote plus ab, and Replace strips every quote. A line without a quote
				' gives Mid a start of 0, which throws. A line with fewer than nine fields fails
				' on MemoWork(8).
				MemoWork(8) = Replace(Mid(MeisaiText, InStr(MeisaiText, Chr(34)), InStrRev(MeisaiText, Chr(34)) - InStr(MeisaiText, Chr(34))), Chr(34), "") ''　20140212

				' Lines with an empty first field are skipped unchecked. Field 1 selects row NowNo
				' - 1, and only the upper bound is tested, so 0 or a non-number throws and goes to
				' the Catch.
				If MemoWork(0) <> "" Then
					NowNo = CInt(MemoWork(1))
					If NowNo <= RezeptMax Then
						' Checks run in a fixed order: chart number (field 2 against column 5),
						' then treatment month (field 5 through SEItoWA against column 13), then
						' department, then outpatient/inpatient. The first mismatch sets
						' CancelFlag, records ErrDetail and leaves the loop.
						If Trim(MemoWork(2)) = Trim(RezeptInfo(NowNo - 1, 5)) Then 'カルテ番号の照合
							If Trim(ModuleTools.SEItoWA(MemoWork(5))) = Trim(RezeptInfo(NowNo - 1, 13)) Then '診療年月の照合
								' The department check applies only when column 13 compares below
								' "42204" as text. If column 14 is filled, Kamei of it must equal
								' field 6; if column 14 is empty, field 6 must be empty too.
								If RezeptInfo(NowNo - 1, 13) < "42204" Then
									If Trim(RezeptInfo(NowNo - 1, 14)) <> "" Then '診療科の照合（あれば）
										If Trim(Kamei(RezeptInfo(NowNo - 1, 14))) <> Trim(MemoWork(6)) Then  'ＭｅｍｏＫａｍｅｉ20130725
											CancelFlag = True
											ErrDetail = "Error：MemoKamei : " & MemoWork(6) & ", RezeptKamei : " & Kamei(RezeptInfo(NowNo - 1, 14))
											Exit Do
										End If
									Else
										If Trim(MemoWork(6)) <> "" Then  'ＭｅｍｏＫａｍｅｉエラーチェック20130724
											CancelFlag = True
											ErrDetail = "Error：MemoKamei : " & MemoWork(6) & ", RezeptKamei : "
											Exit Do
										End If
									End If
								End If
								' Column 15 of 0 requires 外来 and 1 requires 入院; any other value
								' passes without a check.
								If RezeptInfo(NowNo - 1, 15) = 0 And Trim(MemoWork(7)) <> "外来" Then
									ErrDetail = "Error：入院・外来不一致"
									CancelFlag = True
									Exit Do
								ElseIf RezeptInfo(NowNo - 1, 15) = 1 And Trim(MemoWork(7)) <> "入院" Then
									ErrDetail = "Error：入院・外来不一致"
									CancelFlag = True
									Exit Do
								End If
								' Only a line that passes every check gets its memo stored.
								RezeptInfo(NowNo - 1, 25) = MemoWork(8) '問題なし
							Else
								ErrDetail = "Error：MemoKarteNo : " & ModuleTools.SEItoWA(MemoWork(5)) & ", RezeptKarteNo : " & RezeptInfo(NowNo - 1, 13)
								CancelFlag = True
								Exit Do
							End If
						Else
							ErrDetail = "Error：MemoKarteNo : " & MemoWork(2) & ", RezeptKarteNo : " & RezeptInfo(NowNo - 1, 5)
							CancelFlag = True
							Exit Do
						End If
					Else
						ErrDetail = "Error：NowNo : " & NowNo & ", RezeptMax : " & RezeptMax
						CancelFlag = True
						Exit Do
					End If
				End If
			Loop
			FileClose(NowFile)

			' On a mismatch, all memos are cleared, including those already stored from earlier
			' lines, and the memo text box is emptied. The message shows ErrDetail and the
			' offending line. On success RezeptDisp runs before the confirmation.
			If CancelFlag = True Then
				txtMemo.Text = ""
				For NowNo = 0 To RezeptMax - 1
					RezeptInfo(NowNo, 25) = ""
				Next
				Call MsgBox("レセプトの内容と読み込み中のメモに不一致が見つかりました。" & Chr(13) & Chr(10) & ErrDetail & Chr(13) & Chr(10) & "読み込み済のメモをすべて破棄しました。" & Chr(13) & Chr(10) & MeisaiText, MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical, "メモリスト読み込み")
			Else
				Call RezeptDisp()
				Call MsgBox("メモリストを読み込みました。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Information, "メモリスト読み込み")
			End If
		Catch ex As Exception
			' An exception takes the same discard path but shows the exception message instead of
			' ErrDetail.
			FileClose(NowFile)
			txtMemo.Text = ""
			For NowNo = 0 To RezeptMax - 1
				RezeptInfo(NowNo, 25) = ""
			Next
			Call MsgBox("メモリストの読み込み中にエラーが発生したため、読み込み済のメモは破棄しました。" & Chr(13) & Chr(10) & ex.Message & Chr(13) & Chr(10) & MeisaiText, MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical, "メモリスト読み込み")
		End Try

		Me.Cursor = System.Windows.Forms.Cursors.Default

	End Sub


    Private Sub mnuFileErrorListSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileErrorListSave.Click

        '****************************************************************************************
        '　処理概要：エラーリストの保存
        '****************************************************************************************

        Dim SFD_File As String
        Dim OriginalNowNo As Integer
        Dim OriginalMeisaiNo As Integer
        Dim NowFile As Integer
        Dim NowNo As Integer
        Dim MeisaiCnt As Integer
        Dim OutKamei As String
        Dim OutCnt As Integer
        Dim OutLine As Integer
        Dim OutPut1 As String

        If RezeptMax = 0 Then
            Call MsgBox("レセプトファイルが開かれていません。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation, "エラーリスト保存")
            Exit Sub
        End If
        Call MemoGet()
        ' CheckFlag of 0 means no error checks are enabled, so there is nothing to export. The
        ' confirmation warns that every receipt will be displayed and checked.
        If CheckFlag = 0 Then
            Call MsgBox("エラーチェック機能が無効になっています。" & Chr(13) & Chr(10) & "ツールメニューのエラーチェック設定で、実行するチェックを選択してください。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Information, "エラーリスト保存")
            Exit Sub
        End If
        If MsgBox("エラーリストの保存は全レセプトを表示してチェックするため時間がかかります。" & Chr(13) & Chr(10) & "処理を中断することは出来ませんが、開始してもよろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "エラーリスト保存") = MsgBoxResult.No Then
            Exit Sub
        End If

        SFD_File = ""

        With SaveFileDialog1
            .AddExtension = True
            .Filter = "カンマ区切り形式(*.csv)|*.csv"
            .FilterIndex = 0
            .InitialDirectory = SFD_ErrorListFolder
            .OverwritePrompt = True
            .FileName = ""
            .Title = "エラーリストを保存するファイルを指定してください。"
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            SFD_File = .FileName
        End With
        If Trim(SFD_File) = "" Then
            Exit Sub
        End If

        If Strings.Right(Trim(LCase(SFD_File)), 3) = "uke" Then
            MsgBox("ファイルの種類（拡張子）がＵＫＥのファイルには書き込めません。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation, "エラーリスト保存")
            Exit Sub
        End If

        ' This folder is remembered separately from the memo folder, by the same
        ' trailing-backslash rule.
        SFD_ErrorListFolder = Mid(SFD_File, 1, InStrRev(SFD_File, "\"))

        ' The loop drives the form's own display. The current receipt number and detail index are
        ' saved here and passed back to GetMeisai on both exits.
        OriginalNowNo = DispRezeptNo
        OriginalMeisaiNo = cmbDispMeisai.SelectedIndex

        NowFile = FreeFile
        OutLine = 0
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' TenkenKekkaStop stays True for the whole export and is set back to False on both the
        ' success and the Catch path.
        TenkenKekkaStop = True
        stsProcess.Minimum = 0
        stsProcess.Value = 0
        stsProcess.Maximum = RezeptMax - 1
        stsStatusStr.Text = "エラーリストを保存中..."
        stsStatusBar.Refresh()

        Try
        FileOpen(NowFile, SFD_File, OpenMode.Output)

        OutPut1 = "社国,レセプト表示番号,明細内容,カルテ番号,氏名,生年月日,診療年月,診療科,入院・外来,エラー,種別,診区,一連番号,内容"
        PrintLine(NowFile, OutPut1)

        For NowNo = 0 To RezeptMax - 1

            stsProcess.Value = NowNo
            MeisaiCnt = 0
            ' Each receipt is shown through GetMeisai with detail index 0, using the 1-based
            ' number. Errors are then read back from lsvError rather than computed here.
            txtDispRezeptNow.Text = CStr(NowNo + 1)
            DispRezeptNo = NowNo + 1
            Call GetMeisai(DispRezeptNo, 0)

            OutKamei = ""
            ' Department text follows the same threshold and fallback as the memo save.
            If CInt(RezeptInfo(NowNo, 13)) >= 42204 Then  '新区分から出力はコードで出力に変更
                OutKamei = MakeOutKamei(RezeptInfo(NowNo, 36), RezeptInfo(NowNo, 37), RezeptInfo(NowNo, 38))
            Else
                If Trim(RezeptInfo(NowNo, 14)) <> "" And IsNumeric(RezeptInfo(NowNo, 14)) Then
                    OutKamei = Kamei(RezeptInfo(NowNo, 14))
                End If
            End If
            ' Every entry of cmbDispMeisai is visited. Index 0 is left as GetMeisai set it, and
            ' later indexes are selected before lsvError is read, so each line carries the
            ' selected entry in the 明細内容 column. A receipt with no entries produces no rows.
            Do While (MeisaiCnt <= cmbDispMeisai.Items.Count - 1)

                If MeisaiCnt <> 0 Then
                    cmbDispMeisai.SelectedIndex = MeisaiCnt
                End If
                ' Each lsvError row becomes one line: receipt fields as in the memo save, then the
                ' five sub-items in order under エラー, 種別, 診区, 一連番号 and 内容. OutLine counts these
                ' lines for the summary.
                If lsvError.Items.Count >= 1 Then
                    For OutCnt = 0 To lsvError.Items.Count - 1
                        If RezeptInfo(NowNo, 10) = "1" Then
                            OutPut1 = "社保," & RezeptInfo(NowNo, 0) & "," & cmbDispMeisai.SelectedItem & "," & RezeptInfo(NowNo, 5) & "," & RezeptInfo(NowNo, 6) & "," & RezeptInfo(NowNo, 8) & "," & RezeptInfo(NowNo, 13) & ","
                        Else
                            OutPut1 = "国保," & RezeptInfo(NowNo, 0) & "," & cmbDispMeisai.SelectedItem & "," & RezeptInfo(NowNo, 5) & "," & RezeptInfo(NowNo, 6) & "," & RezeptInfo(NowNo, 8) & "," & RezeptInfo(NowNo, 13) & ","
                        End If
                        If RezeptInfo(NowNo, 15) = "0" Then
                            If CInt(RezeptInfo(NowNo, 13)) >= 42204 Then  '新区分から出力はコードで出力に変更
                                OutPut1 = OutPut1 & OutKamei & ",外来," & lsvError.Items(OutCnt).SubItems.Item(0).Text & "," & lsvError.Items(OutCnt).SubItems.Item(1).Text & "," & lsvError.Items(OutCnt).SubItems.Item(2).Text & "," & lsvError.Items(OutCnt).SubItems.Item(3).Text & "," & lsvError.Items(OutCnt).SubItems.Item(4).Text
                            Else
                                If (RezeptInfo(NowNo, 14) <> "") And IsNumeric(RezeptInfo(NowNo, 14)) Then
                                    OutPut1 = OutPut1 & OutKamei & ",外来," & lsvError.Items(OutCnt).SubItems.Item(0).Text & "," & lsvError.Items(OutCnt).SubItems.Item(1).Text & "," & lsvError.Items(OutCnt).SubItems.Item(2).Text & "," & lsvError.Items(OutCnt).SubItems.Item(3).Text & "," & lsvError.Items(OutCnt).SubItems.Item(4).Text
                                Else
                                    OutPut1 = OutPut1 & ",外来," & lsvError.Items(OutCnt).SubItems.Item(0).Text & "," & lsvError.Items(OutCnt).SubItems.Item(1).Text & "," & lsvError.Items(OutCnt).SubItems.Item(2).Text & "," & lsvError.Items(OutCnt).SubItems.Item(3).Text & "," & lsvError.Items(OutCnt).SubItems.Item(4).Text
                                End If
                            End If
                        Else
                            If CInt(RezeptInfo(NowNo, 13)) >= 42204 Then  '新区分から出力はコードで出力に変更
                                OutPut1 = OutPut1 & OutKamei & ",入院," & lsvError.Items(OutCnt).SubItems.Item(0).Text & "," & lsvError.Items(OutCnt).SubItems.Item(1).Text & "," & lsvError.Items(OutCnt).SubItems.Item(2).Text & "," & lsvError.Items(OutCnt).SubItems.Item(3).Text & "," & lsvError.Items(OutCnt).SubItems.Item(4).Text
                            Else
                                If (RezeptInfo(NowNo, 14) <> "") And IsNumeric(RezeptInfo(NowNo, 14)) Then
                                    OutPut1 = OutPut1 & OutKamei & ",入院," & lsvError.Items(OutCnt).SubItems.Item(0).Text & "," & lsvError.Items(OutCnt).SubItems.Item(1).Text & "," & lsvError.Items(OutCnt).SubItems.Item(2).Text & "," & lsvError.Items(OutCnt).SubItems.Item(3).Text & "," & lsvError.Items(OutCnt).SubItems.Item(4).Text
                                Else
                                    OutPut1 = OutPut1 & ",入院," & lsvError.Items(OutCnt).SubItems.Item(0).Text & "," & lsvError.Items(OutCnt).SubItems.Item(1).Text & "," & lsvError.Items(OutCnt).SubItems.Item(2).Text & "," & lsvError.Items(OutCnt).SubItems.Item(3).Text & "," & lsvError.Items(OutCnt).SubItems.Item(4).Text
                                End If
                            End If
                        End If

                        PrintLine(NowFile, OutPut1)
                        OutLine = OutLine + 1
                    Next
                End If
                MeisaiCnt = MeisaiCnt + 1
            Loop
        Next
        FileClose(NowFile)
        ' Restoring the number before GetMeisai makes the display return to the receipt and detail
        ' that were shown before the export.
        txtDispRezeptNow.Text = CStr(OriginalNowNo)
        DispRezeptNo = OriginalNowNo
        TenkenKekkaStop = False
        Call GetMeisai(OriginalNowNo, OriginalMeisaiNo)
        Call MsgBox("エラーリストを " & CStr(OutLine) & "件出力し、保存を完了しました。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Information, "エラーリスト保存")
        Catch ex As Exception
            FileClose(NowFile)
            TenkenKekkaStop = False
            txtDispRezeptNow.Text = CStr(OriginalNowNo)
            DispRezeptNo = OriginalNowNo
            Call GetMeisai(OriginalNowNo, OriginalMeisaiNo)
            ' NowNo + 1 is the 1-based receipt being exported when the exception occurred.
            Call MsgBox("エラーリストの保存中に、" & CStr(NowNo + 1) & "番目のレセプトでエラーが発生しました。" & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical, "エラーリスト保存")
        End Try
        ' Cleanup matches the memo save: the cursor, the progress bar and, only when filtering is
        ' not active, the status text.
        Me.Cursor = System.Windows.Forms.Cursors.Default
        If btnReleaseFilterSet.Enabled = False Then
            stsStatusStr.Text = ""
        End If
        stsProcess.Value = 0
        stsStatusBar.Refresh()

    End Sub

End Class
