' Loads an external check-result CSV into the shared TenkenKekka array, lists the rows that match
' a receipt record in lsvTenkenKekka, and manages the collapsible panel that holds that list.
' TenkenKekkaRead must run first: it fills the array, keeps row 0 as the header, builds the list
' columns from that header and sets TenkenKekkaSubItemCnt. TenkenKekkaDisp then filters rows for
' the displayed record, and TenkenKekkaCheck tests any record index, using the same matching
' rules. Panel size and collapsed state live in the SpecialTenkenKekka* fields, shared by the size
' combo, the show/hide toggle and the reader. The remaining handlers cover drag-copy of list rows,
' clipboard copies of DPC labels, simple toggles and starting a print job.
Option Explicit On
Imports System.Drawing.Printing

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub cmbTenkenAreaSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTenkenAreaSize.SelectedIndexChanged
        TenkenAreaSizeChange()
    End Sub

    ''' <summary>
    ''' Maps the combo index to a panel height in pixels and stores the index so TenkenKekkaRead can
    ''' restore it later; for example, index 2 gives 120 px and stores 2. Any other index, such as
    ''' -1 with no selection, leaves both values unchanged. The height is applied only while the
    ''' panel is expanded (SpecialTenkenKekkaAreaDisplay = 1), so a size picked while collapsed
    ''' takes effect on the next expand.
    ''' </summary>
    Private Sub TenkenAreaSizeChange()
        Select Case cmbTenkenAreaSize.SelectedIndex
            Case 0
                SpecialTenkenKekkaHeight = 200
                SpecialTenkenKekkaAreaSize = 0
            Case 1
                SpecialTenkenKekkaHeight = 150
                SpecialTenkenKekkaAreaSize = 1
            Case 2
                SpecialTenkenKekkaHeight = 120
                SpecialTenkenKekkaAreaSize = 2
            Case 3
                SpecialTenkenKekkaHeight = 90
                SpecialTenkenKekkaAreaSize = 3
        End Select
        If SpecialTenkenKekkaAreaDisplay = 1 Then
            pnlTenkenKekkaArea.Height = SpecialTenkenKekkaHeight
        End If
    End Sub

    ''' <summary>
    ''' The button and the menu item share this handler, and the button caption ("表示" or "隠す") is
    ''' the state being toggled. Expanding recomputes the height through TenkenAreaSizeChange;
    ''' collapsing shrinks the panel to a fixed 26 px.
    ''' </summary>
    Private Sub btnTenkenKekkaAreaDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTenkenKekkaDisplay.Click, mnuViewTenkenKekka.Click
        If btnTenkenKekkaDisplay.Text = "表示" Then
            btnTenkenKekkaDisplay.Text = "隠す"
            SpecialTenkenKekkaAreaDisplay = 1
            mnuViewTenkenKekka.Checked = True
            TenkenAreaSizeChange()
        Else
            btnTenkenKekkaDisplay.Text = "表示"
            SpecialTenkenKekkaAreaDisplay = 0
            pnlTenkenKekkaArea.Height = 26
            mnuViewTenkenKekka.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Hides the open commands and the panel when no check system is selected or no file path is
    ''' set. The Else branch shows only the menu items, because the panel becomes visible only after
    ''' TenkenKekkaRead succeeds.
    ''' </summary>
    Private Sub TenkenKekkaUseCheck()
        If SpecialTenkenSystem = 0 Or SpecialTenkenFilePath = "" Then
            mnuFileTenkenKekkaOpen.Visible = False
            mnuFileTenkenKekkaOpenLine.Visible = False
            pnlTenkenKekkaArea.Visible = False
        Else
            mnuFileTenkenKekkaOpen.Visible = True
            mnuFileTenkenKekkaOpenLine.Visible = True
        End If
    End Sub

    Private Sub mnuFileTenkenKekkaOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileTenkenKekkaOpen.Click
        TenkenKekkaRead(1)
    End Sub

    ''' <summary>
    ''' A nonzero MsgFlag makes the load interactive: it asks for confirmation, fills the list and
    ''' reports success. Zero loads silently and skips TenkenKekkaDisp. Either way, a receipt file
    ''' must already be open (RezeptMax not 0).
    ''' </summary>
    Private Sub TenkenKekkaRead(ByVal MsgFlag As Integer)
        Dim LCnt As Integer
        Dim TenkenLine() As String
        Dim RecArr() As String
        Dim TenkenEnc As System.Text.Encoding
        Dim j As Integer
        Dim n As Integer

        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません。", MsgBoxStyle.Critical, "点検結果ファイル読み込み")
            Exit Sub
        End If

        If MsgFlag <> 0 Then
            ' The prompt shows characters 2–3 of SpecialTenkenNenGetu as the year and characters
            ' 4–5 as the month.
            If MsgBox(Mid(SpecialTenkenNenGetu, 2, 2) & "年" & Mid(SpecialTenkenNenGetu, 4, 2) & "月" & "診療分の点検結果が登録されています。" & vbCrLf & "読み込んで参照できるようにしますか？", MsgBoxStyle.YesNo, "点検結果ファイル読み込み") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        If System.IO.File.Exists(SpecialTenkenFilePath) Then
            Try
                Me.Cursor = Cursors.WaitCursor

                ' Code page 0 selects the system default ANSI encoding, so the file is read with
                ' the machine's locale encoding.
                TenkenEnc = System.Text.Encoding.GetEncoding(0)
                TenkenLine = System.IO.File.ReadAllLines(SpecialTenkenFilePath, TenkenEnc)

                ' The first line fixes the column count. Longer later lines are cut by the
                ' Math.Min bound, and shorter ones leave their trailing cells as Nothing. For
                ' example, a 10-field header on a 50-line file gives TenkenKekka(49, 9). An empty
                ' file throws on TenkenLine(0), and the Catch below handles it.
                RecArr = Split(TenkenLine(0), ",")
                ReDim TenkenKekka(UBound(TenkenLine), UBound(RecArr))

                For j = 0 To UBound(TenkenLine)
                    RecArr = Split(TenkenLine(j), ",")
                    For n = 0 To Math.Min(UBound(RecArr), UBound(TenkenKekka, 2))
                        TenkenKekka(j, n) = RecArr(n)
                    Next
                Next

                lblTenkenSoftName.Text = TenkenSystemName(SpecialTenkenSystem) & "　点検結果"
                pnlTenkenKekkaArea.Visible = True
                mnuViewTenkenKekka.Visible = True
                mnuViewTenkenKekkaLine.Visible = True
                pnlTenkenKekkaMain.BackColor = SystemColors.Control
                ' Restores the saved size index, which raises SelectedIndexChanged and resizes the
                ' panel only when the index actually changes.
                cmbTenkenAreaSize.SelectedIndex = SpecialTenkenKekkaAreaSize

                If SpecialTenkenKekkaAreaDisplay = 1 Then
                    btnTenkenKekkaDisplay.Text = "隠す"
                    mnuViewTenkenKekka.Checked = True
                    TenkenAreaSizeChange()
                Else
                    btnTenkenKekkaDisplay.Text = "表示"
                    pnlTenkenKekkaArea.Height = 26
                    mnuViewTenkenKekka.Checked = False
                End If

                ' Columns come from header fields 4 onward. Field 4 becomes the item text and
                ' fields 5 and later become subitems. TenkenKekkaSubItemCnt counts all of these
                ' columns, so a 10-field header gives 6 columns and a count of 6. Clear removes
                ' both the old columns and the old items.
                TenkenKekkaSubItemCnt = 0
                With lsvTenkenKekka
                    .Clear()
                    .Sorting = SortOrder.None
                    For LCnt = 4 To UBound(TenkenKekka, 2)
                        .Columns.Add(TenkenKekka(0, LCnt), 60, HorizontalAlignment.Left)
                        TenkenKekkaSubItemCnt = TenkenKekkaSubItemCnt + 1
                    Next
                End With

                If MsgFlag <> 0 Then
                    TenkenKekkaDisp()
                End If

                Me.Cursor = Cursors.Default
                If MsgFlag <> 0 Then
                    MsgBox("点検結果ファイルを読み込みました！", MsgBoxStyle.Information, "点検結果ファイル読み込み")
                End If

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox("点検結果を読み込み中、エラーが発生しました。" & vbCrLf & ex.Message & vbCrLf & "読み込み処理を中止します。", MsgBoxStyle.Critical, "点検結果ファイル読み込み")
            End Try
        Else
            MsgBox("点検結果ファイルが見つかりませんでした。" & vbCrLf & "読み込み処理を中止します。", MsgBoxStyle.Critical, "点検結果ファイル読み込み")
        End If
    End Sub

    ''' <summary>
    ''' Lists the file rows that match the currently displayed record. DispRezeptNo is 1-based,
    ''' hence the -1 on every RezeptInfo index. Nothing happens while the panel is hidden, which is
    ''' the case before a successful read.
    ''' </summary>
    Private Sub TenkenKekkaDisp()
        Dim i As Integer
        Dim DispFlag As Boolean
        Dim RHknSyoNum As String
        Dim j As Integer
        Dim AItem As ListViewItem
        Dim ColumnCnt As Integer

        If pnlTenkenKekkaArea.Visible = False Then
            Exit Sub
        End If
        lsvTenkenKekka.Items.Clear()

        Try
            For i = 1 To UBound(TenkenKekka, 1)
                DispFlag = False
                ' Chooses the record key to compare with file field 4. With SpecialTenkenUseEditID
                ' = 0, RezeptInfo column 30 is used as stored. Otherwise column 28 is used,
                ' falling back to column 5 when column 28 is empty. A numeric value goes through
                ' CLng, so "00123" becomes "123"; a non-numeric value is only trimmed.
                If SpecialTenkenUseEditID = 0 Then
                    RHknSyoNum = RezeptInfo(DispRezeptNo - 1, 30)
                Else
                    If RezeptInfo(DispRezeptNo - 1, 28) <> "" Then
                        If IsNumeric(RezeptInfo(DispRezeptNo - 1, 28)) Then
                            RHknSyoNum = CLng(RezeptInfo(DispRezeptNo - 1, 28))
                        Else
                            RHknSyoNum = Trim(RezeptInfo(DispRezeptNo - 1, 28))
                        End If
                    Else
                        If IsNumeric(RezeptInfo(DispRezeptNo - 1, 5)) Then
                            RHknSyoNum = CLng(RezeptInfo(DispRezeptNo - 1, 5))
                        Else
                            RHknSyoNum = Trim(RezeptInfo(DispRezeptNo - 1, 5))
                        End If
                    End If
                End If

                ' A row matches when all of these hold: the key is equal; field 0 "社保" pairs with
                ' column 10 = "1" or "国保" pairs with "2"; and field 1 equals column 13. Then
                ' either field 2 "医科" with column 1 ≥ 8 and field 3 "外来"/"入院" matching column 15
                ' "0"/"1", or field 2 full-width "ＤＰＣ" with column 1 ≤ 3 and an inpatient row. The
                ' non-short-circuit And evaluates CInt of column 1 even when field 2 differs, so a
                ' non-numeric value there lands in the Catch.
                If TenkenKekka(i, 4) = RHknSyoNum Then
                    If (TenkenKekka(i, 0) = "社保" And RezeptInfo(DispRezeptNo - 1, 10) = "1" Or _
                        TenkenKekka(i, 0) = "国保" And RezeptInfo(DispRezeptNo - 1, 10) = "2") AndAlso _
                        TenkenKekka(i, 1) = RezeptInfo(DispRezeptNo - 1, 13) Then
                        If TenkenKekka(i, 2) = "医科" And CInt(RezeptInfo(DispRezeptNo - 1, 1)) >= 8 Then
                            If TenkenKekka(i, 3) = "外来" And RezeptInfo(DispRezeptNo - 1, 15) = "0" Then
                                DispFlag = True
                            ElseIf TenkenKekka(i, 3) = "入院" And RezeptInfo(DispRezeptNo - 1, 15) = "1" Then
                                DispFlag = True
                            End If
                        ElseIf TenkenKekka(i, 2) = "ＤＰＣ" And CInt(RezeptInfo(DispRezeptNo - 1, 1)) <= 3 Then
                            If TenkenKekka(i, 3) = "入院" And RezeptInfo(DispRezeptNo - 1, 15) = "1" Then
                                DispFlag = True
                            End If
                        End If
                    End If

                End If
                If DispFlag Then
                    AItem = New ListViewItem(TenkenKekka(i, 4))
                    lsvTenkenKekka.Items.Add(AItem)
                    ' Adds TenkenKekkaSubItemCnt - 1 subitems after the item text. With a count of
                    ' 6, fields 5 through 9 are added, which lines up with the columns built in
                    ' TenkenKekkaRead.
                    For j = 5 To (5 + TenkenKekkaSubItemCnt - 2)
                        AItem.SubItems.Add(TenkenKekka(i, j))
                    Next
                End If
            Next

            ' A width of -2 is the ListView autosize value. It is applied only when automatic
            ' adjustment is selected. The salmon background marks that at least one row matched,
            ' and the default color means none did.
            If lsvTenkenKekka.Items.Count <> 0 Then
                If rdiTenkenAreaAutoAjust.Checked Then
                    ColumnCnt = 0
                    For Each aColumn As ColumnHeader In lsvTenkenKekka.Columns
                        aColumn.Width = -2
                        ColumnCnt = ColumnCnt + 1
                    Next
                End If
                pnlTenkenKekkaMain.BackColor = Color.LightSalmon
            Else
                pnlTenkenKekkaMain.BackColor = SystemColors.Control
            End If
        Catch ex As Exception
            ' Rebuilds the row at the index where the loop stopped, joined with commas, so the
            ' message shows which record caused the failure.
            Dim RecZ As String = TenkenKekka(i, 0)
            For j = 1 To UBound(TenkenKekka, 2)
                RecZ = RecZ & "," & TenkenKekka(i, j)
            Next
            MsgBox("レセプト点検システムの内容を表示中に、以下のレコードでエラーが発生しました。" & vbCrLf & RecZ & vbCrLf & ex.Message, MsgBoxStyle.Critical, "レセプトファイル読み込み")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same matching rules as TenkenKekkaDisp, but RNo is already a 0-based RezeptInfo
    ''' index. It returns True at the first matching row and False if none match. It has no error
    ''' handling, so a CInt failure or an unread TenkenKekka array raises to the caller. With no As
    ''' clause, the return type is Object.
    ''' </summary>
    Private Function TenkenKekkaCheck(ByVal RNo As Integer)
        Dim i As Integer
        Dim DispFlag As Boolean
        Dim RHknSyoNum As String

        For i = 1 To UBound(TenkenKekka, 1)
            DispFlag = False
            If SpecialTenkenUseEditID = 0 Then
                RHknSyoNum = RezeptInfo(RNo, 30)
            Else
                If RezeptInfo(RNo, 28) <> "" Then
                    If IsNumeric(RezeptInfo(RNo, 28)) Then
                        RHknSyoNum = CLng(RezeptInfo(RNo, 28))
                    Else
                        RHknSyoNum = Trim(RezeptInfo(RNo, 28))
                    End If
                Else
                    If IsNumeric(RezeptInfo(RNo, 5)) Then
                        RHknSyoNum = CLng(RezeptInfo(RNo, 5))
                    Else
                        RHknSyoNum = Trim(RezeptInfo(RNo, 5))
                    End If
                End If
            End If

            If TenkenKekka(i, 4) = RHknSyoNum Then
                If (TenkenKekka(i, 0) = "社保" And RezeptInfo(RNo, 10) = "1" Or _
                    TenkenKekka(i, 0) = "国保" And RezeptInfo(RNo, 10) = "2") AndAlso _
                    TenkenKekka(i, 1) = RezeptInfo(RNo, 13) Then
                    If TenkenKekka(i, 2) = "医科" And CInt(RezeptInfo(RNo, 1)) >= 8 Then
                        If TenkenKekka(i, 3) = "外来" And RezeptInfo(RNo, 15) = "0" Then
                            DispFlag = True
                        ElseIf TenkenKekka(i, 3) = "入院" And RezeptInfo(RNo, 15) = "1" Then
                            DispFlag = True
                        End If
                    ElseIf TenkenKekka(i, 2) = "ＤＰＣ" And CInt(RezeptInfo(RNo, 1)) <= 3 And _
                        TenkenKekka(i, 3) = "入院" And RezeptInfo(RNo, 15) = "1" Then
                        DispFlag = True
                    End If
                End If
            End If
            If DispFlag Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Repeats the sizing and coloring tail of TenkenKekkaDisp when either radio button is clicked.
    ''' Choosing manual adjustment leaves the current column widths as they are.
    ''' </summary>
    Private Sub TenkenAreaAutoAjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdiTenkenAreaAutoAjust.Click, rdiTenkenAreaNotAutoAjust.Click
        Dim ColumnCnt As Integer

        If lsvTenkenKekka.Items.Count <> 0 Then
            If rdiTenkenAreaAutoAjust.Checked Then
                ColumnCnt = 0
                For Each aColumn As ColumnHeader In lsvTenkenKekka.Columns
                    aColumn.Width = -2
                    ColumnCnt = ColumnCnt + 1
                Next
            End If
            pnlTenkenKekkaMain.BackColor = Color.LightSalmon
        Else
            pnlTenkenKekkaMain.BackColor = SystemColors.Control
        End If

    End Sub

    ''' <summary>
    ''' While the left button is held, this builds text from the selected rows, one line per row,
    ''' with the cells of each non-zero-width column separated by spaces, and starts a copy drag.
    ''' ColumnCnt advances for hidden columns too, so it always indexes the subitem under the
    ''' current column.
    ''' </summary>
    Private Sub lsvTenkenKekka_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvTenkenKekka.MouseMove
        Dim ColumnCnt As Integer
        Dim RCnt As Integer

        If e.Button = Windows.Forms.MouseButtons.Left Then
            DADStr = ""
            If lsvTenkenKekka.SelectedItems.Count = 0 Then
            Else
                DADStr = ""
                For RCnt = 0 To lsvTenkenKekka.SelectedItems.Count - 1
                    ColumnCnt = 0
                    For Each aColumn As ColumnHeader In lsvTenkenKekka.Columns
                        If aColumn.Width = 0 Then
                            ColumnCnt = ColumnCnt + 1
                        Else
                            DADStr = DADStr & lsvTenkenKekka.SelectedItems(RCnt).SubItems(ColumnCnt).Text & " "
                            ColumnCnt = ColumnCnt + 1
                        End If
                    Next
                    DADStr = Trim(DADStr) & vbCrLf
                Next
                lsvTenkenKekka.DoDragDrop(DADStr, DragDropEffects.Copy)
            End If
        End If
    End Sub



    Private Sub mnuToolCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolCalc.Click, btnCalc.Click
        Dim calc As System.Diagnostics.Process
        calc = System.Diagnostics.Process.Start("calc.exe")
    End Sub


    ''' <summary>
    ''' Each click opens a new, non-modal finder window.
    ''' </summary>
    Private Sub mnuFindMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindMaster.Click
        Dim aForm_CodeFinder As New Form_CodeFinder
        aForm_CodeFinder.Show()
    End Sub

    ''' <summary>
    ''' The checkbox cannot stay checked while no receipt file is open. Otherwise the menu check
    ''' mark follows the checkbox.
    ''' </summary>
    Private Sub chkTenken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTenken.Click
        If RezeptMax = 0 Then
            chkTenken.Checked = False
        Else
            If chkTenken.Checked Then
                mnuEditTenken.Checked = True
            Else
                mnuEditTenken.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The menu item toggles both controls together and does nothing while no receipt file is open.
    ''' </summary>
    Private Sub mnuEditTenken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditTenken.Click
        If RezeptMax = 0 Then
        Else
            If chkTenken.Checked Then
                chkTenken.Checked = False
                mnuEditTenken.Checked = False
            Else
                chkTenken.Checked = True
                mnuEditTenken.Checked = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' The button and menu checks are flipped together here because both controls share this
    ''' handler. MemoGet runs before RezeptDisp redraws the record in the new mode.
    ''' </summary>
    Private Sub btnDPCCoding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDPCCoding.Click, mnuDPCCoding.Click
        If btnDPCCoding.Checked = True Then
            btnDPCCoding.Checked = False
            mnuDPCCoding.Checked = False
        Else
            btnDPCCoding.Checked = True
            mnuDPCCoding.Checked = True
        End If

        MemoGet()
        RezeptDisp()
    End Sub

    ''' <summary>
    ''' This handler and the five copy handlers after it follow the same pattern: they refuse an
    ''' empty label with a notice, otherwise they copy the label text. Passing True asks the
    ''' clipboard to keep the data after the application exits.
    ''' </summary>
    Private Sub cmnuSindangunBunruiNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuSindangunBunruiNo.Click
        If lblDPCBunruiBango.Text = "" Then
            MsgBox("コピーする分類番号がありません。", MsgBoxStyle.Information, "分類番号コピー")
            Exit Sub
        End If
        Clipboard.SetDataObject(lblDPCBunruiBango.Text, True)
    End Sub

    Private Sub cmnuSindangunBunruiKubun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuSindangunBunruiKubun.Click
        If lblDPCSindangunBunrui.Text = "" Then
            MsgBox("コピーする診断群分類区分がありません。", MsgBoxStyle.Information, "診断群分類区分コピー")
            Exit Sub
        End If
        Clipboard.SetDataObject(lblDPCSindangunBunrui.Text, True)
    End Sub

    Private Sub cmnuSindangunSyobyoCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuSindangunSyobyoCopy.Click
        If lblDPCSyobyoName.Text = "" Then
            MsgBox("コピーする傷病名がありません。", MsgBoxStyle.Information, "傷病名コピー")
            Exit Sub
        End If
        Clipboard.SetDataObject(lblDPCSyobyoName.Text, True)
    End Sub

    Private Sub cmnuSindangunSyobyoICDCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuSindangunSyobyoICDCopy.Click
        If lblDPCICD10Syobyo.Text = "" Then
            MsgBox("コピーする傷病ICD-10がありません。", MsgBoxStyle.Information, "傷病ICD-10コピー")
            Exit Sub
        End If
        Clipboard.SetDataObject(lblDPCICD10Syobyo.Text, True)
    End Sub

    Private Sub cmnuSindangunSubSyobyoCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuSindangunSubSyobyoCopy.Click
        If lblDPCSubSyobyoName.Text = "" Then
            MsgBox("コピーする副傷病名がありません。", MsgBoxStyle.Information, "副傷病名コピー")
            Exit Sub
        End If
        Clipboard.SetDataObject(lblDPCSubSyobyoName.Text, True)
    End Sub

    Private Sub cmnuSindangunSubSyobyoICDCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuSindangunSubSyobyoICDCopy.Click
        If lblDPCICD10SubSyobyo.Text = "" Then
            MsgBox("コピーする副傷病ICD-10がありません。", MsgBoxStyle.Information, "副傷病ICD-10コピー")
            Exit Sub
        End If
        Clipboard.SetDataObject(lblDPCICD10SubSyobyo.Text, True)
    End Sub

    Private Sub mnuDPCKisoCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDPCKisoCopy.Click

        ' Copying needs exactly one selected row, and only the first column's text is copied.
        If lsvDPCKiso.SelectedItems.Count <> 1 Then
            MsgBox("DPC基礎情報コピーは１つ選択されている状態でのみ有効です。", MsgBoxStyle.Information, "DPC基礎情報コピー")
            Exit Sub
        End If
        Clipboard.SetDataObject(lsvDPCKiso.SelectedItems(0).SubItems(0).Text, True)
    End Sub
    Private Sub mnuFileUnCheckList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileUnCheckList.Click
        MemoGet()
        '印刷開始
        Dim pd As New System.Drawing.Printing.PrintDocument
        '印刷時にPrintPageイベントを発生させる
        AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage
        '印刷時に使用するPrintControllerを設定
        pd.PrintController = New System.Drawing.Printing.StandardPrintController()
        '標準の印刷ダイアログを使用する
        Dim dlg As New PrintDialog
        dlg.Document = pd

        ' Resets the shared page count and record position that pd_PrintPage reads, so each print
        ' job starts from page 1 and record 0. Portrait orientation is forced as the default.
        ' StandardPrintController prints without the progress dialog.
        PPages = 1
        PRec = 0
        If pd.DefaultPageSettings.Landscape Then
            pd.DefaultPageSettings.Landscape = False
        End If

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            '標準の印刷ダイアログで「印刷」が押されたとき

            Me.Cursor = Cursors.WaitCursor
            ' Print runs the PrintPage events synchronously, so the wait cursor stays until every
            ' page has been generated.
            pd.Print()
            Me.Cursor = Cursors.Default
        End If

    End Sub

End Class
