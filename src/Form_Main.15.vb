' Builds the DPC coding section of the lsvTekiyo list view from comma-separated CD records, giving
' one list row per record plus separator and group-header rows. CodingDisp finds the CodingInfo
' entry that matches the displayed receipt and walks the CD lines of CodingData from that entry's
' start index. DispCD renders a single CD record and keeps its grouping state in the form-level
' DPCDispDate, DPCSinku and DPCJyunjyo, so consecutive calls continue one section. Both resolve an
' item code by its first digit against the MstS, MstY or MstT master tables, where a lookup result
' of 99999999 means not found, and show an unresolved code as ？（code）. Each row has seven columns:
' a blank first cell, the field-2 code, the order, a kind tag, the item code, the text and a
' ×count.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form
	
	
	
	'DPCデータのコーディング符号□□のとき
	Private Sub DispCD(ByVal ProStr As String, ByVal RecNo As Integer)
		
		' Renders one CD record split on commas: field 1 is a date, field 2 fills the code column,
		' field 3 fills the order column, field 5 is the item code, fields 6 and 7 are quantities,
		' field 8 is a unit code, field 9 is a count and field 10 is text.
		Dim mCode As String
		Dim mJyunjyo As String
		Dim InData() As String
		Dim TekiRecNo As Integer
		' An empty DPCDispDate marks the start of a display, so the khaki section header row is
		' added only then. Later calls skip it because the date is stored below, so whatever
		' starts a new display must clear DPCDispDate first.
		If DPCDispDate = "" Then
			Call TekiyoSikiri()
			
			lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("＜DPCコーディングデータ＞")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).BackColor = Color.Khaki
			
		End If
		mCode = ""
		mJyunjyo = ""
		InData = Split(ProStr, ",")
		' A new converted date or a new field-2 value opens a group with a separator and a header
		' row. The row holds the padded code, the padded order and the comment text for 840000061
		' with characters 2 to 7 of the converted date (an 8-character "12345678" gives "234567").
		If DPCDispDate <> SEItoWA(InData(1)) Or DPCSinku <> InData(2) Then
			Call TekiyoSikiri()
			DPCSinku = InData(2)
			' CInt drops leading zeros and spaces before ZeroStr formats the value with width 2,
			' so "003" and "3" both reach ZeroStr as 3.
			mCode = ZeroStr(CStr(CInt(InData(2))), 2, 0)
			DPCJyunjyo = InData(3)
			mJyunjyo = ZeroStr(CStr(CInt(InData(3))), 2, 0)
			DPCDispDate = SEItoWA(InData(1))
			
			lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(mCode)
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(mJyunjyo)
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("（" & GetCommentName(CStr(840000061), Mid(SEItoWA(InData(1)), 2, 6)) & "）")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			
		End If
		' The block above has just stored fields 2 and 3, so a record that opened a group shows a
		' blank code and order on its item row. Otherwise each column is filled only when its raw
		' string differs from the previous record's, so "3" and "03" count as different.
		If DPCSinku <> InData(2) Then
			DPCSinku = InData(2)
			mCode = ZeroStr(CStr(CInt(InData(2))), 2, 0)
		Else
			mCode = ""
		End If
		If DPCJyunjyo <> InData(3) Then
			DPCJyunjyo = InData(3)
			mJyunjyo = ZeroStr(CStr(CInt(InData(3))), 2, 0)
		Else
			mJyunjyo = ""
		End If
		
		' The first digit of the item code picks the master table and kind tag: 1 gives MstS and
		' "SI", 6 gives MstY and "IY", 7 gives MstT and "TO", and any other digit gives a
		' placeholder row.
		Select Case Mid(InData(5), 1, 1)
			Case "1"
				TekiRecNo = GetMstSRecNo(InData(5))
				Dim TekiStr As String
				' 99999999 is the not-found result of GetMstSRecNo. Column 10 = "1" with a
				' non-empty field 4 appends field 7 in full width ("005" becomes 5, then "５"),
				' followed by the unit text in column 3.
				If TekiRecNo <> 99999999 Then
					If MstSData(TekiRecNo, 10) = "1" Then
						
						If InData(4) <> "" Then
							TekiStr = MstSData(TekiRecNo, 1) & "　" & StrConv(CStr(CInt(InData(7))), VbStrConv.Wide) & MstSData(TekiRecNo, 3)
						Else
							TekiStr = MstSData(TekiRecNo, 1)
						End If
					Else
						TekiStr = MstSData(TekiRecNo, 1)
					End If
				Else
					' Unknown code: shown as ？（code）, with the full-width field 7 and a closing ？
					' appended when field 7 is present.
					If InData(7) <> "" Then
						TekiStr = "？（" & InData(5) & "）" & StrConv(CStr(CInt(InData(7))), VbStrConv.Wide) & "？"
					Else
						TekiStr = "？（" & InData(5) & "）"
					End If
				End If
				lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(mCode)
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(mJyunjyo)
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("SI")
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(InData(5))
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(TekiStr)
				' The last column is "×" plus the field 9 integer passed to SpaceStr with width 4.
				' An empty field 9 leaves the cell blank, so every row keeps seven columns.
				If InData(9) <> "" Then
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("×" & SpaceStr(CStr(CInt(InData(9))), 4, 0, False))
				Else
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
				End If
				
			Case "6"
				
				Dim TekiStr As String
				TekiRecNo = GetMstYRecNo(InData(5))
				If TekiRecNo <> 99999999 Then
					' Column 5 = "1" appends field 6 as a Double, so "1.50" shows as "１．５"
					' followed by the unit from column 3. CDbl runs on field 6 without an
					' emptiness check here, so such an item needs a numeric field 6.
					If MstYData(TekiRecNo, 5) = "1" Then
						TekiStr = MstYData(TekiRecNo, 1) & "　" & StrConv(CStr(CDbl(InData(6))), VbStrConv.Wide) & MstYData(TekiRecNo, 3)
					Else
						TekiStr = MstYData(TekiRecNo, 1)
					End If
				Else
					' A code not found in MstY falls back to ？（code）, plus the full-width field 6
					' and a trailing ？ when field 6 is present.
					If InData(6) <> "" Then
						TekiStr = "？（" & InData(5) & "）" & StrConv(CStr(CDbl(InData(6))), VbStrConv.Wide) & "？"
					Else
						TekiStr = "？（" & InData(5) & "）"
					End If
				End If
				lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(mCode)
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(mJyunjyo)
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("IY")
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(InData(5))
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(TekiStr)
				If InData(9) <> "" Then
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("×" & SpaceStr(CStr(CInt(InData(9))), 4, 0, False))
				Else
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
				End If
				
			Case "7"
				
				Dim HituyoRecNo As Integer
				Dim HituyoRaw As String
				Dim HituyoCol(10) As String
				Dim TekiBuffer As String
				
				TekiBuffer = ""
				For TekiRecNo = 0 To 10
					HituyoCol(TekiRecNo) = ""
				Next 
				' 777770000 is the free-text code: its text is the trimmed field 10 instead of
				' column 1 of a MstT row.
				If InData(5) <> "777770000" Then
					HituyoRecNo = GetMstTRecNo(InData(5))
					If HituyoRecNo <> 99999999 Then
						TekiBuffer = MstTData(HituyoRecNo, 1)
					End If
				Else
					TekiBuffer = VB.Trim(InData(10))
				End If
				If HituyoRecNo <> 99999999 Then
					HituyoRaw = MstTData(HituyoRecNo, 5)
					' Column 5 of MstT picks the format. 1 or 4 adds price per unit and quantity
					' when column 4 holds a price and the code is not free text; otherwise it adds
					' the quantity with TanniName of field 8, or shows the name alone. 2 always
					' adds price and quantity, 9 adds quantity and unit, and 0, 5 or any other
					' value leaves the text unchanged.
					Select Case HituyoRaw
						Case "1", "4"
							If MstTData(HituyoRecNo, 4) <> "" And (InData(5) <> "777770000") Then
								TekiBuffer = StrConv(TekiBuffer & "(" & CStr(CDbl(MstTData(HituyoRecNo, 4))) & "円／" & MstTData(HituyoRecNo, 3) & ")　" & CStr(CDbl(InData(6))) & MstTData(HituyoRecNo, 3), VbStrConv.Wide)
							ElseIf InData(6) <> "" Then 
								TekiBuffer = StrConv(TekiBuffer & "　" & CStr(CDbl(InData(6))) & TanniName(InData(8)), VbStrConv.Wide)
							Else
								TekiBuffer = StrConv(TekiBuffer, VbStrConv.Wide)
							End If
							
						Case "2"
							TekiBuffer = StrConv(TekiBuffer & "(" & CStr(CDbl(MstTData(HituyoRecNo, 4))) & "円／" & MstTData(HituyoRecNo, 3) & ")　" & CStr(CDbl(InData(6))) & MstTData(HituyoRecNo, 3), VbStrConv.Wide)
							
						Case "9"
							TekiBuffer = StrConv(TekiBuffer & "　" & CStr(CDbl(InData(6))) & MstTData(HituyoRecNo, 3), VbStrConv.Wide)
							
						Case "0", "5"
					End Select 
				Else
					' A code not found in MstT shows as ？（code）, with the full-width field 6 and a
					' trailing ？ when field 6 is present.
					If InData(6) <> "" Then
						TekiBuffer = "？（" & InData(5) & "）" & StrConv(CStr(CDbl(InData(6))), VbStrConv.Wide) & "？"
					Else
						TekiBuffer = "？（" & InData(5) & "）"
					End If
				End If
				' The TO row is laid out like the SI and IY rows, with the possibly widened text
				' in the sixth cell.
				lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(mCode)
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(mJyunjyo)
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("TO")
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(InData(5))
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(TekiBuffer)
				If InData(9) <> "" Then
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("×" & SpaceStr(CStr(CInt(InData(9))), 4, 0, False))
				Else
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
				End If
				
			' Any other leading digit, including an empty code, gives an untagged row showing
			' ？（code） with a blank count cell.
			Case Else
				
				lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(mCode)
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(mJyunjyo)
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(InData(5))
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("？（" & InData(5) & "）")
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
				
		End Select 
	End Sub
	
	
	
	'入院基本料・加算をコーディングデータから作成していく処理
	Private Sub CodingDisp()
		' Shows the whole coding section for the receipt at DispRezeptNo by searching CodingInfo
		' and then listing consecutive CD lines of CodingData. Grouping state lives in local W*
		' variables, so each call starts a fresh grouping.
		Dim TekiyoRecNo As Integer
		Dim i As Integer
		Dim Buf1 As Integer
		Dim Buf2 As String
		Dim Flag As Boolean
		Dim WArray() As String
		Dim WDate As String
		Dim WSinku As String
		Dim WJyunjyo As String
		Dim WCode As String
		
		i = 0
		Flag = False
		' Linear search in which a CodingInfo row matches only when all seven compared fields
		' equal, as strings, the receipt values named in the inline comments. Exit Do leaves i on
		' the first match, and without a match Flag stays False.
		Do While UBound(CodingInfo) >= i And Flag = False
			If RezeptInfo(DispRezeptNo - 1, 30) = CodingInfo(i, 2) Then '診療年
				If RezeptInfo(DispRezeptNo - 1, 10) = CodingInfo(i, 3) Then '診療月
					If RezeptInfo(DispRezeptNo - 1, 17) = CodingInfo(i, 8) Then '診療日
						If RezeptInfo(DispRezeptNo - 1, 13) = CodingInfo(i, 6) Then '調剤年月
							If RezeptInfo(DispRezeptNo - 1, 31) = CodingInfo(i, 14) Then '診療識別
								If Hokenjya = CodingInfo(i, 4) Then '保険者番号
									If K1Hutanjya = CodingInfo(i, 10) Then '第1公費負担者番号
										Flag = True
										Exit Do
									End If
								End If
							End If
						End If
					End If
				End If
			End If
			i = i + 1
		Loop 
		
		' The section header row is added whether or not a match was found.
		Call TekiyoSikiri()
		lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
		lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
		lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
		lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
		lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
		lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("＜DPCコーディングデータ＞")
		lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
		
		lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).BackColor = Color.Khaki
		
		' No matching entry: a separator and a not-found message row close the section and the
		' method returns.
		If Flag = False Then
			Call TekiyoSikiri()
			
			lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("コーディングデータが見つかりません。")
			lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
			Exit Sub
		End If
		
		' Column 0 of the matched row is a start index into CodingData. The scan moves forward to
		' the first line starting with "CD" and has no upper bound, so such a line must exist at
		' or after that index.
		Buf1 = CodingInfo(i, 0)
		Do While Mid(CodingData(Buf1), 1, 2) <> "CD"
			Buf1 = Buf1 + 1
		Loop 
		WDate = ""
		WSinku = ""
		WJyunjyo = ""
		WCode = ""
		Buf2 = ""
		
		' Processes the contiguous run of CD lines; the first line whose first two characters are
		' not "CD" ends the section.
		Do While Mid(CodingData(Buf1), 1, 2) = "CD"
			
			WArray = Split(CodingData(Buf1), ",")
			' A new field-2 value opens a group with a separator and a header row for the code,
			' the order and the comment for characters 2 to 7 of the raw field 1. Unlike DispCD,
			' field 1 is not passed through SEItoWA here.
			If WSinku <> WArray(2) Then
				Call TekiyoSikiri()
				WDate = WArray(1)
				WSinku = WArray(2)
				WCode = ZeroStr(CStr(CInt(WArray(2))), 2, 0)
				WJyunjyo = WArray(3)
				Buf2 = ZeroStr(CStr(CInt(WArray(3))), 2, 0)
				
				lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(WCode)
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(Buf2)
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("（" & GetCommentName(CStr(840000061), Mid(WArray(1), 2, 6)) & "）")
				lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
				
			Else
				' Same field-2 value but a new date: a header row with the order and the dated
				' comment is added, with a blank code column and no separator.
				If WDate <> WArray(1) Then
					WJyunjyo = WArray(3)
					Buf2 = ZeroStr(CStr(CInt(WArray(3))), 2, 0)
					WDate = WArray(1)
					
					lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(Buf2)
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("（" & GetCommentName(CStr(840000061), Mid(WArray(1), 2, 6)) & "）")
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
					
				End If
			End If
			' After either header row the W* variables already equal this record's values, so its
			' item row shows a blank code and order. Without a header, only values that changed
			' since the previous line are shown.
			If WSinku <> WArray(2) Then
				WSinku = WArray(2)
				WCode = ZeroStr(CStr(CInt(WArray(2))), 2, 0)
				
			Else
				WCode = ""
			End If
			If WJyunjyo <> WArray(3) Then
				WJyunjyo = WArray(3)
				Buf2 = ZeroStr(CStr(CInt(WArray(3))), 2, 0)
			Else
				Buf2 = ""
			End If
			
			' The item row is built by the same rules as in DispCD, reading WArray in place of
			' InData.
			Select Case Mid(WArray(5), 1, 1)
				Case "1"
					Dim TekiRecNo As Integer
					Dim TekiStr As String
					TekiRecNo = GetMstSRecNo(WArray(5))
					If TekiRecNo <> 99999999 Then
						If MstSData(TekiRecNo, 10) = "1" Then
							If WArray(4) <> "" Then
								TekiStr = MstSData(TekiRecNo, 1) & "　" & StrConv(CStr(CInt(WArray(7))), VbStrConv.Wide) & MstSData(TekiRecNo, 3)
							Else
								TekiStr = MstSData(TekiRecNo, 1)
							End If
						Else
							TekiStr = MstSData(TekiRecNo, 1)
						End If
					Else
						If WArray(7) <> "" Then
							TekiStr = "？（" & WArray(5) & "）" & StrConv(CStr(CInt(WArray(7))), VbStrConv.Wide) & "？"
						Else
							TekiStr = "？（" & WArray(5) & "）"
						End If
					End If
					lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(WCode)
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(Buf2)
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("SI")
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(WArray(5))
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(TekiStr)
					If WArray(9) <> "" Then
						lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("×" & SpaceStr(CStr(CInt(WArray(9))), 4, 0, False))
					Else
						lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
					End If
				Case "6"
					Dim TekiRecNo As Integer
					Dim TekiStr As String
					TekiRecNo = GetMstYRecNo(WArray(5))
					If TekiRecNo <> 99999999 Then
						If MstYData(TekiRecNo, 5) = "1" Then
							TekiStr = MstYData(TekiRecNo, 1) & "　" & StrConv(CStr(CDbl(WArray(6))), VbStrConv.Wide) & MstYData(TekiRecNo, 3)
						Else
							TekiStr = MstYData(TekiRecNo, 1)
						End If
					Else
						If WArray(6) <> "" Then
							TekiStr = "？（" & WArray(5) & "）" & StrConv(CStr(CDbl(WArray(6))), VbStrConv.Wide) & "？"
						Else
							TekiStr = "？（" & WArray(5) & "）"
						End If
					End If
					lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(WCode)
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(Buf2)
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("IY")
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(WArray(5))
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(TekiStr)
					If WArray(9) <> "" Then
						lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("×" & SpaceStr(CStr(CInt(WArray(9))), 4, 0, False))
					Else
						lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
					End If
					
				Case "7"
					Dim TekiRecNo As Integer
					Dim HituyoRecNo As Integer
					Dim HituyoRaw As String
					Dim HituyoCol(10) As String
					Dim TekiBuffer As String
					TekiBuffer = ""
					For TekiRecNo = 0 To 10
						HituyoCol(TekiRecNo) = ""
					Next 
					' 777770000 marks free text: its text is the trimmed field 10 instead of MstT
					' column 1.
					If WArray(5) <> "777770000" Then
						HituyoRecNo = GetMstTRecNo(WArray(5))
						If HituyoRecNo <> 99999999 Then
							TekiBuffer = MstTData(HituyoRecNo, 1)
						End If
					Else
						TekiBuffer = VB.Trim(WArray(10))
					End If
					If HituyoRecNo <> 99999999 Then
						HituyoRaw = MstTData(HituyoRecNo, 5)
						' Column 5 formats exactly as in DispCD. For 1 or 4 the price form needs a
						' non-empty column 4 and a code other than 777770000.
						Select Case HituyoRaw
							Case "1", "4"
								If MstTData(HituyoRecNo, 4) <> "" And (WArray(5) <> "777770000") Then
									TekiBuffer = StrConv(TekiBuffer & "(" & CStr(CDbl(MstTData(HituyoRecNo, 4))) & "円／" & MstTData(HituyoRecNo, 3) & ")　" & CStr(CDbl(WArray(6))) & MstTData(HituyoRecNo, 3), VbStrConv.Wide)
								ElseIf WArray(6) <> "" Then 
									TekiBuffer = StrConv(TekiBuffer & "　" & CStr(CDbl(WArray(6))) & TanniName(WArray(8)), VbStrConv.Wide)
								Else
									TekiBuffer = StrConv(TekiBuffer, VbStrConv.Wide)
								End If
							Case "2"
								TekiBuffer = StrConv(TekiBuffer & "(" & CStr(CDbl(MstTData(HituyoRecNo, 4))) & "円／" & MstTData(HituyoRecNo, 3) & ")　" & CStr(CDbl(WArray(6))) & MstTData(HituyoRecNo, 3), VbStrConv.Wide)
							Case "9"
								TekiBuffer = StrConv(TekiBuffer & "　" & CStr(CDbl(WArray(6))) & MstTData(HituyoRecNo, 3), VbStrConv.Wide)
							Case "0", "5"
						End Select 
					Else
						If WArray(6) <> "" Then
							TekiBuffer = "？（" & WArray(5) & "）" & StrConv(CStr(CDbl(WArray(6))), VbStrConv.Wide) & "？"
						Else
							TekiBuffer = "？（" & WArray(5) & "）"
						End If
					End If
					lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(WCode)
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(Buf2)
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("TO")
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(WArray(5))
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(TekiBuffer)
					If WArray(9) <> "" Then
						lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("×" & SpaceStr(CStr(CInt(WArray(9))), 4, 0, False))
					Else
						lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
					End If
					
				' A leading digit other than 1, 6 or 7 gives an untagged ？（code） row.
				Case Else
					
					lsvTekiyo.Items.Add(New System.Windows.Forms.ListViewItem(""))
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(WCode)
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(Buf2)
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add(WArray(5))
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("？（" & WArray(5) & "）")
					lsvTekiyo.Items.Item(lsvTekiyo.Items.Count - 1).SubItems.Add("")
					
			End Select 
			' Moves to the next CodingData line; the loop test then decides whether it still
			' belongs to the CD run.
			Buf1 = Buf1 + 1
			
		Loop 
		
	End Sub
	
End Class
