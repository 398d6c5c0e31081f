' Prints the 未点検リスト list page by page from the shared ModuleMain.RezeptInfo table. It also saves
' the selected rows of three list views as comma-separated files and prints a screen capture of
' the form. The list printer is a PrintPage handler that keeps its record position in
' ModuleMain.PRec and its page number in ModuleMain.PPages. Both must hold their starting values
' before a job begins, and each page resumes where the previous one stopped. The three save
' handlers share SaveFileDialog1 and the default folder in ModuleMain.SaveFolder. The hard-copy
' menu item builds its own PrintDocument, whose page handler captures the form's screen area and
' scales it onto one page.
Partial Public Class Form_Main

#Region " 印刷 "

    ' *****************************************************************************
    '   機能: 未点検リスト印刷処理
    '   戻値: なし
    '   履歴: 11/11/03 新規作成
    ' *****************************************************************************
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Draws one page: a fixed header and footer placed in line-height units of the detail
        ' font, then as many qualifying records as fit, two lines per row. Each call reads and
        ' advances ModuleMain.PRec and sets HasMorePages while records remain, so the print system
        ' calls it again for the next page.
        Dim Fpa As Font     '   標題用
        Dim Fpb As Font     '   明細用
        Dim POY As Integer
        Dim LC As Integer

        Dim PP As PointF
        Dim PPX, PPY, PPX2, PPY2 As Integer
        Dim LineX As Integer

        Dim DataString As String
        Dim H1 As String
        Dim H2 As String

        Dim ExitFG As Boolean   '   指定条件で印刷するかどうかのフラグ
        Dim PageWid As Integer  '   用紙左
        Dim PageHei As Integer  '   用紙上
        Dim PageWid2 As Integer '   用紙右
        Dim PageHei2 As Integer '   用紙下

        Dim NowDate As Date = Today


        ' Mono's printer places text in points whatever the page unit and has an empty visible
        ' clip, so the page is drawn in points: PageBounds (hundredths of an inch) times 0.72.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim Area As New RectangleF(e.PageBounds.X * 0.72F, e.PageBounds.Y * 0.72F, e.PageBounds.Width * 0.72F, e.PageBounds.Height * 0.72F)
        ' The margins are 20 points inside the page on every side. PPX and PPY below are
        ' therefore the page size minus 40.
        PageWid = CInt(Area.Left + 20)      '   用紙左
        PageWid2 = CInt(Area.Right - 20)    '   用紙右
        PageHei = CInt(Area.Top + 20)       '   用紙上
        PageHei2 = CInt(Area.Bottom - 20)   '   用紙下

        PPX = CInt(Area.Right - Area.Left - 40) '   印刷幅
        PPY = CInt(Area.Bottom - Area.Top - 40) '   印刷高

        H1 = "未点検リスト"
        H2 = "ﾁｪｯｸ 表示ﾚｾﾌﾟﾄ 入・外 診療科名 カルテ番号　　　　　 患者氏名　　　　　　 メモ"

        '   フォント指定
        Fpa = New Font("ＭＳ ゴシック", "18")
        Fpb = New Font("ＭＳ ゴシック", "10.5")
        ' POY is the number of detail-font lines in the printable height and drives both the
        ' footer position and the row limit; e.g. a printable height of 802 points with a 14-point
        ' line height gives CInt(57.3) = 57.
        POY = CInt(PPY / Fpb.GetHeight(e.Graphics)) '   Ｙ総行数
        LC = CInt(PPX / (Fpb.GetHeight(e.Graphics) / 2))    '   Ｘ総行数(半角)

        '   一行目出力：H1の標題
        PP = New PointF(PageWid, PageHei)
        e.Graphics.DrawString(H1, Fpa, Brushes.Black, PP)

        '   二行目の下に黒線
        LineX = PageWid
        PPX2 = PPX
        ' The rule sits 2.5 line heights below the top margin, under the title and the print date.
        PPY2 = CInt(Fpb.GetHeight(e.Graphics) * 2 + Fpb.GetHeight(e.Graphics) / 2 + PageHei)

        e.Graphics.FillRectangle(Brushes.Black, LineX, PPY2, PPX2, 2)

        '   右上に印刷日
        PP = New PointF(PageWid2 - Fpb.GetHeight(e.Graphics) * 9.5, PageHei + Fpb.GetHeight(e.Graphics) * 1.25)
        e.Graphics.DrawString("印刷日：" & Format(NowDate, "yyyy/MM/dd"), Fpb, Brushes.Black, PP)
        '   三行目に見出し(H2：カルテ番号、レセプト番号等)
        PP = New PointF(PageWid, Fpb.GetHeight(e.Graphics) * 3 + PageHei)
        e.Graphics.DrawString(H2, Fpb, Brushes.Black, PP)

        '   四行目の下に黒線
        LineX = PageWid
        PPX2 = PPX
        PPY2 = CInt(Fpb.GetHeight(e.Graphics) * 4 + Fpb.GetHeight(e.Graphics) / 2 + PageHei)
        e.Graphics.FillRectangle(Brushes.Black, LineX, PPY2, PPX2, 2)

        '   コメント黒帯	後ろから三行目の上に黒線
        LineX = PageWid
        PPX2 = PPX
        ' The footer rule lies at POY-1.5 line heights, just above the version and page line drawn
        ' at POY-1; with POY 57 that is 55.5 line heights below the top margin.
        PPY2 = CInt(Fpb.GetHeight(e.Graphics) * (POY - 2) + Fpb.GetHeight(e.Graphics) / 2 + PageHei)
        e.Graphics.FillRectangle(Brushes.Black, LineX, PPY2, PPX2, 2)

        '   後ろから二行目にバージョン
        PP = New PointF(PageWid, Fpb.GetHeight(e.Graphics) * (POY - 1) + PageHei)
        e.Graphics.DrawString("E-Rezept2 Ver." & ModuleMain.ProcVer, Fpb, Brushes.Black, PP)

        '   後ろから二行目にページ番号
        PP = New PointF(PageWid2 - (Fpb.GetHeight(e.Graphics) * 5), (Fpb.GetHeight(e.Graphics) * (POY - 1)) + PageHei)
        e.Graphics.DrawString("Page：" & ModuleTools.SpaceStr(ModuleMain.PPages, 3, 0, False), Fpb, Brushes.Black, PP)

        '   内容行――左端に□を印刷し、入外、診療科、カルテ番号、患者氏名、メモ
        LC = 0  '   印刷行数
        Do While ModuleMain.PRec < ModuleMain.RezeptMax And LC * 2 < (POY - 7)
            PP = New PointF(PageWid, (Fpb.GetHeight(e.Graphics) * (LC * 2 + 5) + PageHei))
            ExitFG = False
            '   データのあるレコードのみを印刷対象とする
            If ModuleMain.RezeptInfo(ModuleMain.PRec, 4) <> "0" Then
                If btnJyuran.Checked Then
                    If (ModuleMain.SpecialCheckLabel = 1) Then
                        If ModuleMain.RezeptInfo(ModuleMain.PRec, 32) <> "0" Then
                            If ModuleMain.RezeptInfo(ModuleMain.PRec, 29) = "1" Then
                                ExitFG = True
                            End If
                        End If
                    Else
                        If ModuleMain.RezeptInfo(ModuleMain.PRec, 32) <> "0" Then
                            If ModuleMain.RezeptInfo(ModuleMain.PRec, 29) = "0" Then
                                ExitFG = True
                            End If
                        End If
                    End If
                Else
                    If (ModuleMain.SpecialCheckLabel = 1) Then
                        If ModuleMain.RezeptInfo(ModuleMain.PRec, 29) = "1" Then
                            ExitFG = True
                        End If
                    Else
                        If ModuleMain.RezeptInfo(ModuleMain.PRec, 29) = "0" Then
                            ExitFG = True
                        End If
                    End If
                End If
            End If
            If (ExitFG = True) Then

                ' The row is a tick box, then column 0, the ward label, the department
                ' abbreviation, column 5, the first 10 characters of column 6 in full-width form,
                ' and the memo.
                DataString = " □    " & ModuleTools.SpaceStr(ModuleMain.RezeptInfo(ModuleMain.PRec, 0), 5, 0, False) & "   "
                '   診療科略称を取得
                Dim KL As String
                ' A non-numeric column 14 gets four full-width spaces instead of an abbreviation
                ' looked up in KameiRyaku.
                If IsNumeric(ModuleMain.RezeptInfo(ModuleMain.PRec, 14)) = True Then
                    KL = StrConv(ModuleTools.SpaceStr(ModuleCode.KameiRyaku(CInt(ModuleMain.RezeptInfo(ModuleMain.PRec, 14))), 4, 1, False), VbStrConv.Wide)
                Else
                    KL = "　　　　"
                End If
                ' Column 1 "8" prints as inpatient, "9" as outpatient, and any other value,
                ' including empty, as DPC; the three branches differ only in this label.
                Select Case ModuleMain.RezeptInfo(ModuleMain.PRec, 1)
                    Case "8"
                        DataString = DataString & " 入院  " & KL & " " & ModuleTools.SpaceStr(ModuleMain.RezeptInfo(ModuleMain.PRec, 5), 20, 1, False) & " " & StrConv(ModuleTools.SpaceStr(Microsoft.VisualBasic.Left(ModuleMain.RezeptInfo(ModuleMain.PRec, 6), 10), 10, 1, False), VbStrConv.Wide)

                    Case "9"
                        DataString = DataString & " 外来  " & KL & " " & ModuleTools.SpaceStr(ModuleMain.RezeptInfo(ModuleMain.PRec, 5), 20, 1, False) & " " & StrConv(ModuleTools.SpaceStr(Microsoft.VisualBasic.Left(ModuleMain.RezeptInfo(ModuleMain.PRec, 6), 10), 10, 1, False), VbStrConv.Wide)
                    Case Else
                        DataString = DataString & " DPC   " & KL & " " & ModuleTools.SpaceStr(ModuleMain.RezeptInfo(ModuleMain.PRec, 5), 20, 1, False) & " " & StrConv(ModuleTools.SpaceStr(Microsoft.VisualBasic.Left(ModuleMain.RezeptInfo(ModuleMain.PRec, 6), 10), 10, 1, False), VbStrConv.Wide)
                End Select
                ' Memo column 25 has its "::" separators and line feeds turned into spaces so the
                ' row stays on one printed line.
                DataString = DataString & " " & Replace(Replace(ModuleMain.RezeptInfo(ModuleMain.PRec, 25), "::", " "), vbLf, " ")
                Dim MSF As Boolean = False
                ' Characters are dropped from the end until the measured width fits PPX. If any
                ' were dropped, two more go and an ellipsis is appended; e.g. if "ABCDEFGH" first
                ' fits as "ABCDEF", the row prints as "ABCD…".
                Do While e.Graphics.MeasureString(DataString, Fpb).Width > PPX
                    DataString = Microsoft.VisualBasic.Left(DataString, Len(DataString) - 1)
                    MSF = True
                Loop
                If MSF = True Then
                    DataString = Microsoft.VisualBasic.Left(DataString, Len(DataString) - 2) & "…"
                End If
                e.Graphics.DrawString(DataString, Fpb, Brushes.Black, PP)
                LC += 1
                LineX = PageWid
                PPX2 = PPX
                PPY2 = CInt(Fpb.GetHeight(e.Graphics) * 4 + Fpb.GetHeight(e.Graphics) * (LC * 2) + (Fpb.GetHeight(e.Graphics) / 2 + PageHei))
                e.Graphics.FillRectangle(Brushes.Black, LineX, PPY2, PPX2, 1)
            End If
            ModuleMain.PRec += 1
        Loop

        ' LC can stay 0 only when the loop ran out of records, so on page 1 this means no record
        ' qualified. Cancelling stops the job, and with PRec at RezeptMax no further page is
        ' requested. A later page with no qualifying rows is still printed.
        If LC = 0 And ModuleMain.PPages = 1 Then
            '   印刷対象がゼロの場合（印刷するレコードがひとつもない場合）
            e.Cancel = True
            MsgBox("印刷するデータがありません", MsgBoxStyle.Information, "未点検リスト印刷")
        End If

        ' The loop stopped on the row limit with records left, so the next PrintPage call
        ' continues from PRec with the page number raised.
        If ModuleMain.PRec < ModuleMain.RezeptMax Then
            '   印刷範囲を超えた場合は次ページへ続ける
            ModuleMain.PPages += 1
            e.HasMorePages = True
        End If
        ' The two fonts are created anew on every page and released here.
        Fpa.Dispose()
        Fpb.Dispose()
        Exit Sub

    End Sub

