' Loads the program's settings from Setup.ini into form-level fields and, when the form closes,
' confirms the exit and writes the ini file back. ReadSetup reads the file twice: the first pass
' only counts "master" lines so MasterFile can be sized, and the second dispatches every key=value
' line by its lowercased key. Table rows are first kept as raw comma-separated lines and split
' into their S/K or DS/DK arrays only after the file is closed, with non-blank S-prefixed folder
' fields overriding the file's folder keys. Form1_Closing asks for confirmation, calls MemoGet and
' MemoCheck, and cancels the close if the user chooses to save memos.
Imports System.ComponentModel

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub ReadSetup()
        Dim fnum, i As Integer
        Dim fname, buf, Prefix, Value As String

        ' The file name is appended directly to the folder, so both NetworkFolder and ProcPath
        ' must already end with a path separator.
        If NetworkFolder = "" Then
            fname = ProcPath & "Setup.ini"
        Else
            fname = NetworkFolder & "Setup.ini"
        End If

        ' One free file number serves both passes; each pass opens and closes it in turn.
        fnum = FreeFile()

#Region "Read setup..."

        Dim MasterCnt As Integer = 0
        Dim Temp() As String
        Dim DataCnt As Integer

        Dim TenkenRezeptCnt As Integer = 0
        Dim SeikyuRezeptCnt As Integer = 0

        ' Each line array starts with two slots and an empty slot 0. An empty slot 0 later means
        ' no lines of that kind were read, and the split step is skipped.
        Dim TenkenRezeptLine(1) As String
        Dim SeikyuRezeptLine(1) As String

        Dim TenkenCodingCnt As Integer = 0
        Dim SeikyuCodingCnt As Integer = 0

        Dim TenkenCodingLine(1) As String
        Dim SeikyuCodingLine(1) As String

        Dim SpecialKaIdx As Integer = 0

        TenkenRezeptLine(0) = ""
        SeikyuRezeptLine(0) = ""
        TenkenCodingLine(0) = ""
        SeikyuCodingLine(0) = ""

        Dim MasterSCnt As Integer = 0

        Try
            ' Counting pass. The key is the text before the first "=", trimmed and lowercased, and
            ' the value is the trimmed text after it; for example "  Master = a,b " gives key
            ' "master" and value "a,b". Lines without "=" are skipped.
            FileOpen(fnum, fname, OpenMode.Input)
            Do While Not EOF(fnum)
                buf = LineInput(fnum)
                If InStr(buf, "=") >= 1 Then
                    Prefix = LCase(Trim(Microsoft.VisualBasic.Left(buf, InStr(buf, "=") - 1)))
                    Value = Trim(Microsoft.VisualBasic.Right(buf, Len(buf) - InStr(buf, "=")))
                    If Prefix = "master" Then
                        MasterSCnt = MasterSCnt + 1
                    End If
                End If
            Loop
            FileClose(fnum)
        Catch ex As Exception
            ' On a read error the count so far is kept, and MasterFile is still sized from it
            ' below.
            FileClose(fnum)
            MsgBox("Error:" & ex.Message & vbCrLf & "設定ファイルの読み込み中にエラーが発生しました。" & vbCrLf & _
                   "エラー発生箇所以降の設定の読み込みを中止します。", vbExclamation, "設定ファイルの読み込み")
        End Try

        ' An upper bound of MasterSCnt gives MasterSCnt+1 rows and eight columns (0 to 7). For
        ' example, three master lines give rows 0 to 3, and rows 0 to 2 are filled. Cell (0,0)
        ' holds an empty string instead of Nothing when no master line exists.
        ReDim MasterFile(MasterSCnt, 7)
        MasterFile(0, 0) = ""

        Try
            FileOpen(fnum, fname, OpenMode.Input)
            Do While Not EOF(fnum)
                buf = LineInput(fnum)

                If InStr(buf, "=") >= 1 Then
                    Prefix = LCase(Trim(Microsoft.VisualBasic.Left(buf, InStr(buf, "=") - 1)))
                    Value = Trim(Microsoft.VisualBasic.Right(buf, Len(buf) - InStr(buf, "=")))

                    ' Keys not listed here are ignored. A scalar key that appears more than once
                    ' keeps its last value.
                    Select Case Prefix
                        Case "sharedfilterfolder"
                            SharedFilterFolder = Value
                        Case "specialkacnt"
                            ' The value is converted implicitly to a number, and ReDim gives
                            ' SpecialKaCnt+1 empty slots. This key must come before its
                            ' specialkacode lines, because a later ReDim discards codes already
                            ' stored.
                            SpecialKaCnt = Value
                            ReDim SpecialKaCode(SpecialKaCnt)
                        Case "specialkacode"
                            ' Codes fill SpecialKaCode from slot 0 in file order.
                            SpecialKaCode(SpecialKaIdx) = Trim(Value)
                            SpecialKaIdx = SpecialKaIdx + 1
                        Case "specialsetting"
                            SpecialSetting = Value
                        Case "specialidhyphen"
                            SpecialIDHyphen = Value
                        Case "specialidplace"
                            SpecialIDPlace = Value
                        Case "specialidplacest"
                            SpecialIDPlaceSt = Value
                        Case "specialidplaceed"
                            SpecialIDPlaceEd = Value
                        Case "specialidnotzeroclear"
                            SpecialIDNotZeroClear = Value
                        Case "specialidusesearchonly"
                            SpecialIDUseSearchOnly = Value
                        Case "specialmemosyobyocode"
                            SpecialMemoSyobyoCode = Value
                        Case "specialmemosyobyokaisi"
                            SpecialMemoSyobyoKaisi = Value
                        Case "specialmemosyobyotenki"
                            SpecialMemoSyobyoTenki = Value
                        Case "specialmemosyobyonodelete"
                            SpecialMemoSyobyoNoDelete = Value
                        Case "specialmemotekiyohutan"
                            SpecialMemoTekiyoHutan = Value
                        Case "specialmemotekiyosinku"
                            SpecialMemoTekiyoSinku = Value
                        Case "specialmemotekiyojyun"
                            SpecialMemoTekiyoJyun = Value
                        Case "specialmemotekiyosyubetu"
                            SpecialMemoTekiyoSyubetu = Value
                        Case "specialmemotekiyocode"
                            SpecialMemoTekiyoCode = Value
                        Case "specialmemotekiyotenkai"
                            SpecialMemoTekiyoTenKai = Value
                        Case "specialmemoreturn"
                            SpecialMemoReturn = Value
                        Case "specialfilternyutaiin"
                            SpecialFilterNyuTaiin = Value
                        Case "specialfilternyutaiintype"
                            SpecialFilterNyuTaiinType = Value
                        Case "specialstillsyobyocode"
                            SpecialStillSyobyoCode = Value
                        Case "specialchecklabel"
                            SpecialCheckLabel = Value
                            ' A value of 1 selects the first checkbox caption, and any other value
                            ' selects the second.
                            If SpecialCheckLabel = 1 Then
                                chkTenken.Text = "未点検"
                            Else
                                chkTenken.Text = "点検済"
                            End If
                        Case "specialhardcopy"
                            SpecialHardCopy = Value
                        Case "specialtenkennengetu"
                            SpecialTenkenNenGetu = Value
                        Case "specialtenkensystem"
                            SpecialTenkenSystem = Value
                        Case "specialtenkenfilepath"
                            SpecialTenkenFilePath = Value
                        Case "specialtenkenuseeditid"
                            SpecialTenkenUseEditID = Value
                        Case "specialadminmode"
                            SpecialAdminMode = Value
                        Case "specialuserid"
                            SpecialUserID = Value
                        Case "specialuseridname"
                            SpecialUserIDName = Trim(Value)

                        Case "masterusetype", "masteruse"
                            ' Only the exact text "1" turns master use on. Any other value, such
                            ' as "yes", sets it to 0.
                            If Value = "1" Then
                                MasterUseType = 1
                            Else
                                MasterUseType = 0
                            End If

                        Case "masterfolder", "foldermaster"
                            MasterFolder = Value

                        Case "master"
                            ' The value needs at least seven comma-separated fields (0 to 6).
                            ' Fewer fields raise an exception in the outer Try, and reading stops
                            ' there. An eighth field is optional, and fields after it are ignored.
                            Temp = Split(Value, ",")
                            MasterFile(MasterCnt, 0) = Temp(0)
                            MasterFile(MasterCnt, 1) = Temp(1)
                            MasterFile(MasterCnt, 2) = Temp(2)
                            MasterFile(MasterCnt, 3) = Temp(3)
                            MasterFile(MasterCnt, 4) = Temp(4)
                            MasterFile(MasterCnt, 5) = Temp(5)
                            MasterFile(MasterCnt, 6) = Temp(6)
                            If UBound(Temp) >= 7 Then
                                MasterFile(MasterCnt, 7) = Temp(7)
                            Else
                                ' If only seven fields are given, for example "a,b,c,d,e,f,g",
                                ' column 7 gets the placeholder "－".
                                MasterFile(MasterCnt, 7) = "－"
                            End If
                            MasterCnt = MasterCnt + 1

                        Case "tenkenrezeptfolder"
                            TenkenRezeptFolder = Value

                        Case "seikyurezeptfolder"
                            SeikyuRezeptFolder = Value

                        Case "tenkenrezeptcount"
                            ' Each count key reallocates its S and K tables with rows 0 to DataCnt
                            ' and columns 0 to 21, and its line array with DataCnt+1 slots. The
                            ' count must come before its data lines, because ReDim clears lines
                            ' already collected.
                            DataCnt = CInt(Value)
                            ReDim TenkenRezeptS(DataCnt, 21)
                            ReDim TenkenRezeptK(DataCnt, 21)
                            ReDim TenkenRezeptLine(DataCnt)

                        Case "seikyurezeptcount"
                            DataCnt = CInt(Value)
                            ReDim SeikyuRezeptS(DataCnt, 21)
                            ReDim SeikyuRezeptK(DataCnt, 21)
                            ReDim SeikyuRezeptLine(DataCnt)

                        Case "tenkenrezept"
                            ' Raw lines are stored in file order and split only after the file is
                            ' closed.
                            TenkenRezeptLine(TenkenRezeptCnt) = Value
                            TenkenRezeptCnt = TenkenRezeptCnt + 1

                        Case "seikyurezept"
                            SeikyuRezeptLine(SeikyuRezeptCnt) = Value
                            SeikyuRezeptCnt = SeikyuRezeptCnt + 1

                        Case "tenkencodingcount"
                            DataCnt = CInt(Value)
                            ' Coding tables get rows 0 to DataCnt and columns 0 to 11. The split
                            ' step below fills columns 0 to 10.
                            ReDim TenkenRezeptDS(DataCnt, 11)
                            ReDim TenkenRezeptDK(DataCnt, 11)
                            ReDim TenkenCodingLine(DataCnt)

                        Case "seikyucodingcount"
                            DataCnt = CInt(Value)
                            ReDim SeikyuRezeptDS(DataCnt, 11)
                            ReDim SeikyuRezeptDK(DataCnt, 11)
                            ReDim SeikyuCodingLine(DataCnt)

                        Case "tenkencoding"
                            TenkenCodingLine(TenkenCodingCnt) = Value
                            TenkenCodingCnt = TenkenCodingCnt + 1

                        Case "seikyucoding"
                            SeikyuCodingLine(SeikyuCodingCnt) = Value
                            SeikyuCodingCnt = SeikyuCodingCnt + 1

                    End Select
                End If
            Loop
            ' The file is closed before the collected lines are parsed. Because parsing is still
            ' inside the same Try, a malformed line stops the remaining tables from being filled.
            FileClose(fnum)
