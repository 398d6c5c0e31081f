' Keeps the main form's receipt display in step with the receipt's year-month and type, and with
' the View menu's layout toggles. SinryoNengetuCheck relabels fixed captions by a year-month
' threshold, then calls RezeptTypeChange, which picks the visible panels and view radio buttons
' from RezeptType. UseMasterCheck maps the year-month to a DPC master set. It then reloads only
' those basic master files whose paths differ from the ones kept in the shared Mst*Path fields and
' MstNenGetu. The menu and toolbar handlers flip a Checked flag, then either recompute list-view
' column widths through AutoAjustSyobyo and AutoAjustTekiyo or redraw through RezeptDisp.
Option Explicit On

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the fixed captions depend on the year-month: values at or above 42004 take the first
    ''' set, and everything below, including 0 or negatives, takes the second. The method ends by
    ''' calling RezeptTypeChange, so the panels match the current RezeptType even when no caption
    ''' changed.
    ''' </summary>
    Private Sub SinryoNengetuCheck(ByVal NenGetu As Integer)

        If NenGetu >= 42004 Then
            lblSichoson.Text = "－"
            lblRojinJyu.Text = "－"
            lblG600Name.Text = "　検査 ・ 病理"
            lblN600Name.Text = "　 検査・病理"
        Else
            lblSichoson.Text = "市町村"
            lblRojinJyu.Text = "老人受"
            lblG600Name.Text = "　検　　　　査"
            lblN600Name.Text = "　 検　　　査"
        End If

        Call RezeptTypeChange()

    End Sub


    ''' <summary>
    ''' Layout is chosen in two passes. The first decides which side panel and which view radio
    ''' buttons exist for RezeptType; the second shows one of the four pnlT* panels from whichever
    ''' radio is now checked. mnuViewTRanChange is the remembered Syobyo/Tensu choice: it is set
    ''' True when Syobyo is shown, False when Tensu is shown, and left alone for DPCKiso, so leaving
    ''' a type-3 receipt restores the earlier view.
    ''' </summary>
    Private Sub RezeptTypeChange()

        If RezeptType = 3 Then
            pnlSindangun.Visible = True
            pnlSyobyo.Visible = False
            rdiTChangeDPCKiso.Visible = True
            ' Type 3 forces the DPCKiso view, and its Syobyo radio is hidden so that view cannot
            ' be picked.
            rdiTChangeDPCKiso.Checked = True
            rdiTChangeSyobyo.Visible = False
        Else
            pnlSyobyo.Visible = True
            pnlSindangun.Visible = False
            rdiTChangeSyobyo.Visible = True
            ' Restores the earlier Syobyo/Tensu choice from the menu flag rather than keeping
            ' whatever radio was checked, which after a type-3 receipt would be DPCKiso.
            If mnuViewTRanChange.Checked = True Then
                rdiTChangeSyobyo.Checked = True
            Else
                rdiTChangeTensu.Checked = True
            End If
            rdiTChangeDPCKiso.Visible = False
        End If

        If rdiTChangeTensu.Checked = True Then
            ' Only RezeptType 1, 2 and 3 are handled here; any other value leaves all four pnlT*
            ' panels as they were.
            Select Case RezeptType
                Case 1
                    pnlTGairai.Visible = True
                    pnlTNyuin.Visible = False
                    pnlTSyobyo.Visible = False
                    pnlTDPCKiso.Visible = False
                Case 2, 3
                    pnlTNyuin.Visible = True
                    pnlTGairai.Visible = False
                    pnlTSyobyo.Visible = False
                    pnlTDPCKiso.Visible = False
            End Select
            mnuViewTRanChange.Checked = False
        Else
            If rdiTChangeSyobyo.Checked = True Then
                pnlTSyobyo.Visible = True
                pnlTGairai.Visible = False
                pnlTNyuin.Visible = False
                pnlTDPCKiso.Visible = False
                mnuViewTRanChange.Checked = True
            Else
                pnlTDPCKiso.Visible = True
                pnlTGairai.Visible = False
                pnlTNyuin.Visible = False
                pnlTSyobyo.Visible = False
            End If
        End If

        ' RezeptType 1 gets the partial-payment caption, and every other type gets the general
        ' payment caption.
        If RezeptType = 1 Then
            lblHutanLabel.Text = "一部負担金額"
        Else
            lblHutanLabel.Text = "負 担 金 額"
        End If

    End Sub


    ''' <summary>
    ''' NenGetu goes through CInt, so text that is not numeric raises an exception before anything
    ''' loads. The method does two independent jobs: choosing the DPC master set, then bringing the
    ''' basic master files in line with the requested year-month.
    ''' </summary>
    Private Sub UseMasterCheck(ByVal NenGetu As String)

        Dim UseMstNO As String = ""

        ' Thresholds are tested from highest down and the first hit wins. For example, 50500 fails
        ' 51006, 50806 and 50606 and stops at 50404, giving "2022". Anything below 41804 leaves
        ' UseMstNO empty and skips the DPC read.
        Select Case CInt(NenGetu)
            Case Is >= 51006
                UseMstNO = "2026"
                ' Values at or above 51006 still use the "2026" set, after the user is told the
                ' newer revision is not supported.
                MsgBox("令和１０年度診療報酬改定には未対応です。" & vbCrLf & "E-Rezept2のホームページをご確認ください。", MsgBoxStyle.Information, "未対応")
            Case Is >= 50806
                UseMstNO = "2026"
            Case Is >= 50606
                UseMstNO = "2024"
            Case Is >= 50404
                UseMstNO = "2022"
            Case Is >= 50204
                UseMstNO = "2020"
            Case Is >= 43004
                UseMstNO = "2018"
            Case Is >= 42804
                UseMstNO = "2016"
            Case Is >= 42604
                UseMstNO = "2014"
            Case Is >= 42404
                UseMstNO = "2012"
            Case Is >= 42204
                UseMstNO = "2010"
            Case Is >= 42004
                UseMstNO = "2008"
            Case Is >= 41804
                UseMstNO = "2006"
        End Select
        If UseMstNO <> "" Then
            ' ReadDPCMaster runs only when the chosen set differs from UseDPCMaster, so repeated
            ' calls for the same period do not reread it here.
            If UseDPCMaster <> UseMstNO Then
                ReadDPCMaster(UseMstNO)
            End If
        End If

        ' With MasterUseType 2 the files are loaded once, on the first call while MstNenGetu is
        ' still empty, and later year-months reuse them. Any other MasterUseType rechecks on every
        ' call.
        If MasterUseType <> 2 Or (MasterUseType = 2 And MstNenGetu = "") Then     '初回以降
            ' This is a plain string comparison: the reload is skipped when the requested
            ' year-month equals MstNenGetu.
            If NenGetu <> MstNenGetu Then
                Cursor = Cursors.WaitCursor
                ' ReadMaster and MstString are parallel queues, filled from index 0 up to MstCount
                ' - 1, holding the file name to load and the kind letter passed to GetMasterData.
                ' MstString starts in the order of columns 1 to 7, so the MasterUseType 2 branch
                ' can use it unchanged.
                Dim ReadMaster(7) As String
                Dim MstString() As String = {"S", "Y", "T", "C", "B", "Z", "K"}
                Dim MstCount As Integer = 0
                Dim cntTemp As Integer = 0
                Dim i As Integer

                ' Fixed mode always takes row 0 of MasterFile and queues all seven files.
                If MasterUseType = 2 Then
                    For i = 1 To 7
                        ReadMaster(i - 1) = MasterFile(0, i)
                        MstCount = MstCount + 1
                    Next i
                    ' After the loop i is 8, so the year-month is read from column 8 of row 0.
                    MstNenGetu = MasterFile(0, i)
                    MstSPath = MasterFolder & MasterFile(0, 1)
                    MstYPath = MasterFolder & MasterFile(0, 2)
                    MstTPath = MasterFolder & MasterFile(0, 3)
                    MstCPath = MasterFolder & MasterFile(0, 4)
                    MstBPath = MasterFolder & MasterFile(0, 5)
                    MstZPath = MasterFolder & MasterFile(0, 6)
                    MstKPath = MasterFolder & MasterFile(0, 7)
                Else
                    ' Searches for the row whose column 0 equals NenGetu and queues only files
                    ' whose full path differs from the one already loaded. It rewrites MstString
                    ' so the kind letters stay aligned with ReadMaster. The Mst*Path fields are
                    ' updated only further down, so these comparisons see the previous paths.
                    For cntTemp = 0 To UBound(MasterFile) - 1
                        If NenGetu = MasterFile(cntTemp, 0) Then
                            If MasterFolder & MasterFile(cntTemp, 1) <> MstSPath Then
                                ReadMaster(MstCount) = MasterFile(cntTemp, 1)
                                MstString(MstCount) = "S"
                                MstCount = MstCount + 1
                            End If
                            If MasterFolder & MasterFile(cntTemp, 2) <> MstYPath Then
                                ReadMaster(MstCount) = MasterFile(cntTemp, 2)
                                MstString(MstCount) = "Y"
                                MstCount = MstCount + 1
                            End If
                            If MasterFolder & MasterFile(cntTemp, 3) <> MstTPath Then
                                ReadMaster(MstCount) = MasterFile(cntTemp, 3)
                                MstString(MstCount) = "T"
                                MstCount = MstCount + 1
                            End If
                            If MasterFolder & MasterFile(cntTemp, 4) <> MstCPath Then
                                ReadMaster(MstCount) = MasterFile(cntTemp, 4)
                                MstString(MstCount) = "C"
                                MstCount = MstCount + 1
                            End If
                            If MasterFolder & MasterFile(cntTemp, 5) <> MstBPath Then
                                ReadMaster(MstCount) = MasterFile(cntTemp, 5)
                                MstString(MstCount) = "B"
                                MstCount = MstCount + 1
                            End If
                            If MasterFolder & MasterFile(cntTemp, 6) <> MstZPath Then
                                ReadMaster(MstCount) = MasterFile(cntTemp, 6)
                                MstString(MstCount) = "Z"
                                MstCount = MstCount + 1
                            End If
                            If MasterFolder & MasterFile(cntTemp, 7) <> MstKPath Then
                                ReadMaster(MstCount) = MasterFile(cntTemp, 7)
                                MstString(MstCount) = "K"
                                MstCount = MstCount + 1
                            End If
                            ' Exit For leaves cntTemp on the matched row for the check below.
                            Exit For
                        End If
                    Next cntTemp
                    ' When the loop ends without Exit For, cntTemp is UBound(MasterFile), one past
                    ' the last row tested, and that row's column 0 is compared here.
                    If NenGetu <> MasterFile(cntTemp, 0) Then          '該当する診療年月の基本マスタが無い場合
                        MsgBox("表示するレセプトの診療年月に対応する基本マスタが登録されていません。" & vbCrLf & _
                               "登録されているいちばん新しい基本マスタを使用します。", MsgBoxStyle.Information, "基本マスタファイル読み込み")
                        ' MstNenGetu is taken from column 13 of the displayed receipt's RezeptInfo
                        ' row, indexed as DispRezeptNo - 1, so a later call with that value skips
                        ' this reload.
                        MstNenGetu = RezeptInfo(DispRezeptNo - 1, 13)
                        ' Falls back to row 0, which the message presents as the newest registered
                        ' master. Each path is updated and queued only if it changes, so unchanged
                        ' files are not reread.
                        If MstSPath <> MasterFolder & MasterFile(0, 1) Then
                            MstSPath = MasterFolder & MasterFile(0, 1)
                            ReadMaster(MstCount) = MasterFile(0, 1)
                            MstString(MstCount) = "S"
                            MstCount = MstCount + 1
                        End If
                        If MstYPath <> MasterFolder & MasterFile(0, 2) Then
                            MstYPath = MasterFolder & MasterFile(0, 2)
                            ReadMaster(MstCount) = MasterFile(0, 2)
                            MstString(MstCount) = "Y"
                            MstCount = MstCount + 1
                        End If
                        If MstTPath <> MasterFolder & MasterFile(0, 3) Then
                            MstTPath = MasterFolder & MasterFile(0, 3)
                            ReadMaster(MstCount) = MasterFile(0, 3)
                            MstString(MstCount) = "T"
                            MstCount = MstCount + 1
                        End If
                        If MstCPath <> MasterFolder & MasterFile(0, 4) Then
                            MstCPath = MasterFolder & MasterFile(0, 4)
                            ReadMaster(MstCount) = MasterFile(0, 4)
                            MstString(MstCount) = "C"
                            MstCount = MstCount + 1
                        End If
                        If MstBPath <> MasterFolder & MasterFile(0, 5) Then
                            MstBPath = MasterFolder & MasterFile(0, 5)
                            ReadMaster(MstCount) = MasterFile(0, 5)
                            MstString(MstCount) = "B"
                            MstCount = MstCount + 1
                        End If
                        If MstZPath <> MasterFolder & MasterFile(0, 6) Then
                            MstZPath = MasterFolder & MasterFile(0, 6)
                            ReadMaster(MstCount) = MasterFile(0, 6)
                            MstString(MstCount) = "Z"
                            MstCount = MstCount + 1
                        End If
                        If MstKPath <> MasterFolder & MasterFile(0, 7) Then
                            MstKPath = MasterFolder & MasterFile(0, 7)
                            ReadMaster(MstCount) = MasterFile(0, 7)
                            MstString(MstCount) = "K"
                            MstCount = MstCount + 1
                        End If
                    Else        '該当する診療年月の基本マスタがある場合
                        ' i has not been assigned on this path, so it is 0 and MstNenGetu takes
                        ' the matched row's column 0, which equals NenGetu.
                        MstNenGetu = MasterFile(cntTemp, i)
                        ' Records the new paths after the queueing above has compared against the
                        ' old ones, so the next call compares against this row.
                        MstSPath = MasterFolder & MasterFile(cntTemp, 1)
                        MstYPath = MasterFolder & MasterFile(cntTemp, 2)
                        MstTPath = MasterFolder & MasterFile(cntTemp, 3)
                        MstCPath = MasterFolder & MasterFile(cntTemp, 4)
                        MstBPath = MasterFolder & MasterFile(cntTemp, 5)
                        MstZPath = MasterFolder & MasterFile(cntTemp, 6)
                        MstKPath = MasterFolder & MasterFile(cntTemp, 7)
                    End If
                End If

                ' Loads the queued files in order. A missing file is reported and skipped
                ' (silently for kind "K"), and loading goes on with the next one.
                If MstCount <> 0 Then
                    For i = 0 To MstCount - 1
                        If My.Computer.FileSystem.FileExists(MasterFolder & ReadMaster(i)) Then
                            ' Refresh repaints the status bar at once, so the file name is visible
                            ' while GetMasterData runs on the UI thread.
                            stsStatusStr.Text = "基本マスタ：" & ReadMaster(i) & " 読み込み中．．．"
                            stsStatusBar.Refresh()
                            GetMasterData(MasterFolder & ReadMaster(i), MstString(i))
                        Else        '基本マスタテーブルがない場合表示
                            If MstString(i) <> "K" Then
                                MsgBox(ReadMaster(i) & " が見つかりません。" & vbCrLf & _
                                       "移動または削除された可能性があります。基本マスタファイルの設定をし直してください。", MsgBoxStyle.Critical, "基本マスタファイル読み込み")
                            End If
                        End If
                    Next i
                    stsStatusStr.Text = ""
                End If
                Cursor = Cursors.Default
            End If
        End If
    End Sub