#End Region

#Region " 選択行内容保存 "

    ''' <summary>
    ''' Writes the selected rows of lsvTekiyo, in list order, to a CSV file the user picks, with
    ''' sub-items 0 to 6 joined by commas and one line per row. Cancelling the dialog leaves
    ''' FileName empty, so nothing is written.
    ''' </summary>
    Private Sub cmnuTekiyoCopyAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuTekiyoCopyAllSave.Click

        '   選択状態を取得する
        If lsvTekiyo.SelectedItems.Count = 0 Then
            MsgBox("コピーする行が選択されていません。", MsgBoxStyle.Information, "摘要欄選択行の内容をすべてコピー")
            Exit Sub
        End If

        Dim FileName As String = ""
        Dim Idx, Idxx As Integer

        With SaveFileDialog1
            .AddExtension = True
            .Filter = "カンマ区切り形式(*.csv)|*.csv"
            .FilterIndex = 0
            .InitialDirectory = ModuleMain.SaveFolder
            .OverwritePrompt = True
            .FileName = ""
            .Title = "摘要欄の選択行を保存するファイルを指定してください。"

            If .ShowDialog <> DialogResult.Cancel Then
                FileName = .FileName
            End If

        End With

        ' Past this check, SaveFolder is set to the path up to and including its last backslash,
        ' or to an empty string if the name has none, and becomes the next dialog's starting
        ' folder.
        If Trim(FileName) = "" Then
            Exit Sub
        End If

        '   デフォルト保存位置更新
        ModuleMain.SaveFolder = Mid(FileName, 1, InStrRev(FileName, "\"))

        Dim sfn As Integer
        Dim DataL As String
        sfn = FreeFile()

        Try
            ' OpenMode.Output replaces an existing file, which OverwritePrompt has the user
            ' confirm. The FreeFile number is closed on both the normal and the error path. Field
            ' text is written as it stands, without quoting.
            FileOpen(sfn, FileName, OpenMode.Output)
            For Idx = 0 To lsvTekiyo.Items.Count - 1
                If lsvTekiyo.Items(Idx).Selected Then
                    DataL = lsvTekiyo.Items(Idx).SubItems(0).Text
                    ' Each selected row needs at least 7 sub-items; a shorter row throws, and the
                    ' Catch below reports it.
                    For Idxx = 1 To 6
                        DataL = DataL & "," & lsvTekiyo.Items(Idx).SubItems(Idxx).Text
                    Next
                    PrintLine(sfn, DataL)
                End If
            Next
            FileClose(sfn)
        Catch ex As Exception
            FileClose(sfn)
            MsgBox("ファイル保存中にエラーが発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Information, "摘要欄選択行の内容をすべてコピー")
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as cmnuTekiyoCopyAll_Click, applied to lsvSyobyo with sub-items 0 to 3 per line.
    ''' </summary>
    Private Sub cmnuSyobyoCopyAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuSyobyoCopyAllSave.Click

        '   選択状態を取得する
        If lsvSyobyo.SelectedItems.Count = 0 Then
            MsgBox("コピーする行が選択されていません。", MsgBoxStyle.Information, "傷病欄選択行の内容をすべてコピー")
            Exit Sub
        End If

        Dim FileName As String = ""
        Dim Idx, Idxx As Integer

        With SaveFileDialog1
            .AddExtension = True
            .Filter = "カンマ区切り形式(*.csv)|*.csv"
            .FilterIndex = 0
            .InitialDirectory = ModuleMain.SaveFolder
            .OverwritePrompt = True
            .FileName = ""
            .Title = "傷病欄の選択行を保存するファイルを指定してください。"

            If .ShowDialog <> DialogResult.Cancel Then
                FileName = .FileName
            End If

        End With

        If Trim(FileName) = "" Then
            Exit Sub
        End If

        '   デフォルト保存位置更新
        ModuleMain.SaveFolder = Mid(FileName, 1, InStrRev(FileName, "\"))

        Dim sfn As Integer
        Dim DataL As String

        sfn = FreeFile()

        Try
            FileOpen(sfn, FileName, OpenMode.Output)
            For Idx = 0 To lsvSyobyo.Items.Count - 1
                If lsvSyobyo.Items(Idx).Selected Then
                    DataL = lsvSyobyo.Items(Idx).SubItems(0).Text
                    ' Each selected row needs at least 4 sub-items, or the Catch reports the
                    ' error.
                    For Idxx = 1 To 3
                        DataL = DataL & "," & lsvSyobyo.Items(Idx).SubItems(Idxx).Text
                    Next
                    PrintLine(sfn, DataL)
                End If
            Next
            FileClose(sfn)
        Catch ex As Exception
            FileClose(sfn)
            MsgBox("ファイル保存中にエラーが発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Information, "傷病欄選択行の内容をすべてコピー")
        End Try

    End Sub

    ''' <summary>
    ''' Same steps for lsvTSyobyo with four sub-items per line; it shares its dialog title and
    ''' message caption with the lsvSyobyo handler.
    ''' </summary>
    Private Sub cmnuTSyobyoCopyAllSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuTSyobyoCopyAllSave.Click

        '   選択状態を取得する
        If lsvTSyobyo.SelectedItems.Count = 0 Then
            MsgBox("コピーする行が選択されていません。", MsgBoxStyle.Information, "傷病欄選択行の内容をすべてコピー")
            Exit Sub
        End If

        Dim FileName As String = ""
        Dim Idx, Idxx As Integer

        With SaveFileDialog1
            .AddExtension = True
            .Filter = "カンマ区切り形式(*.csv)|*.csv"
            .FilterIndex = 0
            .InitialDirectory = ModuleMain.SaveFolder
            .OverwritePrompt = True
            .FileName = ""
            .Title = "傷病欄の選択行を保存するファイルを指定してください。"

            If .ShowDialog <> DialogResult.Cancel Then
                FileName = .FileName
            End If

        End With

        If Trim(FileName) = "" Then
            Exit Sub
        End If

        '   デフォルト保存位置更新
        ModuleMain.SaveFolder = Mid(FileName, 1, InStrRev(FileName, "\"))

        Dim sfn As Integer
        Dim DataL As String
        sfn = FreeFile()

        Try
            FileOpen(sfn, FileName, OpenMode.Output)
            For Idx = 0 To lsvTSyobyo.Items.Count - 1
                If lsvTSyobyo.Items(Idx).Selected Then
                    DataL = lsvTSyobyo.Items(Idx).SubItems(0).Text
                    For Idxx = 1 To 3
                        DataL = DataL & "," & lsvTSyobyo.Items(Idx).SubItems(Idxx).Text
                    Next
                    PrintLine(sfn, DataL)
                End If
            Next
            FileClose(sfn)
        Catch ex As Exception
            FileClose(sfn)
            MsgBox("ファイル保存中にエラーが発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Information, "傷病欄選択行の内容をすべてコピー")
        End Try

    End Sub

#End Region

#Region " ハードコピー印刷系 "

    ''' <summary>
    ''' Prints one page holding a capture of this form. A new PrintDocument is wired to
    ''' pd_PrintPage2, and StandardPrintController prints without a progress dialog.
    ''' ModuleMain.SpecialHardCopy 0 gives portrait; any other value gives landscape. Print runs
    ''' synchronously, so the wait cursor covers the whole job.
    ''' </summary>
    Private Sub mnuFileHardCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileHardCopy.Click
        '   019 プレビュー・印刷するヘッダ情報(標題)を決定する
        Dim pdocument As New System.Drawing.Printing.PrintDocument
        AddHandler pdocument.PrintPage, AddressOf pd_PrintPage2
        pdocument.PrintController = New System.Drawing.Printing.StandardPrintController
        Dim PrintDialog1 As New PrintDialog()
        PrintDialog1.Document = pdocument

        If ModuleMain.SpecialHardCopy = 0 Then
            '   縦向きに印刷
            pdocument.DefaultPageSettings.Landscape = False
        Else
            '   横向きに印刷
            pdocument.DefaultPageSettings.Landscape = True
        End If

        Me.Cursor = Cursors.WaitCursor

        '   ドキュメント名を設定します。印刷色等を指定した時のエラーに備える
        pdocument.DocumentName = "E-Rezept2 HardCopy"

        '   印刷する
        pdocument.Print()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the screen pixels inside the form's bounds, so anything covering the form on screen
    ''' is captured too, then fits the image on the page. HasMorePages is never set, so each job is
    ''' one page.
    ''' </summary>
    Private Sub pd_PrintPage2(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim rect As Rectangle = Me.Bounds
        Dim rebball As New Bitmap(rect.Width, rect.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Using gr As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(rebball)
            gr.CopyFromScreen(rect.X, rect.Y, 0, 0, rect.Size, CopyPixelOperation.SourceCopy)
        End Using

        'イメージを描画する
        Dim ImgX As Integer
        Dim ImgY As Integer
        Dim dx As Integer
        Dim dy As Integer
        Dim zoom As Single = 1
        Dim prnX As Integer
        Dim prnY As Integer
        Dim PointX As Integer
        Dim PointY As Integer
        ' PageBounds is in hundredths of an inch, and printer graphics default to the Display
        ' unit, also hundredths of an inch, so at zoom 1 each screen pixel prints as 1/100 inch.
        prnX = e.PageBounds.Left
        prnY = e.PageBounds.Top
        dx = e.PageBounds.Right
        dy = e.PageBounds.Bottom
        ImgX = rebball.Size.Width
        ImgY = rebball.Size.Height
        '印刷可能幅がイメージサイズより大きいならば
        If dx - prnX > ImgX Then
            ' An image narrower than the page prints at full size, centred horizontally; e.g. a
            ' page 850 wide and an image 800 wide give PointX 25 when Left is 0.
            PointX = prnX + ((dx - ImgX) / 2)
            PointY = prnY
        Else
            ' A wider image is placed at the top-left corner and scaled to the page width: zoom =
            ' 1 - (ImgX - width)/ImgX, so an image 1000 wide on a page 850 wide gives 0.85.
            PointX = prnX
            PointY = prnY
            '描画比率を算出
            zoom = 1 - (ImgX - (dx - prnX)) / ImgX
        End If
        ' If the scaled height still overflows, zoom is recomputed from the height alone,
        ' replacing the width factor. E.g. an image 1400 high on a page 1100 high gives about
        ' 0.786. The recomputed zoom never enlarges the image, since this step runs only on
        ' overflow.
        If ImgY * zoom > dy - prnY Then zoom = (dy - prnY) / ImgY
        e.Graphics.DrawImage(rebball, PointX, PointY, ImgX * zoom, ImgY * zoom)
        ' A fresh capture is taken on each page call, so the bitmap is released once it is drawn.
        rebball.Dispose()

    End Sub

#End Region

End Class
