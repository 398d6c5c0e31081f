' Numbers the loaded records for display and builds the per-record detail list, then lets the user
' step through records and detail items. Record fields live in RezeptInfo, indexed by 1-based
' record number minus one, and the raw comma-separated lines live in RezeptData; column 3 of
' RezeptInfo gives the RezeptData line where a record starts. Every navigation handler calls
' MemoGet before DispRezeptNo or the combo selection changes, then GetMeisai refills
' cmbDispMeisai. Each selection change in that combo ends in RezeptDisp.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " 自分で追加した関数 "

    '-------------------------------------------------------------------------------
    '　機能：重複レセプトがあれば情報を取得する
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub JyuranInfoGet()
        Dim i As Integer
        Dim JyuranCounter As Integer

        ' With no records loaded, leave before the wait cursor is set.
        If RezeptMax = 0 Then
            Exit Sub
        End If

        JyuranCounter = 0
        Me.Cursor = Cursors.WaitCursor

        ' When checked, rows whose column 4 is not "0" and whose column 31 equals SeikyuNenGetuNew
        ' get a running 1-based number in column 32, and all other rows get "0". For example, if
        ' only rows 0 and 2 match, column 32 becomes "1", "0", "2" and JyuranCnt becomes 2.
        If btnJyuran.Checked = True Then
            For i = 0 To RezeptMax - 1 '2009.02.14 INS
                ' Column 4 being "0" forces "0" whatever column 31 holds.
                If RezeptInfo(i, 4) = "0" Then
                    RezeptInfo(i, 32) = "0"
                Else
                    If RezeptInfo(i, 31) = SeikyuNenGetuNew Then
                        RezeptInfo(i, 32) = CType(JyuranCounter + 1, String)
                        JyuranCounter += 1
                    Else
                        RezeptInfo(i, 32) = "0"
                    End If
                End If
            Next i

            ' JyuranCnt ends equal to the highest number written to column 32.
            JyuranCnt = JyuranCounter
        Else
            ' When unchecked, every row is reset to "0" so no earlier numbering survives.
            For i = 0 To RezeptMax - 1
                RezeptInfo(i, 32) = "0"
            Next i

            JyuranCnt = 0
        End If

        Me.Cursor = Cursors.Default
    End Sub

    '2008.05.19 INS START-------------------------------------------------------------
    '-------------------------------------------------------------------------------
    '　機能：レセプト１件の明細情報を取得し、コンボボックスにセットする（１件だけ）
    '　引数：int - RezeptNo   : 明細情報を取得するレセプトの番号
    '　　　：int - MeisaiNo   : 選択するコンボボックスの項目
    '　戻値：なし
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub GetMeisai(ByVal RezeptNo As Integer, ByVal MeisaiNo As Integer)
        ' The list is emptied first so it holds only items for the requested record.
        cmbDispMeisai.Items.Clear()

        Dim i As Integer
        Dim TempRezeNo As Integer = 0
        Dim NowRecNo As Integer

        ' RezeptNo is 1-based, so row RezeptNo - 1 is read, and its column 3 is used as an index
        ' into RezeptData.
        NowRecNo = RezeptInfo(RezeptNo - 1, 3)
        Try

            ' Column 1 selects how the detail lines are scanned and labelled.
            Select Case RezeptInfo(RezeptNo - 1, 1)
                ' The first item stands for the record itself, and each following "TR" line adds a
                ' numbered item. Case "9" below behaves the same and differs only in its first
                ' label.
                Case "8"    '医科入院
                    cmbDispMeisai.Items.Add("医科入院")                 '明細情報なしを追加

                    i = 0

                    ' Scanning begins on the line after the record's start line.
                    NowRecNo += 1
                    Dim LoopFlg As Boolean = True

                    ' The scan stops at an RE, IR or GO line, at a blank line, or past the end of
                    ' RezeptData. Other record IDs are passed over and add nothing.
                    Do While LoopFlg = True And NowRecNo <= UBound(RezeptData)

                        If Trim(RezeptData(NowRecNo)) <> "" Then
                            Dim tmpRezeptData() As String = Split(RezeptData(NowRecNo), ",", , CompareMethod.Binary)

                            ' A line with an empty first field adds nothing, but scanning goes on.
                            If tmpRezeptData(0) <> "" Then
                                'レコード区分IDのチェック
                                Select Case Trim(tmpRezeptData(0))
                                    Case "TR"   '臓器提供者の場合
                                        i += 1
                                        cmbDispMeisai.Items.Add("臓器提供者 " & CType(i, String))

                                    Case "RE", "IR", "GO"   '次のデータ又は次のレセプトの場合
                                        LoopFlg = False
                                    ' This case is reached only when the first field holds nothing
                                    ' but spaces.
                                    Case ""     '空行の場合（終了）
                                        LoopFlg = False
                                End Select

                            End If

                            NowRecNo += 1
                        Else    'データ無し
                            LoopFlg = False

                        End If
                    Loop

                Case "9"    '医科入院外
                    cmbDispMeisai.Items.Add("医科入院外")                 '明細情報なしを追加

                    i = 0

                    NowRecNo += 1
                    Dim LoopFlg As Boolean = True

                    Do While LoopFlg = True And NowRecNo <= UBound(RezeptData)

                        If Trim(RezeptData(NowRecNo)) <> "" Then
                            Dim tmpRezeptData() As String = Split(RezeptData(NowRecNo), ",", , CompareMethod.Binary)

                            If tmpRezeptData(0) <> "" Then
                                'レコード区分IDのチェック
                                Select Case Trim(tmpRezeptData(0))
                                    Case "TR"   '臓器提供者の場合
                                        i += 1
                                        cmbDispMeisai.Items.Add("臓器提供者 " & CType(i, String))

                                    Case "RE", "IR", "GO"   '次のデータ又は次のレセプトの場合
                                        LoopFlg = False
                                    Case ""     '空行の場合（終了）
                                        LoopFlg = False
                                End Select

                            End If

                            NowRecNo += 1
                        Else    'データ無し
                            LoopFlg = False

                        End If
                    Loop


                ' Only one item is added and nothing is scanned, so the controls are disabled
                ' below.
                Case "0"                                    'DPC

                    cmbDispMeisai.Items.Add("DPC")                  'DPCの明細情報の追加

                ' NowRecNo is not advanced here, so the start line itself is read first and is
                ' expected to be an RE line. Consecutive RE lines that carry the same number in
                ' field 1 form one group, and field 18 labels each of them. For example, RE lines
                ' numbered 5,5,5,5,6 with kinds 1,2,3,2 give 総括, 総括対象DPC 1, 総括対象医科 1 and 総括対象DPC
                ' 2, and the scan stops at 6.
                Case "1", "2", "3"                          '総括

                    Dim j As Integer = 0
                    Dim k As Integer = 0
                    Dim l As Integer = 0

                    Dim LoopFlg As Boolean = True

                    Do While LoopFlg = True And NowRecNo <= UBound(RezeptData)
                        If Trim(RezeptData(NowRecNo)) <> "" Then
                            Dim tmpRezeptData() As String = Split(RezeptData(NowRecNo), ",", , CompareMethod.Binary)

                            If tmpRezeptData(0) <> "" Then
                                'レコード区分IDのチェック
                                Select Case Trim(tmpRezeptData(0))
                                    Case "RE"   '次のレセプトの場合
                                        ' TempRezeNo starts at 0, so the first RE line fixes the
                                        ' group number.
                                        If TempRezeNo = 0 Then  '初回の場合
                                            ' A non-numeric field 1 makes CInt throw, which the
                                            ' Catch below handles.
                                            TempRezeNo = CInt(tmpRezeptData(1))
                                        End If

                                        If TempRezeNo <> CInt(tmpRezeptData(1)) Then   '異なったレセプトを示す番号のデータだったら抜ける
                                            Exit Do
                                        End If

                                        ' Kinds "2" and "3" are counted separately by j and k.
                                        ' Other values add no item.
                                        Select Case CType(tmpRezeptData(18), String)    '2009.12.22 INS
                                            Case "0"
                                                cmbDispMeisai.Items.Add("DPC")                  'DPCの明細情報の追加

                                            Case "1"
                                                cmbDispMeisai.Items.Add("総括")

                                            Case "2"
                                                j += 1
                                                cmbDispMeisai.Items.Add("総括対象DPC " & CType(j, String))

                                            Case "3"
                                                k += 1
                                                cmbDispMeisai.Items.Add("総括対象医科 " & CType(k, String))

                                        End Select

                                    ' l counts TR lines across the whole group, not per RE line.
                                    Case "TR"       '臓器提供者の場合
                                        l += 1
                                        cmbDispMeisai.Items.Add("臓器提供者 " & CType(l, String))


                                    ' RE is absent here because it is handled above, where only a
                                    ' change of number ends the scan.
                                    Case "IR", "GO"     '次のレセプトの場合
                                        LoopFlg = False
                                    Case ""
                                        LoopFlg = False
                                End Select
                            End If
                            NowRecNo += 1
                        Else
                            LoopFlg = False
                        End If
                    Loop

            End Select

        Catch ex As Exception
            ' Builds a diagnostic text from every column of the record, the arguments, the scan
            ' position and the RezeptData bound.
            Dim tempmessage As String = "RezeptInfo(RezeptNo - 1,?) = " & RezeptInfo(RezeptNo - 1, 0)
            For i = 1 To UBound(RezeptInfo, 2)
                tempmessage = tempmessage & "," & RezeptInfo(RezeptNo - 1, i)
            Next
            tempmessage = tempmessage & vbNewLine & "RezeptNo = " & CType(RezeptNo, String)
            tempmessage = tempmessage & vbNewLine & "MeisaiNo = " & CType(MeisaiNo, String)
            tempmessage = tempmessage & vbNewLine & "NowRecNo = " & CType(NowRecNo, String)
            tempmessage = tempmessage & vbNewLine & "TempRezeNo = " & CType(TempRezeNo, String)
            tempmessage = tempmessage & vbNewLine & "UBound(RezeptData) = " & CType(UBound(RezeptData), String)
            tempmessage = tempmessage & vbNewLine & "RezeptData(NowRecNo) = " & CType(RezeptData(NowRecNo), String)

            MsgBox("明細情報をチェック中にエラーが発生しました。" & vbNewLine _
                   & ex.Message & vbNewLine _
                   & tempmessage, MsgBoxStyle.Critical, "明細情報取得")

            ' Leaving here skips the enable logic and the selection, so the combo keeps whatever
            ' items were added before the error.
            Exit Sub
        End Try

        ' The stepping controls are enabled only when there is more than one item to move between.
        If cmbDispMeisai.Items.Count > 1 Then
            cmbDispMeisai.Enabled = True
            btnDispMeisaiBack.Enabled = True
            btnDispMeisaiNext.Enabled = True
        Else
            cmbDispMeisai.Enabled = False
            btnDispMeisaiBack.Enabled = False
            btnDispMeisaiNext.Enabled = False
        End If

        ' Changing the selection raises SelectedIndexChanged, which redraws through RezeptDisp.
        cmbDispMeisai.SelectedIndex = MeisaiNo
    End Sub
    '2008.05.19 INS END---------------------------------------------------------------