#Region "ここから「レセプト」メニュー操作により動作するプロシージャ"
#Region "　・「抽出」メニュー"
    ''' <summary>
    ''' Wired to both the menu item and the label, so clicking either flips the same flag. Widths
    ''' are recomputed for both screens, and column 0 of the Tekiyo list depends on this flag.
    ''' </summary>
    Private Sub mnuViewTRanHutan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuViewTRanHutan.Click, lblTRanHutan.Click

        If mnuViewTRanHutan.Checked = False Then
            mnuViewTRanHutan.Checked = True
        Else
            mnuViewTRanHutan.Checked = False
        End If

        Call AutoAjustSyobyo() '傷病名画面用
        Call AutoAjustTekiyo() '摘要欄画面用

    End Sub

    ''' <summary>
    ''' Unlike the width toggles, this one rebuilds the display: MemoGet is called first and
    ''' RezeptDisp second.
    ''' </summary>
    Private Sub mnuViewTRanSanteiDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuViewTRanSanteiDisp.Click

        If mnuViewTRanSanteiDisp.Checked = False Then
            mnuViewTRanSanteiDisp.Checked = True
        Else
            mnuViewTRanSanteiDisp.Checked = False
        End If

        Call MemoGet()
        Call RezeptDisp()

    End Sub

    ''' <summary>
    ''' Same order as the handler above: MemoGet, then the RezeptDisp redraw after the flag has
    ''' flipped.
    ''' </summary>
    Private Sub mnuViewTRanZeroDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuViewTRanZeroDisp.Click

        If mnuViewTRanZeroDisp.Checked = False Then
            mnuViewTRanZeroDisp.Checked = True
        Else
            mnuViewTRanZeroDisp.Checked = False
        End If

        Call MemoGet()
        Call RezeptDisp()

    End Sub

    ''' <summary>
    ''' The code flag decides whether column 0 of both disease lists and columns 3 and 4 of the
    ''' Tekiyo list are visible, so both width routines rerun.
    ''' </summary>
    Private Sub mnuViewTRanRezeCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuViewTRanRezeCode.Click, lblTRanRezeCode.Click

        If mnuViewTRanRezeCode.Checked = False Then
            mnuViewTRanRezeCode.Checked = True
        Else
            mnuViewTRanRezeCode.Checked = False
        End If
        Call AutoAjustSyobyo() '傷病名画面用
        Call AutoAjustTekiyo() '摘要欄画面用

    End Sub

    ''' <summary>
    ''' Switches between automatic and fixed, scaled column widths; both width routines branch on
    ''' this flag before anything else.
    ''' </summary>
    Private Sub mnuViewTRanAjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuViewTRanAjust.Click, lblTRanAjust.Click

        If mnuViewTRanAjust.Checked = False Then
            mnuViewTRanAjust.Checked = True
        Else
            mnuViewTRanAjust.Checked = False
        End If
        Call AutoAjustSyobyo() '傷病名画面用
        Call AutoAjustTekiyo() '摘要欄画面用

    End Sub

    ''' <summary>
    ''' In automatic mode each column gets -2, which a WinForms ListView treats as size to fit
    ''' contents and header; column 0 gets 0 (hidden) unless codes are shown. In fixed mode columns
    ''' 0, 2 and 3 are scaled by SyobyoTekiyouFPer and rounded up. Column 1 absorbs the difference,
    ''' so the total stays at the unscaled sum.
    ''' </summary>
    Private Sub AutoAjustSyobyo()

        Dim ColMem As ColumnHeader
        Dim i As Integer

        If mnuViewTRanAjust.Checked = True Then 'リストビューコントロールの幅を自動調整する場合
            i = 0
            For Each ColMem In lsvSyobyo.Columns
                If i = 0 Then
                    If mnuViewTRanRezeCode.Checked = True Then
                        ColMem.Width = -2
                    Else
                        ColMem.Width = 0
                    End If
                Else
                    ColMem.Width = -2
                End If
                i = i + 1
            Next ColMem
            '摘要画面
            i = 0
            For Each ColMem In lsvTSyobyo.Columns
                If i = 0 Then
                    If mnuViewTRanRezeCode.Checked = True Then
                        ColMem.Width = -2
                    Else
                        ColMem.Width = 0
                    End If
                Else
                    ColMem.Width = -2
                End If
                i = i + 1
            Next ColMem
        Else    'リストボックスコントロールの幅を自動調整しない場合
            i = 0
            Dim diff As Integer = 0
            ' diff takes the growth of columns 2 and 3 before the loop, because column 1 is sized
            ' before them. Column 0's growth is added inside the loop, which works only because
            ' column 0 comes before column 1.
            diff = diff + (Math.Ceiling(100 * SyobyoTekiyouFPer) - 100)
            diff = diff + (Math.Ceiling(60 * SyobyoTekiyouFPer) - 60)
            For Each ColMem In lsvSyobyo.Columns
                Select Case i
                    Case 0
                        If mnuViewTRanRezeCode.Checked = True Then
                            ColMem.Width = Math.Ceiling(60 * SyobyoTekiyouFPer)
                            diff = diff + (Math.Ceiling(60 * SyobyoTekiyouFPer) - 60)
                        Else
                            ColMem.Width = 0
                        End If
                    Case 1
                        ' Worked example with SyobyoTekiyouFPer 1.25: columns 2 and 3 grow by 25
                        ' and 15. With codes shown, column 0 is 75 and diff becomes 55, giving 75
                        ' + 296 + 125 + 75 = 571, the same as 60 + 351 + 100 + 60. With codes
                        ' hidden, column 1 is 311.
                        ColMem.Width = 351 - diff
                    Case 2
                        ColMem.Width = Math.Ceiling(100 * SyobyoTekiyouFPer)
                    Case 3
                        ColMem.Width = Math.Ceiling(60 * SyobyoTekiyouFPer)
                End Select
                i = i + 1
            Next ColMem
            '摘要欄
            i = 0
            ' diff is reset to the growth of columns 2 and 3, so column 1 here subtracts only this
            ' list's own growth.
            diff = (Math.Ceiling(100 * SyobyoTekiyouFPer) - 100) + (Math.Ceiling(60 * SyobyoTekiyouFPer) - 60)
            For Each ColMem In lsvTSyobyo.Columns
                Select Case i
                    Case 0
                        If mnuViewTRanRezeCode.Checked = True Then
                            ColMem.Width = Math.Ceiling(60 * SyobyoTekiyouFPer)
                            diff = diff + (Math.Ceiling(60 * SyobyoTekiyouFPer) - 60)
                        Else
                            ColMem.Width = 0
                        End If
                    Case 1
                        ' Same scheme on a 206-wide base: at factor 1.25 with codes hidden, column
                        ' 1 is 206 - 40 = 166.
                        ColMem.Width = 206 - diff
                    Case 2
                        ColMem.Width = Math.Ceiling(100 * SyobyoTekiyouFPer)
                    Case 3
                        ColMem.Width = Math.Ceiling(60 * SyobyoTekiyouFPer)
                End Select
                i = i + 1
            Next ColMem
        End If

    End Sub

    ''' <summary>
    ''' In automatic mode visible columns get -1, which a WinForms ListView treats as fit to the
    ''' longest item. Column 0 is hidden unless mnuViewTRanHutan is checked, and columns 3 and 4 are
    ''' hidden unless codes are shown. In fixed mode each visible column is its base width scaled
    ''' through ToRoundUp, and column 5 takes 432 minus the summed growth.
    ''' </summary>
    Private Sub AutoAjustTekiyo()

        Dim ColMem As ColumnHeader
        Dim i As Integer

        If mnuViewTRanAjust.Checked = True Then 'リストビューコントロールの幅を自動調整する場合

            If mnuViewTRanRezeCode.Checked = True Then
                i = 0
                For Each ColMem In lsvTekiyo.Columns
                    If i = 0 And mnuViewTRanHutan.Checked = False Then
                        ColMem.Width = 0
                    Else
                        ColMem.Width = -1
                    End If
                    i = i + 1
                Next ColMem
            Else
                i = 0
                For Each ColMem In lsvTekiyo.Columns
                    If i = 3 Or i = 4 Then
                        ColMem.Width = 0
                    ElseIf i = 0 And mnuViewTRanHutan.Checked = False Then
                        ColMem.Width = 0
                    Else
                        ColMem.Width = -1
                    End If
                    i = i + 1
                Next ColMem
            End If

        Else    'リストボックスコントロールの幅を自動調整しない場合

            Dim diff As Integer = 0
            If mnuViewTRanRezeCode.Checked = True Then
                i = 0
                ' The growth of columns 1 to 4 and 6 is summed first; column 0's growth is added
                ' when column 0 is reached, before column 5 reads diff.
                diff = diff + (ToRoundUp(24 * SyobyoTekiyouFPer, 0) - 24)
                diff = diff + (ToRoundUp(24 * SyobyoTekiyouFPer, 0) - 24)
                diff = diff + (ToRoundUp(24 * SyobyoTekiyouFPer, 0) - 24)
                diff = diff + (ToRoundUp(72 * SyobyoTekiyouFPer, 0) - 72)
                diff = diff + (ToRoundUp(100 * SyobyoTekiyouFPer, 0) - 100)
                For Each ColMem In lsvTekiyo.Columns
                    If i = 0 Then
                        If mnuViewTRanHutan.Checked = True Then
                            ColMem.Width = ToRoundUp(12 * SyobyoTekiyouFPer, 0)
                            diff = diff + (ToRoundUp(12 * SyobyoTekiyouFPer, 0) - 12)
                        Else
                            ColMem.Width = 0
                        End If
                    End If
                    If i = 1 Then
                        ColMem.Width = ToRoundUp(24 * SyobyoTekiyouFPer, 0)
                    End If
                    If i = 2 Then
                        ColMem.Width = ToRoundUp(24 * SyobyoTekiyouFPer, 0)
                    End If
                    If i = 3 Then
                        ColMem.Width = ToRoundUp(24 * SyobyoTekiyouFPer, 0)
                    End If
                    If i = 4 Then
                        ColMem.Width = ToRoundUp(72 * SyobyoTekiyouFPer, 0)
                    End If
                    If i = 5 Then
                        ' If every ToRoundUp result equals its base width, diff is 0 and column 5
                        ' is exactly 432; each pixel the other columns gain is taken from it.
                        ColMem.Width = 432 - diff
                    End If
                    If i = 6 Then
                        ColMem.Width = ToRoundUp(100 * SyobyoTekiyouFPer, 0)
                    End If
                    i = i + 1
                Next ColMem
            Else
                i = 0
                ' With codes hidden, columns 3 and 4 are zero-width and left out of diff, so only
                ' columns 1, 2, 6 and optionally 0 shrink column 5.
                diff = diff + (ToRoundUp(24 * SyobyoTekiyouFPer, 0) - 24)
                diff = diff + (ToRoundUp(24 * SyobyoTekiyouFPer, 0) - 24)
                diff = diff + (ToRoundUp(100 * SyobyoTekiyouFPer, 0) - 100)
                For Each ColMem In lsvTekiyo.Columns
                    If i = 0 Then
                        If mnuViewTRanHutan.Checked = True Then
                            ColMem.Width = ToRoundUp(12 * SyobyoTekiyouFPer, 0)
                            diff = diff + (ToRoundUp(12 * SyobyoTekiyouFPer, 0) - 12)
                        Else
                            ColMem.Width = 0
                        End If
                    End If
                    If i = 1 Then
                        ColMem.Width = ToRoundUp(24 * SyobyoTekiyouFPer, 0)
                    End If
                    If i = 2 Then
                        ColMem.Width = ToRoundUp(24 * SyobyoTekiyouFPer, 0)
                    End If
                    If i = 3 Or i = 4 Then
                        ColMem.Width = 0
                    End If
                    If i = 5 Then
                        ColMem.Width = 432 - diff
                    End If
                    If i = 6 Then
                        ColMem.Width = ToRoundUp(100 * SyobyoTekiyouFPer, 0)
                    End If
                    i = i + 1
                Next ColMem
            End If
        End If

    End Sub

