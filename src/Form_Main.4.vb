' Saves the shared settings to Setup.ini as "Key = value" lines grouped under apostrophe-prefixed
' headings, and loads settings by reading the user information before the common settings.
' WriteSetup chooses the folder, then writes the common, special, master, receipt and DPC coding
' sections in a fixed order from form-level fields and arrays that are filled elsewhere. A write
' error closes the file and shows a critical message instead of propagating.
Option Strict Off
Option Explicit On

Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form
	
	'設定情報を書き出す
	Private Sub WriteSetup()
		Dim filenumber As Integer
		Dim inifile As String
		
		
		' An empty NetworkFolder puts the file in ProcPath; otherwise the network folder is used.
		' The name is appended directly, so either folder string must already end with a path
		' separator.
		If NetworkFolder = "" Then
			inifile = ProcPath & "Setup.ini"
		Else
			inifile = NetworkFolder & "Setup.ini"
		End If
		
		' The file number is taken before Try so that Catch can close the same number.
		filenumber = FreeFile
		Try 
			' OpenMode.Output truncates any existing file, so an error part way through leaves a
			' partly written file.
			FileOpen(filenumber, inifile, OpenMode.Output)
			' PrintLine adds its own line break, so the extra vbCrLf leaves a blank line after the
			' group.
			PrintLine(filenumber, "'共通設定情報" & vbCrLf)
			PrintLine(filenumber, "'" & ProcName)
			PrintLine(filenumber, "Version = " & ProcVer & vbCrLf)
			PrintLine(filenumber, "'[共通フォルダ設定]")
			PrintLine(filenumber, "SharedFilterFolder = " & SharedFilterFolder & vbCrLf)
			PrintLine(filenumber, "'[特殊設定]")
			PrintLine(filenumber, "SpecialSetting = " & SpecialSetting)
			PrintLine(filenumber, "SpecialKaCnt = " & SpecialKaCnt)
			Dim i, j As Integer
			Dim strTmp As String
			' Each code gets its own SpecialKaCode line after the count line. For example, a count
			' of 2 writes SpecialKaCnt = 2 followed by two SpecialKaCode lines. A count of 0
			' writes no code lines.
			If SpecialKaCnt <> 0 Then
				For i = 0 To SpecialKaCnt - 1
					PrintLine(filenumber, "SpecialKaCode = " & SpecialKaCode(i))
				Next 
			End If
			PrintLine(filenumber, "SpecialIDHyphen = " & SpecialIDHyphen)
			PrintLine(filenumber, "SpecialIDPlace = " & SpecialIDPlace)
			PrintLine(filenumber, "SpecialIDPlaceSt = " & SpecialIDPlaceSt)
			PrintLine(filenumber, "SpecialIDPlaceEd = " & SpecialIDPlaceEd)
			PrintLine(filenumber, "SpecialIDNotZeroClear = " & SpecialIDNotZeroClear)
			PrintLine(filenumber, "SpecialIDUseSearchOnly = " & SpecialIDUseSearchOnly & vbCrLf)
			PrintLine(filenumber, "SpecialMemoSyobyoCode = " & SpecialMemoSyobyoCode)
			PrintLine(filenumber, "SpecialMemoSyobyoKaisi = " & SpecialMemoSyobyoKaisi)
			PrintLine(filenumber, "SpecialMemoSyobyoTenki = " & SpecialMemoSyobyoTenki)
			PrintLine(filenumber, "SpecialMemoSyobyoNoDelete = " & SpecialMemoSyobyoNoDelete & vbCrLf)
			PrintLine(filenumber, "SpecialMemoTekiyoHutan = " & SpecialMemoTekiyoHutan)
			PrintLine(filenumber, "SpecialMemoTekiyoSinku = " & SpecialMemoTekiyoSinku)
			PrintLine(filenumber, "SpecialMemoTekiyoJyun = " & SpecialMemoTekiyoJyun)
			PrintLine(filenumber, "SpecialMemoTekiyoSyubetu = " & SpecialMemoTekiyoSyubetu)
			PrintLine(filenumber, "SpecialMemoTekiyoCode = " & SpecialMemoTekiyoCode)
			PrintLine(filenumber, "SpecialMemoTekiyoTenKai = " & SpecialMemoTekiyoTenKai & vbCrLf)
			PrintLine(filenumber, "SpecialMemoReturn = " & SpecialMemoReturn & vbCrLf)
			PrintLine(filenumber, "SpecialFilterNyuTaiin = " & SpecialFilterNyuTaiin & vbCrLf)
			PrintLine(filenumber, "SpecialFilterNyuTaiinType = " & SpecialFilterNyuTaiinType & vbCrLf)
			PrintLine(filenumber, "SpecialStillSyobyoCode = " & SpecialStillSyobyoCode)
			PrintLine(filenumber, "SpecialCheckLabel = " & SpecialCheckLabel & vbCrLf)
			PrintLine(filenumber, "SpecialHardCopy = " & SpecialHardCopy & vbCrLf)
			PrintLine(filenumber, "SpecialTenkenNenGetu = " & SpecialTenkenNenGetu)
			PrintLine(filenumber, "SpecialTenkenSystem = " & SpecialTenkenSystem)
			PrintLine(filenumber, "SpecialTenkenFilePath = " & SpecialTenkenFilePath)
			PrintLine(filenumber, "SpecialTenkenUseEditID = " & SpecialTenkenUseEditID & vbCrLf)
			PrintLine(filenumber, "SpecialAdminMode = " & SpecialAdminMode)
			PrintLine(filenumber, "SpecialUserID = " & SpecialUserID)
			PrintLine(filenumber, "SpecialUserIDName = " & SpecialUserIDName & vbCrLf)
			PrintLine(filenumber, "'[マスタファイル設定]")
			PrintLine(filenumber, "MasterFolder = " & MasterFolder)
			' Any value other than 1 is saved as 2.
			If MasterUseType = 1 Then
				PrintLine(filenumber, "MasterUseType = 1")
			Else
				PrintLine(filenumber, "MasterUseType = 2")
			End If
			' The loop stops at UBound - 1, so the row at the upper bound is never written. With
			' UBound 10, only rows 0 to 9 are checked. Rows with an empty first column are
			' skipped.
			For i = 0 To UBound(MasterFile, 1) - 1
				If MasterFile(i, 0) <> "" Then
					PrintLine(filenumber, "Master = " & MasterFile(i, 0) & "," & MasterFile(i, 1) & "," & MasterFile(i, 2) & "," & MasterFile(i, 3) & "," & MasterFile(i, 4) & "," & MasterFile(i, 5) & "," & MasterFile(i, 6) & "," & MasterFile(i, 7))
				End If
			Next 
			PrintLine(filenumber, "")
			
			PrintLine(filenumber, "'[レセプトファイル設定]")
			PrintLine(filenumber, "TenkenRezeptFolder = " & TenkenRezeptFolder)
			PrintLine(filenumber, "SeikyuRezeptFolder = " & SeikyuRezeptFolder)
			PrintLine(filenumber, "")
			PrintLine(filenumber, "'--- 点検用レセプトファイル ---")
			' The count line appears only when row 0 has a key. Its value is the array's upper
			' bound, not the number of TenkenRezept lines written below.
			If TenkenRezeptS(0, 0) <> "" Then
				PrintLine(filenumber, "TenkenRezeptCount = " & UBound(TenkenRezeptS, 1))
			End If
			For i = 0 To UBound(TenkenRezeptS, 1) - 1
				If TenkenRezeptS(i, 0) <> "" Then
					' A record is column 0, then S columns 1 to 20, then K columns 1 to 20, joined
					' by commas into 41 fields. Values are not quoted, so a comma inside a value
					' adds a field.
					strTmp = TenkenRezeptS(i, 0)
					For j = 1 To 20
						strTmp = strTmp & "," & TenkenRezeptS(i, j)
					Next j
					For j = 1 To 20
						strTmp = strTmp & "," & TenkenRezeptK(i, j)
					Next j
					PrintLine(filenumber, "TenkenRezept = " & strTmp)
				End If
			Next 
			PrintLine(filenumber, "")
			
			PrintLine(filenumber, "'--- 請求済レセプトファイル ---")
			If SeikyuRezeptS(0, 0) <> "" Then
				PrintLine(filenumber, "SeikyuRezeptCount = " & UBound(SeikyuRezeptS, 1))
			End If
			For i = 0 To UBound(SeikyuRezeptS, 1) - 1
				If SeikyuRezeptS(i, 0) <> "" Then
					strTmp = SeikyuRezeptS(i, 0)
					For j = 1 To 20
						strTmp = strTmp & "," & SeikyuRezeptS(i, j)
					Next j
					For j = 1 To 20
						strTmp = strTmp & "," & SeikyuRezeptK(i, j)
					Next j
					PrintLine(filenumber, "SeikyuRezept = " & strTmp)
				End If
			Next 
			PrintLine(filenumber, "")
			
			PrintLine(filenumber, "'[DPCコーディングファイル設定]")
			PrintLine(filenumber, "")
			PrintLine(filenumber, "'--- 点検用DPCコーディングファイル ---")
			' DPC coding records follow the same shape as the receipt records but use 10 columns
			' from each array, giving 21 fields per line.
			If TenkenRezeptDS(0, 0) <> "" Then
				PrintLine(filenumber, "TenkenCodingCount = " & UBound(TenkenRezeptDS, 1))
			End If
			For i = 0 To UBound(TenkenRezeptDS, 1) - 1
				If TenkenRezeptDS(i, 0) <> "" Then
					strTmp = TenkenRezeptDS(i, 0)
					For j = 1 To 10
						strTmp = strTmp & "," & TenkenRezeptDS(i, j)
					Next j
					For j = 1 To 10
						strTmp = strTmp & "," & TenkenRezeptDK(i, j)
					Next j
					PrintLine(filenumber, "TenkenCoding = " & strTmp)
				End If
			Next 
			PrintLine(filenumber, "")
			
			PrintLine(filenumber, "'--- 請求済DPCコーディングファイル ---")
			If SeikyuRezeptDS(0, 0) <> "" Then
				PrintLine(filenumber, "SeikyuCodingCount = " & UBound(SeikyuRezeptDS, 1))
			End If
			For i = 0 To UBound(SeikyuRezeptDS, 1) - 1
				If SeikyuRezeptDS(i, 0) <> "" Then
					strTmp = SeikyuRezeptDS(i, 0)
					For j = 1 To 10
						strTmp = strTmp & "," & SeikyuRezeptDS(i, j)
					Next j
					For j = 1 To 10
						strTmp = strTmp & "," & SeikyuRezeptDK(i, j)
					Next j
					PrintLine(filenumber, "SeikyuCoding = " & strTmp)
				End If
			Next 
			PrintLine(filenumber, "")
			
			' The file is closed only after every section has been written.
			FileClose(filenumber)
		Catch excpt As Exception
			' The file is closed again here because the error may occur while it is still open.
			' The exception is not rethrown, so the caller continues as if the save had finished.
			FileClose(filenumber)
			MsgBox("Error:" & excpt.Message & vbCrLf & "正常終了に失敗しました。" & vbCrLf & "設定ファイルの書き出し中にエラーが発生しました。", MsgBoxStyle.Critical, ProcName & "の終了")
		End Try
	End Sub
	
	'設定ファイルを読み込む
	Private Sub ReadIniFile()
		' The user information is read first, then the common settings.
		ReadSetupUser() '利用者情報を読み込む
		ReadSetup() '設定情報（共通）を読み込む
	End Sub
End Class