#End Region

#Region " 一覧表示部分のコントロール制御"

    ''' <summary>
    ''' One handler serves the button, the menu item and the label.
    ''' </summary>
    Private Sub btnDispRezeptBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispRezeptBack.Click, mnuViewRezeptBack.Click, lblRezeptBack.Click
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "前のレセプト表示")
            Exit Sub
        End If

        Dim tempNow As Integer = DispRezeptNo  '表示中のレセプト番号
        ' On the first record there is nothing before it, so the handler beeps and stops.
        If tempNow = 1 Then
            Beep()
            Exit Sub
        Else
            tempNow = tempNow - 1
        End If

        Dim tempRezeptNo As Integer
        ' DispRezeptNoCheck receives the candidate number and 1 here (the forward handler passes
        ' 2). A return of 0 means no record is shown, and any other value is the record number to
        ' display.
        tempRezeptNo = DispRezeptNoCheck(tempNow, 1)
        If tempRezeptNo <> 0 Then
            ' MemoGet runs while DispRezeptNo still points at the record being left.
            MemoGet()               '連用管理のメモを取得
            DispRezeptNo = tempRezeptNo
            txtDispRezeptNow.Text = CType(DispRezeptNo, String)
            GetMeisai(tempRezeptNo, 0)
        Else
            Beep()
        End If
    End Sub

    Private Sub btnDispRezeptNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispRezeptNext.Click, mnuViewRezeptNext.Click, lblRezeptNext.Click
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "次のレセプト表示")
            Exit Sub
        End If

        Dim tempNow As Integer = DispRezeptNo  '表示中のレセプト番号
        ' On the last record (RezeptMax) there is nothing after it, so the handler beeps and
        ' stops.
        If tempNow = RezeptMax Then
            Beep()
            Exit Sub
        Else
            tempNow = tempNow + 1
        End If

        Dim tempRezeptNo As Integer
        tempRezeptNo = DispRezeptNoCheck(tempNow, 2)
        If tempRezeptNo <> 0 Then
            MemoGet()               '連用管理のメモを取得
            DispRezeptNo = tempRezeptNo
            txtDispRezeptNow.Text = CType(DispRezeptNo, String)
            GetMeisai(tempRezeptNo, 0)
        Else
            Beep()
        End If
    End Sub

    Private Sub txtDispRezeptNow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDispRezeptNow.KeyPress
        ' Only the Enter key triggers the search, and every other key passes through to the text
        ' box.
        If e.KeyChar <> "" & vbCr Then
            Exit Sub
        End If

        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "レセプト番号検索")
            Exit Sub
        End If


        ' IsNumeric also accepts decimals such as "2.7", which the Integer conversion below rounds
        ' to 3.
        If Not IsNumeric(txtDispRezeptNow.Text) Then
            MsgBox("レセプト番号の検索に数値以外の文字は使えません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "レセプト番号検索")
            Exit Sub
        End If

        ' MemoGet runs even when the typed number equals the current record.
        MemoGet()               '連用管理のメモを取得

        ' The number is clamped to 1..RezeptMax. For example, "0" becomes "1", and "999" with
        ' RezeptMax 120 becomes "120". Unlike the buttons, this path does not go through
        ' DispRezeptNoCheck.
        If CType(txtDispRezeptNow.Text, Integer) < 1 Then
            txtDispRezeptNow.Text = "1"
        End If

        If CType(txtDispRezeptNow.Text, Integer) > RezeptMax Then
            txtDispRezeptNow.Text = CType(RezeptMax, String)
        End If

        DispRezeptNo = CType(txtDispRezeptNow.Text, Integer)

        GetMeisai(DispRezeptNo, 0)              '当該レセプトの明細情報を取得
    End Sub

    Private Sub btnDispMeisaiBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispMeisaiBack.Click, mnuViewMeisaiBack.Click, lblMeisaiBack.Click
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "前の明細表示")
            Exit Sub
        End If

        ' An index of -1 (nothing selected) or 0 both block stepping back.
        If cmbDispMeisai.SelectedIndex <= 0 Then
            Beep()
            Exit Sub
        End If

        MemoGet()               '連用管理のメモを取得

        ' The index change raises SelectedIndexChanged, which redraws the view.
        cmbDispMeisai.SelectedIndex -= 1
    End Sub

    Private Sub btnDispMeisaiNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispMeisaiNext.Click, mnuViewMeisaiNext.Click, lblMeisaiNext.Click
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "次の明細表示")
            Exit Sub
        End If

        ' At the last item there is nothing further, so the handler beeps and stops.
        If cmbDispMeisai.SelectedIndex >= (cmbDispMeisai.Items.Count - 1) Then
            Beep()
            Exit Sub
        End If


        MemoGet()               '連用管理のメモを取得

        cmbDispMeisai.SelectedIndex += 1
    End Sub

    Private Sub cmbDispMeisai_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDispMeisai.SelectedIndexChanged
        ' Every selection change, whether from the stepping buttons, from GetMeisai or from the
        ' user, redraws through RezeptDisp.
        RezeptDisp()
    End Sub

#End Region

End Class