#End Region
#Region "　・「表示項目」メニュー"
    ''' <summary>
    ''' Each toolbar toggle flips its own Checked state and then redraws through RezeptDisp; none of
    ''' them calls MemoGet or the width routines.
    ''' </summary>
    Private Sub tsbDisp11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp11.Click

        If tsbDisp11.Checked = True Then
            tsbDisp11.Checked = False
        Else
            tsbDisp11.Checked = True
        End If
        Call RezeptDisp()

    End Sub


    Private Sub tsbDisp13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp13.Click
        If tsbDisp13.Checked = True Then
            tsbDisp13.Checked = False
        Else
            tsbDisp13.Checked = True
        End If
        Call RezeptDisp()

    End Sub

    Private Sub tsbDisp14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp14.Click
        If tsbDisp14.Checked = True Then
            tsbDisp14.Checked = False
        Else
            tsbDisp14.Checked = True
        End If
        Call RezeptDisp()

    End Sub

    Private Sub tsbDisp20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp20.Click
        If tsbDisp20.Checked = True Then
            tsbDisp20.Checked = False
        Else
            tsbDisp20.Checked = True
        End If
        Call RezeptDisp()

    End Sub

    Private Sub tsbDisp30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp30.Click
        If tsbDisp30.Checked = True Then
            tsbDisp30.Checked = False
        Else
            tsbDisp30.Checked = True
        End If
        Call RezeptDisp()

    End Sub

    Private Sub tsbDisp40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp40.Click
        If tsbDisp40.Checked = True Then
            tsbDisp40.Checked = False
        Else
            tsbDisp40.Checked = True
        End If
        Call RezeptDisp()

    End Sub

    Private Sub tsbDisp50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp50.Click
        If tsbDisp50.Checked = True Then
            tsbDisp50.Checked = False
        Else
            tsbDisp50.Checked = True
        End If
        Call RezeptDisp()

    End Sub

    Private Sub tsbDisp60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp60.Click
        If tsbDisp60.Checked = True Then
            tsbDisp60.Checked = False
        Else
            tsbDisp60.Checked = True
        End If
        Call RezeptDisp()

    End Sub

    Private Sub tsbDisp70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp70.Click
        If tsbDisp70.Checked = True Then
            tsbDisp70.Checked = False
        Else
            tsbDisp70.Checked = True
        End If
        Call RezeptDisp()

    End Sub

    Private Sub tsbDisp80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp80.Click
        If tsbDisp80.Checked = True Then
            tsbDisp80.Checked = False
        Else
            tsbDisp80.Checked = True
        End If
        Call RezeptDisp()

    End Sub

    Private Sub tsbDisp90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp90.Click

        If tsbDisp90.Checked = True Then
            tsbDisp90.Checked = False
        Else
            tsbDisp90.Checked = True
        End If
        Call RezeptDisp()

    End Sub

    ''' <summary>
    ''' Same flip-then-redraw pattern as the toggles above; RezeptDisp is called after the flag
    ''' changes, so it runs with the new value.
    ''' </summary>
    Private Sub tsbDisp97_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisp97.Click
        If tsbDisp97.Checked = True Then
            tsbDisp97.Checked = False
        Else
            tsbDisp97.Checked = True
        End If
        Call RezeptDisp()

    End Sub

#End Region
#End Region
End Class
