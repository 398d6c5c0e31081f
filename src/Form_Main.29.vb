' Parses comma-separated receipt records, with quotes stripped, and displays them: comment (CO)
' records become rows in the lsvTekiyo list, and a diagnosis-group (BU) record fills the DPC
' labels. DispCO looks at neighbouring RezeptData records to decide whether to show a comment and
' whether to put gray rows of per-day counts above it. It then calls SikibetuCheck and
' GetCommentName and colors the last added row for filter hits and errors. DispBU gets its group
' text from GetBunruiKubun, which matches the number against MstDPCDataA and MstDPCDataB. A failed
' match is detected only by comparing the returned text with the fixed not-found message.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "記録行解析 & 表示 (診療行為(CO)) DispCO(ProStr,RecNo)"
	Private Sub DispCO(ProStr As String, RecNo As Integer)
		' Fields are used by position: 0 is the record type, 1 the category, 2 the first list
		' column, and 3 and 4 the code and text passed to GetCommentName.
		Dim Liner() As String = Split(Replace(ProStr, Chr(34), ""), ",")
		Dim CommentLine As Integer = 0
		Dim jj As Integer
		Dim CommentExistOK As Boolean = False

		'エラーフラグを降ろす
		CommentErrorNow = 0

		'コメントコードの前のレコードが"TO"なら前にさかのぼってチェック
		If mnuViewTRanZeroDisp.Checked = False Then
			' Scans forward from the comment itself and stops at the first record jj whose
			' following record has a non-empty field 1, then tests record jj. If that record is
			' SI, IY or TO with field 5 empty or zero, the comment is not shown at all. If the
			' very next record already has field 1 filled, the tested record is the CO itself, and
			' display continues.
			jj = RecNo
			Do While CommentExistOK = False
				If Split(Replace(RezeptData(jj + 1), Chr(34), ""), ",")(1) <> "" Then
					'コメントからさかのぼっていって、最初の"TO"が見つかればコメントコードをチェック
					CommentLine = jj
					Dim PrevLiner() As String = Split(Replace(RezeptData(jj), Chr(34), ""), ",")
					If (PrevLiner(0) = "SI" Or PrevLiner(0) = "IY" Or PrevLiner(0) = "TO") AndAlso (PrevLiner(5) = "" OrElse CInt(PrevLiner(5)) = 0) Then
						Exit Sub
					Else
						'ダミーの"SI"でなければ
						CommentExistOK = True
					End If
				End If
				jj += 1
			Loop
		End If

		'当該区分表示、点数表表示共に時に使用する変数を初期化
		Dim kubun() As String = {"", "", "", "", "", "", "", "", "", ""}
		Dim KEx As Integer = 0
		Dim tanijp As Integer
		Dim DispOK As Boolean = False
		Dim Liner2() As String

		'点数表表示設定がON(チェック付き)なら
		If mnuViewTRanSanteiDisp.Checked = True AndAlso CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 42404 Then
			'剤形区分が空白で無ければ
			If (Liner(1) = "") = False Then
				'表示可否フラグを立てる
				DispOK = True
			Else
				'コメントコードの前の TO,SI,IY レコードの第1、第6点数欄に点数が入っていれば表示可否フラグを立てる
				Dim PrevLiner() As String = Split(Replace(RezeptData(RecNo - 1), Chr(34), ""), ",")
				Select Case PrevLiner(0)
					Case "SI", "IY", "TO"
						If PrevLiner(5) <> "" And PrevLiner(6) <> "" Then
							DispOK = True
						End If
					Case Else
				End Select
			End If
		End If

		'上記で表示OKフラグが立ったら
		If DispOK = True Then
			'検索終了フラグを降ろす
			CommentExistOK = False

			'コメントコードの後のレコードを調べて回数欄の開始位置を決める
			CommentLine = RecNo + 1
			' Walks forward past comment rows whose category is empty, looking for the record that
			' holds the daily counts. SI or IY with empty field 1 puts day 1 at field 13, and TO
			' puts it at field 17. Such a record with a category, a CO with a category, or a GO
			' cancels the day rows; other record types are skipped.
			Do While CommentExistOK = False

				Liner2 = Split(Replace(RezeptData(CommentLine), Chr(34), ""), ",")
				Select Case Liner2(0)
					Case "SI", "IY"
						If Liner2(1) = "" Then
							tanijp = 13	'空白なら13を
							CommentExistOK = True
							Exit Do
						End If
						'表示可否フラグをオフに
						DispOK = False
						CommentExistOK = True
						Exit Do
					Case "TO"
						If Liner2(1) = "" Then
							tanijp = 17	'空白なら17を
							CommentExistOK = True
							Exit Do
						End If
						'表示可否フラグをオフに
						DispOK = False
						CommentExistOK = True
						Exit Do
					Case "CO"
						'処方コメントならば
						If Liner2(1) = "" Then
							' Continue Do bypasses the increment at the loop end, so this advances
							' exactly one record.
							CommentLine += 1
							Continue Do
						Else
							'表示可否フラグをオフに
							DispOK = False
							CommentExistOK = True
							Exit Do
						End If
					Case "GO"
						DispOK = False
						CommentExistOK = True
				End Select
				CommentLine += 1
			Loop
		End If

		If DispOK = True Then

			'見つかったレコードの日ごとの回数(1〜31日)をセット
			Dim CountLiner() As String = Split(Replace(RezeptData(CommentLine), Chr(34), ""), ",")
			' Each filled day adds the day number and its count in parentheses, both formatted by
			' SpaceStr to width 2, with entries joined by "・". For example, day 3 count 1 and day
			' 10 count 2 give two entries in one slot. Once a slot reaches 55 characters, further
			' entries go to the next of the ten slots, and every non-empty slot then gets "日".
			For k As Integer = 0 To 30
				If CountLiner(tanijp + k) <> "" Then
					If kubun(KEx) = "" Then
						kubun(KEx) = SpaceStr(k + 1, 2)
					Else
						kubun(KEx) += "・" & SpaceStr(k + 1, 2)
					End If
					kubun(KEx) += "(" & SpaceStr(CInt(CountLiner(tanijp + k)), 2) & ")"
				End If
				If Len(kubun(KEx)) >= 55 Then	'１行に入る行数を超えると30行目の"日"を１行目に表示してしまう関係で
					KEx += 1
				End If
			Next
			For k As Integer = 0 To 9
				If kubun(k) <> "" Then
					kubun(k) += "日"
				End If
			Next
		End If

		' The group code and number are saved before SikibetuCheck so that a change can be
		' detected. A new code shows both the code and the two-digit number, a new number shows
		' only the number, and an unchanged group shows neither.
		Dim CurSyukeiCode6 As String = SyukeiCode
		Dim CurSyukeiCodeNo As Integer = SyukeiCodeNo
		Dim SyfukuM As Boolean = False

		'診療識別を取得
		SikibetuCheck(Liner(1))

		'コメントコードの名前取得
		Dim ComeName As String = GetCommentName(Liner(3), Liner(4))

		Dim syukeiDs As String = ""
		Dim SyukeiNo As String = ""

		If CurSyukeiCode6 <> SyukeiCode Then
			syukeiDs = SyukeiCode
			SyukeiNo = ZeroStr(SyukeiCodeNo, 2)
		ElseIf CurSyukeiCodeNo <> SyukeiCodeNo Then
			SyukeiNo = ZeroStr(SyukeiCodeNo, 2)
		End If

		'表示設定がOFFなら
		If mnuViewHoubetu.Checked = False Then
			If DispOK = True Then
				For k As Integer = 0 To 9
					If kubun(k) <> "" Then
						With lsvTekiyo
							Dim item As New ListViewItem
							.Items.Add(item)

							item.SubItems.Add(syukeiDs)
							item.SubItems.Add(SyukeiNo)
							item.SubItems.Add("")
							item.SubItems.Add("")
							item.SubItems.Add(kubun(k))
							item.SubItems.Add("")
							' Cleared after the first gray row so the group label appears once, at
							' the top of the block.
							syukeiDs = ""
							SyukeiNo = ""
							.Items(.Items.Count - 1).BackColor = Color.LightGray
						End With
					End If
				Next
			End If
			With lsvTekiyo
				Dim item As New ListViewItem(Liner(2))
				.Items.Add(item)
				item.SubItems.Add(syukeiDs)
				item.SubItems.Add(SyukeiNo)
				item.SubItems.Add("CO")
				item.SubItems.Add(Liner(3))
				item.SubItems.Add(ComeName)
				item.SubItems.Add("")
				SyfukuM = True
			End With

			'表示設定がONなら
		ElseIf HoubetuDispCheck(SyukeiCode) = True Then
			If DispOK = True Then
				For k As Integer = 0 To 9
					If kubun(k) <> "" Then
						With lsvTekiyo
							Dim item As New ListViewItem
							.Items.Add(item)

							item.SubItems.Add(syukeiDs)
							item.SubItems.Add(SyukeiNo)
							item.SubItems.Add("")
							item.SubItems.Add("")
							item.SubItems.Add(kubun(k))
							item.SubItems.Add("")
							syukeiDs = ""
							SyukeiNo = ""
							.Items(.Items.Count - 1).BackColor = Color.LightGray
						End With
					End If
				Next
			End If
			With lsvTekiyo
				Dim item As New ListViewItem(Liner(2))
				.Items.Add(item)
				item.SubItems.Add(syukeiDs)
				item.SubItems.Add(SyukeiNo)
				item.SubItems.Add("CO")
				item.SubItems.Add(Liner(3))
				item.SubItems.Add(ComeName)
				item.SubItems.Add("")
				SyfukuM = True
			End With
		End If
		' Colors apply to the last row added, which is the CO row. A later color replaces an
		' earlier one, so pink error marks win over filter green.
		If SyfukuM = True Then
			If btnReleaseFilterSet.Enabled = True Then
				'フィルターセットボタンが有効の場合
				If FilterData(RecNo, 0) = "1" Then
					Me.lsvTekiyo.Items(Me.lsvTekiyo.Items.Count - 1).BackColor = Color.LightGreen
				End If
			End If
			' A "？" in the name column is reported as a code missing from the master, but only
			' when CheckCode is 1.
			If InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") >= 1 And CheckCode = 1 Then
				lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Pink
				ErrMsgOut("コード誤り", "コメント", SyukeiCode, ZeroStr(SyukeiCodeNo, 2), "マスタにない(" & Liner(3) & ")")
			End If
			' CommentErrorNow was cleared at the start, so a 1 here was set by the calls made
			' during this display.
			If CommentErrorNow = 1 And CheckComment = 1 Then
				lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Pink
				ErrMsgOut("規則誤り", "コメント", SyukeiCode, ZeroStr(SyukeiCodeNo, 2), "入力規則に合いません(" & ComeName & ")")
			End If
		End If
	End Sub