#End Region

#Region "Set variables..."

            ' A non-blank S-prefixed value replaces the folder read from the file. A blank or
            ' whitespace-only value leaves the file's folder in place.
            If Trim(SMasterFolder) <> "" Then
                MasterFolder = SMasterFolder
            End If
            If Trim(STenkenRezeptFolder) <> "" Then
                TenkenRezeptFolder = STenkenRezeptFolder
            End If
            If Trim(SSeikyuRezeptFolder) <> "" Then
                SeikyuRezeptFolder = SSeikyuRezeptFolder
            End If

            If TenkenRezeptLine(0) <> "" Then
                ' The loop stops at UBound-1, so a count of 3 gives a line array of 0 to 3 and
                ' parses rows 0 to 2 only. Field 0 goes to column 0 of both tables, fields 1 to 20
                ' fill S, and fields 21 to 40 fill K; for example, Temp(21) lands in K column 1.
                ' Each line therefore needs 41 fields.
                For i = 0 To UBound(TenkenRezeptLine) - 1
                    Temp = Split(TenkenRezeptLine(i), ",")
                    TenkenRezeptS(i, 0) = Temp(0)
                    TenkenRezeptK(i, 0) = Temp(0)
                    For DataCnt = 1 To 20
                        TenkenRezeptS(i, DataCnt) = Temp(DataCnt)
                        TenkenRezeptK(i, DataCnt) = Temp(DataCnt + 20)
                    Next
                Next
            End If

            If SeikyuRezeptLine(0) <> "" Then
                ' Same layout as the Tenken rows: 41 fields per line, with fields 1 to 20 going to
                ' S and fields 21 to 40 going to K.
                For i = 0 To UBound(SeikyuRezeptLine) - 1
                    Temp = Split(SeikyuRezeptLine(i), ",")
                    SeikyuRezeptS(i, 0) = Temp(0)
                    SeikyuRezeptK(i, 0) = Temp(0)
                    For DataCnt = 1 To 20
                        SeikyuRezeptS(i, DataCnt) = Temp(DataCnt)
                        SeikyuRezeptK(i, DataCnt) = Temp(DataCnt + 20)
                    Next
                Next
            End If

            If TenkenCodingLine(0) <> "" Then
                ' Coding lines use 21 fields: field 0 goes to column 0 of both tables, fields 1 to
                ' 10 fill DS, and fields 11 to 20 fill DK.
                For i = 0 To UBound(TenkenCodingLine) - 1
                    Temp = Split(TenkenCodingLine(i), ",")
                    TenkenRezeptDS(i, 0) = Temp(0)
                    TenkenRezeptDK(i, 0) = Temp(0)
                    For DataCnt = 1 To 10
                        TenkenRezeptDS(i, DataCnt) = Temp(DataCnt)
                        TenkenRezeptDK(i, DataCnt) = Temp(DataCnt + 10)
                    Next
                Next
            End If

            If SeikyuCodingLine(0) <> "" Then
                ' Same 21-field split as the Tenken coding lines, filling SeikyuRezeptDS and
                ' SeikyuRezeptDK.
                For i = 0 To UBound(SeikyuCodingLine) - 1
                    Temp = Split(SeikyuCodingLine(i), ",")
                    SeikyuRezeptDS(i, 0) = Temp(0)
                    SeikyuRezeptDK(i, 0) = Temp(0)
                    For DataCnt = 1 To 10
                        SeikyuRezeptDS(i, DataCnt) = Temp(DataCnt)
                        SeikyuRezeptDK(i, DataCnt) = Temp(DataCnt + 10)
                    Next
                Next
            End If

