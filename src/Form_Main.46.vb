' Saves the current receipt-checking session to "State.csv" under ProcPath as one "Key = value"
' line per setting. The handler first calls MemoGet. It stops without writing if RezeptMax is zero
' or the user answers No. Otherwise it writes, in order: coding-file entries, receipt-file
' entries, the result panel's state and column widths, and the filter settings (with five content
' tables only when FilterSyubetu is 2). It then writes the display toggles, the current receipt
' position, and one Memo line per receipt row. Every value comes from form controls or from fields
' shared across the partial class, and Output mode replaces any earlier file.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub mnuFileCheckSuspend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileCheckSuspend.Click
        Dim Cnt As Integer
        Dim SubCnt As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim s As String
        Dim fCnt As Integer
        Dim fSubCnt As Integer

        ' FreeFile returns an unused file number. It is taken before the Try so that both the
        ' normal path and the Catch block close the same number.
        fCnt = FreeFile()
        i = 0
        j = 0

        '
        '   メモ情報を取得する
        '
        Call MemoGet()

        '
        '   作業情報が存在しない場合は終了
        '
        If RezeptMax = 0 Then
            ' The Memo loop at the end writes one line for each of the RezeptMax rows; when there
            ' are none, the handler exits here before any file is opened, so an existing State.csv
            ' is left as it was.
            MsgBox("記録する情報がありません。", MsgBoxStyle.Information, "レセプト点検の中断")
            Exit Sub
        End If

        '
        '   確認する
        '
        If MsgBox("現在の作業状態を記録しますか？", MsgBoxStyle.YesNo, "レセプト点検の中断") = MsgBoxResult.No Then
            ' Answering No also leaves any previous State.csv untouched, because the file is
            ' opened only inside the Try below.
            Exit Sub
        End If


        Try

            ' The wait cursor is reset to Default on both the success path and the error path.
            Me.Cursor = Cursors.WaitCursor

            '
            '   ファイルをオープン
            '
            FileOpen(fCnt, ProcPath & "State.csv", OpenMode.Output)

            '
            '   状態ファイル内容
            '

            '
            '   コーディング情報
            '
            If CodingCnt <> 0 Then

                ' Each entry carries the path, size and date of one coding file as three
                ' comma-separated fields after the key.
                For j = 0 To (CodingCnt - 1)
                    s = "CodingFilePath = " & CodingInfoPath(j) & "," & CodingInfoSize(j) & "," & CodingInfoDate(j)
                    PrintLine(fCnt, s)
                Next
            End If

            '
            '   レセプト情報
            '
            For i = 0 To (RezeptInfoCnt - 1)
                ' This loop has no surrounding count check: when RezeptInfoCnt is 0, "For 0 To -1"
                ' simply runs no iterations, so nothing is written.
                s = "RezeptFilePath = " & RezeptInfoPath(i) & "," & RezeptInfoSize(i) & "," & RezeptInfoDate(i)
                PrintLine(fCnt, s)
            Next

            '
            '   点検結果
            '
            If pnlTenkenKekkaArea.Visible = True Then

                ' Widths are joined starting with column 0 and then columns 1 to
                ' TenkenKekkaSubItemCnt - 1. For example, three sub-items with widths 100, 80 and
                ' 60 give "TenkenKekkaWidth = 100,80,60". Option Strict Off lets the integer width
                ' be assigned to s directly.
                PrintLine(fCnt, "TenkenKekka = 1")
                s = lsvTenkenKekka.Columns(0).Width
                For k = 1 To TenkenKekkaSubItemCnt - 1
                    s = s & "," & lsvTenkenKekka.Columns(k).Width
                Next
                PrintLine(fCnt, "TenkenKekkaWidth = " & s)
            Else
                PrintLine(fCnt, "TenkenKekka = 0")
            End If


            '
            '   フィルター設定の情報
            '
            If btnReleaseFilterSet.Enabled = True Then

                ' The enabled state of the release-filter button is what decides whether a filter
                ' is recorded as active.
                PrintLine(fCnt, "FilterFlag = 1")
                PrintLine(fCnt, "FilterSyubetu = " & FilterSyubetu)
                PrintLine(fCnt, "FilterName = " & FilterName)
                PrintLine(fCnt, "FilterSeikyu = " & FilterSeikyu)
                PrintLine(fCnt, "FilterNyuGai = " & FilterNyuGai)
                PrintLine(fCnt, "FilterKa = " & FilterKa)
                ' The count is written before the FilterKa2 lines, so a reader knows how many of
                ' those lines follow.
                PrintLine(fCnt, "FilterKa2Cnt = " & FilterKa2Cnt)
                PrintLine(fCnt, "FilterKa2Type = " & FilterKa2Type)
                If FilterKa2Cnt <> 0 Then
                    For i = 0 To FilterKa2Cnt - 1
                        PrintLine(fCnt, "FilterKa2 = " & FilterKa2(i))
                    Next
                End If
                PrintLine(fCnt, "FilterRojin = " & FilterRojin)
                PrintLine(fCnt, "FilterKourei = " & FilterKourei)
                PrintLine(fCnt, "FilterTaisyoku = " & FilterTaisyoku)
                PrintLine(fCnt, "FilterMisyu = " & FilterMisyu)

                PrintLine(fCnt, "FilterKarteIDSt = " & FilterKarteIDSt)
                PrintLine(fCnt, "FilterKarteIDEd = " & FilterKarteIDEd)
                PrintLine(fCnt, "FilterEditKarteID = " & FilterEditKarteID)

                PrintLine(fCnt, "FilterSei = " & FilterSei)

                PrintLine(fCnt, "FilterNenreiSt = " & FilterNenreiSt)
                PrintLine(fCnt, "FilterNenreiEd = " & FilterNenreiEd)
                PrintLine(fCnt, "FilterHoken = " & FilterHoken)
                PrintLine(fCnt, "FilterHokenJoken = " & FilterHokenJoken)

                ' Array-valued filters are written as one line, with their elements joined by
                ' commas in index order.
                PrintLine(fCnt, "FilterKouhi = " & FilterKouhi(0) & "," & FilterKouhi(1))

                PrintLine(fCnt, "FilterTenSt = " & FilterTenSt)
                PrintLine(fCnt, "FilterTenEd = " & FilterTenEd)

                PrintLine(fCnt, "FilterSyoki = " & FilterSyoki)
                PrintLine(fCnt, "FilterNikkei = " & FilterNikkei)

                PrintLine(fCnt, "FilterMemo = " & FilterMemo)
                PrintLine(fCnt, "FilterTenken = " & FilterTenken)

                PrintLine(fCnt, "FilterTenkenKekka = " & FilterTenkenKekka)

                '
                '   事由・特記のフィルター
                '
                PrintLine(fCnt, "FilterJiyuu = " & FilterJiyuu(0) & "," & FilterJiyuu(1) & "," & FilterJiyuu(2))
                PrintLine(fCnt, "FilterTokki = " & FilterTokki(0) & "," & FilterTokki(1) & "," & FilterTokki(2))

                '
                '   ＤＰＣコーディングの標準負担区分・入院外区分
                '
                PrintLine(fCnt, "FilterHyojyunHutanKubun = " & FilterHyojyunHutanKubun)
                PrintLine(fCnt, "FilterDPCNyuinKubun = " & FilterDPCNyuinKubun)

                PrintLine(fCnt, "FilterTanni = " & FilterTanni)

                ' The five per-item content tables are written only when the filter type is 2. In
                ' every other case, the filter block ends at FilterTanni.
                If FilterSyubetu = 2 Then

                    ' The five counts, conditions, mismatch flags and exceed-day values go out
                    ' first, index 0 to 4. Each count then fixes how many rows follow for its
                    ' table.
                    PrintLine(fCnt, "FilterItemCount = " & FilterItemCount(0) & "," & FilterItemCount(1) & "," & FilterItemCount(2) & "," & FilterItemCount(3) & "," & FilterItemCount(4))
                    PrintLine(fCnt, "FilterJoken = " & FilterJoken(0) & "," & FilterJoken(1) & "," & FilterJoken(2) & "," & FilterJoken(3) & "," & FilterJoken(4))
                    PrintLine(fCnt, "FilterUnMatch = " & FilterUnMatch(0) & "," & FilterUnMatch(1) & "," & FilterUnMatch(2) & "," & FilterUnMatch(3) & "," & FilterUnMatch(4))
                    PrintLine(fCnt, "FilterExceedDay = " & FilterExceedDay(0) & "," & FilterExceedDay(1) & "," & FilterExceedDay(2) & "," & FilterExceedDay(3) & "," & FilterExceedDay(4))

                    If FilterItemCount(0) <> 0 Then

                        For i = 0 To FilterItemCount(0) - 1
                            ' Each table row is ten columns (0 to 9) joined by commas. For
                            ' example, a row holding A,B and eight empty cells becomes
                            ' "FilterContents1 = A,B,,,,,,,,".
                            s = FilterContents1(i, 0)
                            For j = 1 To 9
                                s = s & "," & FilterContents1(i, j)
                            Next
                            PrintLine(fCnt, "FilterContents1 = " & s)
                        Next
                    End If
                    ' The same row format is used for the second table, which is driven by
                    ' FilterItemCount(1).
                    If FilterItemCount(1) <> 0 Then

                        For i = 0 To FilterItemCount(1) - 1
                            s = FilterContents2(i, 0)
                            For j = 1 To 9
                                s = s & "," & FilterContents2(i, j)
                            Next
                            PrintLine(fCnt, "FilterContents2 = " & s)
                        Next
                    End If
                    ' The same row format is used for the third table, which is driven by
                    ' FilterItemCount(2).
                    If FilterItemCount(2) <> 0 Then

                        For i = 0 To FilterItemCount(2) - 1
                            s = FilterContents3(i, 0)
                            For j = 1 To 9
                                s = s & "," & FilterContents3(i, j)
                            Next
                            PrintLine(fCnt, "FilterContents3 = " & s)
                        Next
                    End If
                    ' The same row format is used for the fourth table, which is driven by
                    ' FilterItemCount(3).
                    If FilterItemCount(3) <> 0 Then

                        For i = 0 To FilterItemCount(3) - 1
                            s = FilterContents4(i, 0)
                            For j = 1 To 9
                                s = s & "," & FilterContents4(i, j)
                            Next
                            PrintLine(fCnt, "FilterContents4 = " & s)
                        Next
                    End If
                    ' The same row format is used for the fifth table, which is driven by
                    ' FilterItemCount(4).
                    If FilterItemCount(4) <> 0 Then

                        For i = 0 To FilterItemCount(4) - 1
                            s = FilterContents5(i, 0)
                            For j = 1 To 9
                                s = s & "," & FilterContents5(i, j)
                            Next
                            PrintLine(fCnt, "FilterContents5 = " & s)
                        Next
                    End If
                End If
            Else
                ' With no active filter, only the flag is written, and none of the filter values
                ' are recorded.
                PrintLine(fCnt, "FilterFlag = 0")
            End If

            '
            '   ＤＰＣコーディング情報
            '
            If btnDPCCoding.Checked = True Then
                s = "DispCoding = 1"
            Else
                s = "DispCoding = 0"
            End If
            PrintLine(fCnt, s)

            '
            '   縦覧点検
            '
            If btnJyuran.Checked = True Then
                PrintLine(fCnt, "JyuranTenken = 1")
            Else
                PrintLine(fCnt, "JyuranTenken = 0")
            End If

            '
            '   レセプト内容場所
            '
            If btnReturnRezeptGuide.Enabled = True Then

                '
                '   ガイダンス
                '
                s = "DispRezeptNo = " & CheckRezeptNo
                ' While the return-to-guide button is enabled, the saved position is CheckRezeptNo
                ' and the backed-up detail number, not the receipt currently on screen.
                PrintLine(fCnt, s)
                s = "DispMeisaiNo = " & DispRezeptContentsBakNo
                PrintLine(fCnt, s)
            Else

                ' Otherwise, the displayed receipt number and the combo's SelectedIndex are saved.
                ' SelectedIndex is -1 when no item is selected.
                s = "DispRezeptNo = " & DispRezeptNo
                PrintLine(fCnt, s)
                s = "DispMeisaiNo = " & cmbDispMeisai.SelectedIndex
                PrintLine(fCnt, s)

            End If

            '
            '   メモ情報
            '
            For j = 0 To (RezeptMax - 1)
                ' Each memo line holds columns 0 and 17, then column 25 in double quotes, then
                ' column 29. Line feeds in column 25 become "::" so that each memo stays on a
                ' single line; for example, "a" + vbLf + "b" is written as "a::b".
                s = RezeptInfo(j, 0) & "," & RezeptInfo(j, 17) & ",""" & Replace(RezeptInfo(j, 25), vbLf, "::") & ""","
                s = s & RezeptInfo(j, 29)
                PrintLine(fCnt, "Memo = " & s)
            Next

            ' Closing the file flushes the written lines to disk before the success message is
            ' shown.
            FileClose(fCnt)

            Me.Cursor = Cursors.Default

            MsgBox("作業状態の記録が完了しました！", MsgBoxStyle.Information, "レセプト点検の中断")

        Catch EX As Exception

            ' The file number is closed here as well, so an error partway through does not leave
            ' the handle open.
            FileClose(fCnt)

            Me.Cursor = Cursors.Default

            MsgBox("作業状態を記録中にエラーが発生しました。" & vbCrLf & EX.Message, MsgBoxStyle.Critical, "レセプト点検の中断")

        End Try

    End Sub
End Class
