' Shows one receipt (レセプト) from the loaded text records on the main form, choosing the outpatient,
' inpatient or DPC layout and filling the screen from that receipt's records. RezeptInfo holds
' per-receipt index data, and its column 3 gives the starting position in RezeptData. RezeptDisp
' walks RezeptData from that position and hands each line to a Disp routine chosen by its
' two-letter record prefix, until the next receipt's block begins. Shared form fields such as the
' K1–K4 payer strings and the DPC totals are cleared before the walk, so later steps like the
' payer panel height cannot read values left over from the previously shown receipt. The memo,
' check, status-bar and error-colour updates run after the record routines and summary displays.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

#Region " メソッド "

    ''' <summary>
    ''' Expects DispRezeptNo to hold a 1-based receipt number, and returns at once when no receipts
    ''' are loaded.
    ''' </summary>
    Private Sub RezeptDisp()

        '-------------------------------------------------------------------------------
        '　機能：レセプト内容を表示する
        '　引数：
        '　戻値：なし
        '-------------------------------------------------------------------------------
        If RezeptMax = 0 Then
            Exit Sub
        End If

        ' The wait cursor stays set until just before focus moves to the detail list at the end.
        Me.Cursor = Cursors.WaitCursor

        'ﾊﾟﾈﾙAの背景色を変更
        BackColorInit_PanelABC()

        'ﾊﾟﾈﾙB、Cの背景色を変更
        BackColorInit_PanelSyobyoDPC()

        BackColorInit_Panelryoyokyuhu()

        'エラー情報初期化
        lsvError.Items.Clear()
        ' Zeroed here so that the many-diagnoses check near the end compares against the value
        ' built up while this receipt is shown.
        ErrorCheckSyobyoCnt = 0

        'レセプト内容表示
        Dim RezeptNo As Integer = DispRezeptNo - 1
        ' The detail combo's SelectedIndex picks which RE or TR record inside the receipt's block
        ' is shown; index 0 means the first record itself.
        Dim TNyuinCnt As Integer = cmbDispMeisai.SelectedIndex
        ' Column 3 of RezeptInfo is the RezeptData index of the receipt's first record.
        Dim CntRE As Integer = RezeptInfo(RezeptNo, 3)

        Call DisplayInit()

        K1Hutanjya = ""
        K2Hutanjya = ""
        K3Hutanjya = ""
        K4Hutanjya = ""
        K1Jyukyusya = ""
        K2Jyukyusya = ""
        K3Jyukyusya = ""
        K4Jyukyusya = ""
        K1day = ""
        K2day = ""
        K3day = ""
        K4day = ""
        DPCSinku = ""
        DPCJyunjyo = ""
        DPCDispDate = ""
        KyuWari = ""
        SyukeiCode = ""
        SyukeiCodeNo = 0


        Dim Cnt As Integer = 0
        ' Advances CntRE until it has counted TNyuinCnt lines that start with "RE" or "TR". For
        ' example, with a start of 100, SelectedIndex 2 and RE/TR lines at 105 and 112, CntRE ends
        ' at 112.
        If TNyuinCnt <> 0 Then
            Do Until Cnt = TNyuinCnt
                CntRE = CntRE + 1
                If Mid(RezeptData(CntRE), 1, 2) = "RE" Or _
                    Mid(RezeptData(CntRE), 1, 2) = "TR" Then
                    Cnt = Cnt + 1
                End If
            Loop
        End If

        Dim Code() As String
        ' Quotes are removed before splitting on commas, so Code(n) is field n counted from zero
        ' and Code(18) is the 19th field.
        Code = Split(Replace(RezeptData(CntRE), Chr(34), ""), ",")

        ' ReDim without Preserve recreates DPCTyosei with indices 0–50, which drops any entries
        ' from the previous receipt.
        ReDim DPCTyosei(50)

        ' A record with at least 19 fields and a one-character field 18 is inpatient (2) when that
        ' character is "3" and DPC (3) otherwise. In every other case, an empty field 8 gives
        ' outpatient (1) and a non-empty one gives inpatient (2).
        If UBound(Code) >= 18 Then
            If Len(Code(18)) = 1 Then
                If Code(18) = "3" Then
                    RezeptType = 2
                    Call SyobyoInit()
                    Call TNyuinInit()
                Else
                    RezeptType = 3
                    Call TDPCKisoInit()
                    Call TNyuinInit()

                End If
            Else
                If Code(8) = "" Then
                    RezeptType = 1
                    Call SyobyoInit()
                    Call TGairaiInit()
                Else
                    RezeptType = 2
                    Call SyobyoInit()
                    Call TNyuinInit()
                End If
            End If
        Else
            If Code(8) = "" Then
                RezeptType = 1
                SyobyoInit()
                TGairaiInit()
            Else
                RezeptType = 2
                SyobyoInit()
                TNyuinInit()
            End If
        End If

        Call Me.lsvTekiyo.Items.Clear()
        Call Me.lsvNSKijyun.Items.Clear()

        ' Both checks take field 3 of the selected record after conversion by SEItoWA.
        Call SinryoNengetuCheck(SEItoWA(Code(3)))
        Me.Refresh()
        Call UseMasterCheck(SEItoWA(Code(3)))

        Dim DispLoop As Boolean = True

        ''DPC情報初期か
        DPCDate = 0
        ' The DPC totals and payer numbers are cleared again right before the record walk.
        DPCAdjustKubun = 0
        DPCHOTen = 0
        DPCK1Ten = 0
        DPCK2Ten = 0
        DPCK3Ten = 0
        DPCK4Ten = 0
        Hokenjya = ""
        K1Hutanjya = ""
        K2Hutanjya = ""
        K3Hutanjya = ""
        K4Hutanjya = ""

        Dim RType As String = Mid(RezeptData(CntRE), 1, 2)
        Dim w_detidx As System.Windows.Forms.ColumnHeader

        ' Each pass handles the current record and then moves to the next line. SJ, NI, TR and TS
        ' records are accepted but show nothing.
        Do Until DispLoop = False
            Select Case RType
                Case "RE"
                    Call DispRE(RezeptData(CntRE))
                    ' For DPC receipts, scans forward from the RE record to the first BU record
                    ' and stores its converted field 2 in DPCNenGetuNow, so a BU record must exist
                    ' after the RE record.
                    If RezeptType = 3 Then
                        Dim tCntBu As Integer = CntRE + 1
                        Do Until Mid(RezeptData(tCntBu), 1, 2) = "BU"
                            tCntBu = tCntBu + 1
                        Loop

                        DPCNenGetuNow = SEItoWA(Split(RezeptData(tCntBu), ",")(2))
                    End If
                Case "HO"
                    Call DispHO(RezeptData(CntRE))
                Case "RO"
                    Call DispRO(RezeptData(CntRE))
                Case "KO"
                    Call DispKO(RezeptData(CntRE))
                Case "SN"
                    Call DispSN(RezeptData(CntRE))
                Case "GR"
                    Call DispGR(RezeptData(CntRE))
                Case "SY"
                    Call DispSY(RezeptData(CntRE), CntRE)
                Case "SI"
                    Call DispSI(RezeptData(CntRE), CntRE)
                Case "IY"
                    Call DispIY(RezeptData(CntRE), CntRE)
                Case "TO"
                    Call DispTO(RezeptData(CntRE), CntRE)
                Case "CO"
                    Call DispCO(RezeptData(CntRE), CntRE)
                Case "SJ"

                Case "NI"

                Case "BU"
                    'DPC情報取得あり
                    Call DispBU(RezeptData(CntRE), CntRE)
                Case "SB"
                    Call DispSB(RezeptData(CntRE), CntRE)
                Case "KK"
                    Call DispKK(RezeptData(CntRE))
                Case "SK"
                    Call DispSK(RezeptData(CntRE))
                Case "GA"
                    ' DPCAdjustCheck runs on a GA, HH or GT record only while DPCAdjustKubun is
                    ' still 0, the value it was reset to before the walk.
                    If DPCAdjustKubun = 0 Then
                        Call DPCAdjustCheck(CntRE)
                    End If
                    Call DispGA(RezeptData(CntRE))
                Case "HH"
                    If DPCAdjustKubun = 0 Then
                        Call DPCAdjustCheck(CntRE)
                    End If
                    Call dispHH(RezeptData(CntRE), CntRE)
                Case "GT"
                    If DPCAdjustKubun = 0 Then
                        Call DPCAdjustCheck(CntRE)
                    End If
                    Call dispGT(RezeptData(CntRE), CntRE)
                Case "CD"
                    ' Column 13, compared as an integer, decides where coding data comes from. At
                    ' 42204 or above, CD records are shown during the walk when the DPC coding
                    ' button is checked; at 42203 or below, CodingDisp runs after the walk
                    ' instead.
                    If CInt(RezeptInfo(RezeptNo, 13)) >= 42204 And btnDPCCoding.Checked = True Then
                        Call DispCD(RezeptData(CntRE), CntRE)
                    End If
                Case "TR"

                Case "TS"

            End Select
            CntRE = CntRE + 1
            ' The walk stops at the end of the data or at a line starting RE, IR, GO, TI or TR, so
            ' only the selected block's records are shown.
            If CntRE > UBound(RezeptData) Then
                DispLoop = False
                Exit Do
            Else
                RType = Mid(RezeptData(CntRE), 1, 2)
                If RType = "RE" OrElse RType = "IR" OrElse RType = "GO" OrElse RType = "TI" OrElse RType = "TR" Then
                    DispLoop = False
                    Exit Do
                End If
            End If
        Loop


        'レセプトコーディングを行う
        If CInt(RezeptInfo(RezeptNo, 13)) <= 42203 AndAlso (mnuDPCCoding.Enabled And mnuDPCCoding.Checked) Then
            Me.CodingDisp()
        End If


        'メモ表示
        Call MemoDisp()

        '費用額通知制度説明ボタン制御()
        If RezeptInfo(DispRezeptNo - 1, 20) = "1" Or _
            RezeptInfo(DispRezeptNo - 1, 21) = "1" Then
            ' Enabled when column 20 or column 21 of this receipt's info is "1".
            btnSyokiNikkei.BackColor = Color.LightGreen
            btnSyokiNikkei.Enabled = True
            mnuViewSyokiNikkei.Enabled = True
        Else
            btnSyokiNikkei.BackColor = SystemColors.Control
            btnSyokiNikkei.Enabled = False
            mnuViewSyokiNikkei.Enabled = False
        End If


        '参照でレセプト一覧の内容を表示している場合
        If btnReturnRezeptGuide.Enabled = False Then
            ' Looks for any other receipt with the same column 28 value, skipping the current
            ' index, and reuses DispLoop as the found flag.
            Dim Hihokenja As String
            Hihokenja = RezeptInfo(DispRezeptNo - 1, 28)
            DispLoop = False

            For Cnt = 0 To RezeptMax - 1
                If RezeptInfo(Cnt, 28) = Hihokenja Then
                    If DispRezeptNo - 1 <> Cnt Then
                        DispLoop = True
                        Exit For
                    End If
                End If
            Next
            If DispLoop = True Then
                btnRezeptGuide.BackColor = Color.LightGreen
                btnRezeptGuide.Enabled = True
            Else
                btnRezeptGuide.BackColor = SystemColors.Control
                btnRezeptGuide.Enabled = False
            End If
        End If

        ' Column 1 equal to "9" selects the outpatient summary; any other value selects the
        ' inpatient one.
        If RezeptInfo(DispRezeptNo - 1, 1) = "9" Then
            Call TGairaiDisp()
        Else
            Call TNyuinDisp()
        End If

        ''診療項目、薬剤等の期間調整を行う場合
        If Me.mnuViewTRanAjust.Checked Then
            Call AutoAjustSyobyo()
            Call AutoAjustTekiyo()
        End If

        ''ADD START 2009.09.03 負担者1のみの時、利用公費欄を小さくする
        If K3Hutanjya = "" Then
            pnlRyoyoKyuhu.Height = 94
        ElseIf K4Hutanjya = "" Then
            pnlRyoyoKyuhu.Height = 121
        Else
            pnlRyoyoKyuhu.Height = 148
        End If
        ''ADD END 2009.09.03

        If CheckSyobyo9 = 1 Then
            ' Column 1 value 9 uses the outpatient threshold and 8 uses the inpatient one, and a
            ' threshold of 0 turns the check off. For example, with a threshold of 20 and a count
            ' of 23, a 要確認 row reading 病名の多いレセプトです(23件) is inserted at index 0 so it heads the
            ' error list.
            If RezeptInfo(DispRezeptNo - 1, 1) = 9 And CheckSyobyo9Gairai <> 0 Then
                If ErrorCheckSyobyoCnt >= CheckSyobyo9Gairai Then
                    Dim SyoErrL As New System.Windows.Forms.ListViewItem("要確認")
                    lsvError.Items.Insert(0, SyoErrL)
                    SyoErrL.SubItems.Add("傷病名")
                    SyoErrL.SubItems.Add("")
                    SyoErrL.SubItems.Add("")
                    SyoErrL.SubItems.Add("病名の多いレセプトです(" & CStr(ErrorCheckSyobyoCnt) & "件)")
                End If
            ElseIf RezeptInfo(DispRezeptNo - 1, 1) = 8 And CheckSyobyo9Nyuin <> 0 Then
                If ErrorCheckSyobyoCnt >= CheckSyobyo9Nyuin Then
                    Dim SyoErrL As New System.Windows.Forms.ListViewItem("要確認")
                    lsvError.Items.Insert(0, SyoErrL)
                    SyoErrL.SubItems.Add("傷病名")
                    SyoErrL.SubItems.Add("")
                    SyoErrL.SubItems.Add("")
                    SyoErrL.SubItems.Add("病名の多いレセプトです(" & CStr(ErrorCheckSyobyoCnt) & "件)")
                End If

            End If
        End If

        ''最終チェックランクが付いている場合
        If CheckFlag = 1 Then
            Call RezeptDispAfterCheck()
        End If

        ''エラーカラー変更
        If lsvError.Items.Count <> 0 Or Trim(txtMemo.Text) <> "" Then
            btnDispMemoError.BackColor = Color.Pink
        Else
            btnDispMemoError.BackColor = SystemColors.Control
        End If

        ''点検結果を表示するか

        If TenkenKekkaStop = False Then
            TenkenKekkaDisp()
        End If

        ''チェック機能有効無効
        If RezeptInfo(DispRezeptNo - 1, 31) = SeikyuNenGetuNew Then
            chkTenken.Enabled = True
            txtMemo.Enabled = True
        Else
            If btnJyuran.Checked Then
                chkTenken.Enabled = False
                txtMemo.Enabled = False
            Else
                chkTenken.Enabled = True
                txtMemo.Enabled = True
            End If
        End If

        ''ステータスバーに表示
        ''参照中
        If RezeptInfo(DispRezeptNo - 1, 33) <> "" Then
            Me.stsStatusStr.Text = "参照モード：" & SansyoName & " ( " & RezeptInfo(DispRezeptNo - 1, 33) & _
                                    " / " & CStr(SansyoCnt) & " 件 )"
        Else
            If btnReleaseFilterSet.Enabled Then

                If btnJyuran.Checked Then
                    If FilterName = "" Then
                        Me.stsStatusStr.Text = "縦覧・フィルタ ( " & RezeptInfo(DispRezeptNo - 1, 32) & _
                                                " / " & CStr(JyuranCnt) & " 件 )"
                    Else
                        Me.stsStatusStr.Text = "縦覧・フィルタ ( " & RezeptInfo(DispRezeptNo - 1, 32) & _
                                                " / " & CStr(JyuranCnt) & " 件 )" & " " & FilterName
                    End If
                Else
                    If FilterName = "" Then
                        Me.stsStatusStr.Text = "フィルタ ( " & RezeptInfo(DispRezeptNo - 1, 4) & _
                                                " / " & CStr(FilterCnt) & " 件 )"
                    Else
                        Me.stsStatusStr.Text = "フィルタ ( " & RezeptInfo(DispRezeptNo - 1, 4) & _
                                                " / " & CStr(FilterCnt) & " 件 )" & " " & FilterName
                    End If

                End If
            Else
                If btnJyuran.Checked Then
                    Me.stsStatusStr.Text = "縦覧 ( " & RezeptInfo(DispRezeptNo - 1, 32) & _
                                            " / " & CStr(JyuranCnt) & " 件 )"
                Else
                    Me.stsStatusStr.Text = ""
                End If
            End If
        End If


        Dim ColCnt As Integer = 0

        ' A width of -2 asks the ListView to auto-size each DPC basis column, and both branches
        ' set the same value.
        For Each w_detidx In Me.lsvDPCKiso.Columns
            If ColCnt <> 0 Then
                w_detidx.Width = -2
            Else
                w_detidx.Width = -2
            End If
            ColCnt = ColCnt + 1
        Next

        ' The cursor is restored and focus goes to the detail list once the display is complete.
        Me.Cursor = Cursors.Default

        Me.lsvTekiyo.Focus()

    End Sub

#End Region

End Class