#End Region

        Catch ex As Exception
            ' Settings assigned before the failing line are kept, and everything after it stays at
            ' its previous values.
            FileClose(fnum)
            MsgBox("Error:" & ex.Message & vbCrLf & "設定ファイルの読み込み中にエラーが発生しました。" & vbCrLf & _
                   "エラー発生箇所以降の設定の読み込みを中止します。", vbExclamation, "設定ファイルの読み込み")
        End Try

    End Sub

  ' Exit procedure for when form is closing . . .
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' In update mode the form closes without confirmation, without the memo check, and without
        ' WriteIniFile.
        If UpdateMode = True Then Exit Sub

        ' Ask if they really want to close
        If MsgBox(ProcName & "を終了しますか？", vbQuestion + MsgBoxStyle.YesNo, "終了") = vbNo Then
          e.Cancel = True    ' This tells it not to go ahead with closing

            Exit Sub
        End If

        ' MemoGet runs before the memo check, and it runs even when no rezept data is loaded.
        MemoGet()
        ' With RezeptMax at 0 the memo prompt is skipped and closing goes on to WriteIniFile.
        If RezeptMax <> 0 Then
            If MemoCheck() Then
                ' Answering Yes cancels the close so the memo list can be saved first, and
                ' WriteIniFile is not called. Answering No continues and closes without saving
                ' memos.
                If MsgBox("メモが入力されています。" & vbCrLf & "終了前にメモリストを保存しますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "終了") = vbYes Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        ' Reached only when closing actually proceeds, so the ini file is written once, just
        ' before the form closes.
        WriteIniFile()

    End Sub

End Class