#End Region
#Region "記録行解析 & 表示 (診療行為(CO) 診療行為コード完全一致)  DispSinryoCO(ComeCode,ComeStr)"
	''' <summary>
	''' Adds one CO row for a comment matched by procedure code, with no group columns or day rows.
	''' ComeCode must be numeric for CInt.
	''' </summary>
	Private Sub DispSinryoCO(ComeCode As String, ComeStr As String)
		'エラーフラグを降ろす
		CommentErrorNow = 0

		Dim ComeName As String = Trim(GetCommentName(CInt(ComeCode), ComeStr))

		With lsvTekiyo
			Dim item As New ListViewItem("")
			.Items.Add(item)
			item.SubItems.Add("")
			item.SubItems.Add("")
			item.SubItems.Add("CO")
			item.SubItems.Add(ComeCode)
			item.SubItems.Add(Trim(ComeName))
			item.SubItems.Add("")

			If CommentErrorNow = 1 And CheckComment = 1 Then
				lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Pink
				ErrMsgOut("規則誤り", "コメント", SyukeiCode, ZeroStr(SyukeiCodeNo, 2), "入力規則に合いません(" & ComeName & ")")
			End If
		End With
	End Sub
#End Region
#Region "記録行解析 & 表示 (診断群分類(BU))　DispBU(ProStr,RecNo)"
	Private Sub DispBU(ProStr As String, RecNo As Integer)
		' Field 1 is shown as given but looked up in lowercase. Fields 2 and 3 are dates converted
		' through SEItoWA, field 4 is a numeric code for TenkiNameDPC, and field 5 is free text.
		Dim Liner() As String = Split(Replace(ProStr, Chr(34), ""), ",")
		lblDPCBunruiBango.Text = Liner(1)
		Liner(1) = LCase(Liner(1))	'Ver1.4.0.0変更　９&&Xc を　９&&xc に対応
		lblDPCSindangunBunrui.Text = GetBunruiKubun(Liner(1))
		lblDPCNyuin.Text = "今回入院年月日　" & Nengappi(CStr(SEItoWA(Liner(2))), 4)
		If Liner(3) <> "" Then
			lblDPCTaiin.Text = "今回退院年月日　" & Nengappi(CStr(SEItoWA(Liner(3))), 4)
		Else
			lblDPCTaiin.Text = "今回退院年月日　   年   月   日"
		End If
		If Liner(4) <> "" Then
			'Ver2.14.1.1 対応テーブルを追加する
			lblDPCTenki.Text = StrConv(Liner(4), vbWide) & " " & TenkiNameDPC(CInt(Liner(4)))
		Else
			lblDPCTenki.Text = ""
		End If
		If Liner(5) = "" Then
			Siin(0) = ""
		Else
			' Splits field 5 into 25-character pieces in Siin and writes "" after the last piece.
			' For example, 60 characters give Siin(0) = 1–25, Siin(1) = 26–50, Siin(2) = 51–60 and
			' Siin(3) = "".
			Dim m As Integer = Len(Liner(5))
			Dim l As Integer = 0
			While m > 0
				If m > 25 Then
					Siin(l) = Mid(Liner(5), l * 25 + 1, 25)
					m -= 25
					l += 1
				Else
					Siin(l) = Mid(Liner(5), l * 25 + 1, m)
					m -= 25
					l += 1
				End If
				Siin(l) = ""
			End While
		End If
		If btnReleaseFilterSet.Enabled = True Then
			'フィルターセットボタンが有効の場合
			If FilterData(RecNo, 0) = "1" Then
				lblDPCBunruiBango.BackColor = Color.LightGreen
				lblDPCSindangunBunrui.BackColor = Color.LightGreen
			End If
		End If
		' This must match, character for character, the text GetBunruiKubun returns when nothing
		' is found.
		If CheckCode = 1 AndAlso lblDPCSindangunBunrui.Text = "一致する診断群分類が見つかりません" Then
			lblDPCBunruiBango.BackColor = Color.Pink
			ErrMsgOut("コード誤り", "診断群分類", "", "", "マスタにない(" & Liner(1) & ")")
		End If
	End Sub
	''' <summary>
	''' First finds a master row whose column 3 equals the number, or a row whose column 2 shares
	''' the first five characters and contains "x". For that second case, MstDPCDataB is searched
	''' for the number's first six characters; its name is appended, and the number is rebuilt from
	''' column 2 plus characters 7–14. Detail columns are then read from the row whose column 3
	''' equals the possibly rebuilt number.
	''' </summary>
	Private Function GetBunruiKubun(BunruiNo As String) As String
		Dim Kubun As String = ""
		Dim Mojiretu As String = Mid(BunruiNo, 1, 6)
		Dim i As Integer = 0
		Dim k As Integer = 0
		Dim HitOK As Boolean = False
		Dim JimeiOK As Boolean = False
		BunruiNo = LCase(BunruiNo)	'Ver1.4.0.0変更　９&&Xc を　９&&xc に対応
		Dim BunruiNoUMO As String = BunruiNo

		Do While JimeiOK = False And i < UBound(MstDPCDataA)
			If MstDPCDataA(i, 3) = BunruiNo Then
				Kubun = MstDPCDataA(i, 4)
				HitOK = True
			Else		'Ver1.4.0.0変更　≠フラグがTure&と２つ同時ならエラー　以下の If Ture　を　Else に変更 
				If Mid(MstDPCDataA(i, 2), 1, 5) = Mid(BunruiNo, 1, 5) And InStr(MstDPCDataA(i, 2), "x") >= 1 Then
					Do While HitOK = False And k < UBound(MstDPCDataB)
						'Ver1.4.0.0 少し表記を修正
						If MstDPCDataB(k, 0) = Mojiretu Then
							Kubun = MstDPCDataA(i, 4) & "　" & MstDPCDataB(k, 1)
							BunruiNo = MstDPCDataA(i, 2) & Mid(BunruiNo, 7, 8)
							HitOK = True
						End If
						k += 1
					Loop
				End If
			End If
			'Ver1.4.0.0変更　３桁目が自由入力コードの場合の対応　HitOKが↑でTure となったら以下を実施
			If HitOK = True Then
				' The search continues from the matched row onward, so the detail row must lie at
				' or after it. Finding that row sets JimeiOK and ends both loops; if it is never
				' found, only the base name is returned.
				Do While JimeiOK = False And i < UBound(MstDPCDataA)
					If MstDPCDataA(i, 3) = BunruiNo Then
						' "あり" and "なし" get a surgery label in front; any other value is appended
						' as it is.
						If MstDPCDataA(i, 5) = "あり" Or MstDPCDataA(i, 5) = "なし" Then
							Kubun = Kubun & "　手術" & MstDPCDataA(i, 5)
						Else
							Kubun = Kubun & "　" & MstDPCDataA(i, 5)
						End If
						If MstDPCDataA(i, 6) <> "" Then
							Kubun = Kubun & "　手術・処置等１　" & MstDPCDataA(i, 6)
						End If
						If MstDPCDataA(i, 7) <> "" Then
							Kubun = Kubun & "　手術・処置等２　" & MstDPCDataA(i, 7)
						End If
						If MstDPCDataA(i, 8) <> "" Then
							Kubun = Kubun & "　副傷病　" & MstDPCDataA(i, 8)
						End If
						If MstDPCDataA(i, 9) <> "" Then
							Kubun = Kubun & "　重症度等　" & MstDPCDataA(i, 9)
						End If
						JimeiOK = True
					End If
					i += 1
				Loop
			End If
			i += 1
		Loop
		BunruiNo = BunruiNoUMO	'診断群分類番号を退避
		If Kubun <> "" Then
			GetBunruiKubun = Kubun
		Else
			GetBunruiKubun = "一致する診断群分類が見つかりません"
		End If
	End Function
#End Region

End Class
