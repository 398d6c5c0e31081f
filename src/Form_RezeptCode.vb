' Shows the raw comma-separated records for the entry chosen by DispRezeptNo in a rich text box
' and can save that text to a file. The records come either from RezeptData or from the matching
' block of CodingData. Form load and every radio click call the same pair of display methods. Each
' method clears the box and rebuilds it, so the text always follows the current radio state. When
' the option to hide personal information is selected, chosen fields are overwritten with fixed
' strings before each record is joined back and shown.
Option Strict Off
Option Explicit On

Public Class Form_RezeptCode
    ''' <summary>
    ''' The contents radio decides which data source is shown; the click handlers below repeat this
    ''' same dispatch.
    ''' </summary>
    Private Sub Form_RezeptCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If rdiContentsRezept.Checked Then
            DispRezeptCode()
        Else
            DispCodingCode()
        End If
    End Sub

    ''' <summary>
    ''' Walks RezeptData from the entry's first record, masking and filtering each record by type,
    ''' until another data id begins or an IR or GO record appears.
    ''' </summary>
    Private Sub DispRezeptCode()
        Dim Disp As Boolean

        rtbRezeptCode.Text = ""
        Dim RecIndex As Integer = CInt(RezeptInfo(DispRezeptNo - 1, 3))
        Dim Buf() As String
        Dim MeisaiNo As Integer = 0
        Dim DataID As Integer = 0
        Dim i As Integer
        ' The only exits are an RE record with a different id and an IR or GO record, so the data
        ' must contain one of them after the start index.
        Do
            Dim RecBuf As String = ""
            Buf = Split(RezeptData(RecIndex), ",")

            ' Record types not listed here pass through unchanged and are shown or hidden
            ' according to the Disp value set by the most recent RE record.
            Select Case Buf(0)
                Case "RE"
                    MeisaiNo += 1
                    Disp = True
                    If rdiRezeptCodeMeisai.Checked Then
                        ' DispMeisaiNo is compared zero-based: with DispMeisaiNo = 1, only the
                        ' second RE record (MeisaiNo 2) and the records that follow it are shown.
                        If DispMeisaiNo <> MeisaiNo - 1 Then
                            Disp = False
                        End If
                    End If
                    ' The first RE record fixes DataID; a later RE with the same id continues the
                    ' listing, and any other id ends it.
                    Select Case DataID
                        Case 0
                            DataID = CInt(Buf(1))
                        Case CInt(Buf(1))
                            'なにもしない
                        Case Else
                            Exit Do
                    End Select
                    If rdiRezeptCodeUnDisp.Checked Then
                        If Buf(5) = "1" Then
                            Buf(4) = "レセ電　太郎"
                            ' The extra field is masked only when the SEItoWA value of field 3
                            ' reaches 43004; which index is used depends on how many fields the
                            ' record has.
                            If CInt(SEItoWA(Buf(3))) >= 43004 Then
                                If UBound(Buf) >= 37 Then
                                    Buf(36) = "レセデンタロウ"
                                ElseIf UBound(Buf) >= 29 Then
                                    Buf(28) = "レセデンタロウ"
                                End If
                            End If
                        Else
                            Buf(4) = "レセ電　花子"
                            If CInt(SEItoWA(Buf(3))) >= 43004 Then
                                If UBound(Buf) >= 37 Then
                                    Buf(36) = "レセデンハナコ"
                                ElseIf UBound(Buf) >= 29 Then
                                    Buf(28) = "レセデンハナコ"
                                End If
                            End If
                        End If

                    End If
                Case "HO"
                    If Disp Then
                        If rdiRezeptCodeUnDisp.Checked Then
                            ' Replaces the number with zeros of its trimmed length and then
                            ' left-pads it with spaces to eight characters: a 6-character value
                            ' becomes two spaces followed by "000000".
                            Buf(1) = Mid("00000000", 1, Len(Trim(Buf(1))))
                            If Len(Buf(1)) < 8 Then
                                For i = Len(Buf(1)) + 1 To 8
                                    Buf(1) = " " & Buf(1)
                                Next i
                            End If
                            Buf(2) = "ＡＢＣＤ"
                            Buf(3) = "0123-4567"
                            If Buf(10) <> "" Then
                                Buf(10) = "012"
                            End If
                        End If
                    End If
                Case "RO"
                    If Disp Then
                        If rdiRezeptCodeUnDisp.Checked Then
                            ' Unlike HO, the zeros are not padded to eight characters.
                            Buf(1) = Mid("00000000", 1, Len(Trim(Buf(1))))
                            Buf(2) = "ＡＢＣＤ"
                            Buf(3) = "０１２３"
                            Buf(9) = "27000000"
                            Buf(10) = "0123456"
                        End If
                    End If
                Case "KO"
                    If Disp Then
                        If rdiRezeptCodeUnDisp.Checked Then
                            ' Keeps the first two characters and zeroes the rest: "81136015"
                            ' becomes "81000000".
                            Buf(1) = Mid(Buf(1), 1, 2) & "000000"
                            Buf(2) = "0123456"
                        End If
                    End If
                Case "IR", "GO"
                    Disp = False
                    Exit Do
            End Select
            ' Rejoins the possibly masked fields; each field gets a leading comma, and Mid(...,2)
            ' drops the first one, so an empty field still keeps its place.
            If Disp Then
                For Each Item As String In Buf
                    RecBuf = RecBuf & "," & Item
                Next
                RecBuf = Mid(RecBuf, 2)
                rtbRezeptCode.Text = rtbRezeptCode.Text & RecBuf & vbCrLf
            End If
            RecIndex += 1
        Loop
    End Sub

    ''' <summary>
    ''' Finds the CodingInfo row matching the current entry, then lists the CodingData records from
    ''' that row's start index through its run of CD records.
    ''' </summary>
    Private Sub DispCodingCode()
        Dim Index As Integer = 0
        Dim GoFlag As Boolean = False

        ' Linear search; a row must match six RezeptInfo columns plus Hokenjya and K1Hutanjya, and
        ' Index is left on the first full match.
        Do While UBound(CodingInfo) >= Index And GoFlag = False
            If RezeptInfo(DispRezeptNo - 1, 30) = CodingInfo(Index, 2) AndAlso _
                RezeptInfo(DispRezeptNo - 1, 14) = CodingInfo(Index, 7) AndAlso _
                RezeptInfo(DispRezeptNo - 1, 10) = CodingInfo(Index, 3) AndAlso _
                RezeptInfo(DispRezeptNo - 1, 17) = CodingInfo(Index, 8) AndAlso _
                RezeptInfo(DispRezeptNo - 1, 13) = CodingInfo(Index, 6) AndAlso _
                RezeptInfo(DispRezeptNo - 1, 31) = CodingInfo(Index, 14) Then
                If Hokenjya = CodingInfo(Index, 4) AndAlso _
                    K1Hutanjya = CodingInfo(Index, 10) Then
                    GoFlag = True
                    Exit Do
                End If
            End If
            Index += 1
        Loop

        ' With no match the box holds only a not-found message, which also makes the save button
        ' write that message.
        If GoFlag = False Then
            rtbRezeptCode.Text = "ＤＰＣコーディングデータが見つかりませんでした。"
            Exit Sub
        End If
        rtbRezeptCode.Text = ""

        ' Column 0 of the matched row is the index in CodingData where this entry's records start.
        Dim RecIndex As Integer = CInt(CodingInfo(Index, 0))

        Dim Buf() As String
        Dim CodingFlg As Boolean = False
        Dim Itemindex As Integer
        Dim DataID As Integer = 0
        Do
            Dim RecBuf As String = ""
            Buf = Split(CodingData(RecIndex), ",")

            ' Every record is output here with no Disp filter, so the detail-number selection has
            ' no effect on coding data, and RO records are not masked.
            Select Case Buf(0)
                Case "RE"
                    Select Case DataID
                        Case 0
                            DataID = CInt(Buf(1))
                        Case CInt(Buf(1))
                            'なにもしない
                        Case Else
                            Exit Do
                    End Select
                    If rdiRezeptCodeUnDisp.Checked Then
                        If Buf(5) = "1" Then
                            Buf(4) = "レセ電　太郎"
                        Else
                            Buf(4) = "レセ電　花子"
                        End If
                        ' Keeps the first five characters of the SEItoWA result and appends "01".
                        Buf(6) = Mid(SEItoWA(Buf(6)), 1, 5) & "01"
                    End If
                Case "HO"
                    If rdiRezeptCodeUnDisp.Checked Then
                        Buf(1) = Mid("00000000", 1, Len(Trim(Buf(1))))
                        If Len(Buf(1)) < 8 Then
                            For Itemindex = Len(Buf(1)) + 1 To 8
                                Buf(1) = " " & Buf(1)
                            Next Itemindex
                        End If
                        Buf(2) = "ＡＢＣＤ"
                        Buf(3) = "0123-4567"
                        If Buf(10) <> "" Then
                            Buf(10) = "012"
                        End If
                    End If
                Case "KO"
                    If rdiRezeptCodeUnDisp.Checked Then
                        Buf(1) = Mid(Buf(1), 1, 2) & "000000"
                        Buf(2) = "0123456"
                    End If
                ' Marks that the CD block has started, which changes the Loop While test below.
                Case "CD"
                    CodingFlg = True
                Case "IR", "GO"
                    Exit Do
            End Select
            For Each Item As String In Buf
                RecBuf = RecBuf & "," & Item
            Next
            RecBuf = Mid(RecBuf, 2)
            rtbRezeptCode.Text = rtbRezeptCode.Text & RecBuf & vbCrLf
            ' The test reads the next record after this increment and uses the non-short-circuit
            ' And and Or: it continues before any CD record and through consecutive CD records,
            ' then stops at the first non-CD record. For RE,HO,CD,CD,SY it outputs RE through the
            ' second CD.
            RecIndex += 1
        Loop While (Not CodingFlg And Mid(CodingData(RecIndex), 1, 2) <> "CD") Or Mid(CodingData(RecIndex), 1, 2) = "CD"
    End Sub

    ''' <summary>
    ''' Switching masking on or off rebuilds the text, so the saved file always matches the current
    ''' choice.
    ''' </summary>
    Private Sub rdiRezeptCodeUnDisp_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdiRezeptCodeDisp.Click, rdiRezeptCodeUnDisp.Click
        If rdiContentsRezept.Checked Then
            DispRezeptCode()
        Else
            DispCodingCode()
        End If
    End Sub

    ''' <summary>
    ''' The detail-number radios only affect DispRezeptCode; DispCodingCode ignores them.
    ''' </summary>
    Private Sub rdiRezeptCodeRezept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdiRezeptCodeRezept.Click, rdiRezeptCodeMeisai.Click
        If rdiContentsRezept.Checked Then
            DispRezeptCode()
        Else
            DispCodingCode()
        End If
    End Sub
    Private Sub rdiContentsRezept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdiContentsRezept.Click, rdiContentsCoding.Click
        If rdiContentsRezept.Checked Then
            DispRezeptCode()
        Else
            DispCodingCode()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnRezeptCodeSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRezeptCodeSave.Click

        ' An empty box means nothing has been displayed, so the save dialog is never opened in
        ' that case.
        If rtbRezeptCode.Text = "" Then
            MsgBox("保存するデータがありません", vbOKOnly + vbInformation, "レセプト電算コード保存")
            Exit Sub
        End If

        ' An empty path means no file was chosen, and nothing is written.
        Dim SaveFilePath As String = GetOutFilePath("レセプト電算コードの保存先", "")

        If SaveFilePath <> "" Then
            Try
                ' Saves exactly the text on screen, so the masking choice at that moment decides
                ' what is written, in the system code page the claim files are read with.
                System.IO.File.WriteAllLines(SaveFilePath, rtbRezeptCode.Lines, System.Text.Encoding.GetEncoding(0))
                ' The closing message depends on the masking choice, because masking covers only
                ' fixed fields and not free text inside the records.
                If rdiRezeptCodeUnDisp.Checked Then
                    MsgBox("レセプト電算コードを保存しました。" & vbCrLf & vbCrLf & _
                        "個人情報を表示しない設定になっていますが、個人情報がコメントや症状詳記等のテキストで含まれる場合があります。" & vbCrLf & _
                        "出力した内容をご確認ください。", vbOKOnly + vbInformation, "レセプト電算コード保存")

                Else
                    MsgBox("レセプト電算コードを保存しました。" & vbCrLf & vbCrLf & _
                        "個人情報が含まれていますので、出力情報の取り扱いには十分注意してください。", vbOKOnly + vbInformation, "レセプト電算コード保存")
                End If
            Catch Exc As Exception
                MsgBox("Error:" & Exc.Message & vbCrLf & "レセプト電算コード保存中にエラーが発生しました。" & vbCrLf & "処理を中断します", vbOKOnly + vbCritical, "レセプト電算コード保存")
                Exit Sub
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The return type is undeclared, so it returns Object; the caller assigns it to a String,
    ''' which Option Strict Off allows.
    ''' </summary>
    Private Function GetOutFilePath(ByVal TitleStr As String, ByVal FolderPath As String)

        With SaveFileDialog1
            .Title = TitleStr
            ' The name is cleared before showing the dialog because the dialog result is not
            ' checked; FileName alone tells the caller whether a file was chosen.
            .FileName = ""
            If FolderPath <> "" Then
                .InitialDirectory = FolderPath
            End If
            .Filter = "テキスト形式ファイル|*.txt"
            .FilterIndex = 1
            .ShowDialog()
            GetOutFilePath = .FileName
        End With

    End Function

End Class
