' Resets the main form to a starting state by emptying labels, restoring panel colours, rebuilding
' list views and zeroing counters and totals held in form fields and in ModuleMain. Each routine
' only assigns fixed values and calls no other routine here, so callers decide which resets run
' and in what order. Running one twice leaves the same state as running it once, except for the
' CheckedChanged side effect in SetupInit.
Option Strict Off
Option Explicit On

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "画面初期設定"
    Private Sub SetupInit()
        MasterFolder = ""
        Dim idx As Integer
        ' The bound 0 To 7 is inclusive, so eight entries in row 0 of MasterFile are emptied. Any
        ' other rows keep their values.
        For idx = 0 To 7
            MasterFile(0, idx) = ""
        Next
        MasterUseType = 1
        ' Only element 0 of SpecialKaCode is cleared. Later elements are left as they were.
        SpecialKaCode(0) = ""
        ' Checking this radio button unchecks the other radio buttons in its container. If it was
        ' not already checked, it also raises CheckedChanged, so that event's handler runs during
        ' setup.
        rdiTChangeTensu.Checked = True
    End Sub
#End Region

#Region "表示項目初期設定"
    ''' <summary>
    ''' The K3 and K4 rows have no number or day labels to clear, only their amount and meal labels,
    ''' unlike the insurance and K1/K2 rows.
    ''' </summary>
    Private Sub DisplayInit()
        '----------------------------------
        'レセプト共通
        '--------------
        lblJiyuu.Text = ""
        lblHokenNo.Text = ""
        lblKyuhuWariai.Text = ""
        lblHokenKigou.Text = ""
        lblHokenBangou.Text = ""
        lblHokenEdaban.Text = ""
        ' Day labels are reset to their unit or marker caption, not to empty. The row keeps its
        ' label while no count is shown.
        lblSinryoHODay.Text = "日"
        lblSinryoHODayS.Text = "保   "
        lblHOSeikyuTen.Text = ""
        lblHOHutanKin.Text = ""
        lblHOKouhiKakkoKin.Text = ""
        lblGenMenYuuyo.Text = ""
        lblHOSyokujiKai.Text = ""
        lblHOSyokujiSeikyuKin.Text = ""
        lblHOSyokujiHyojyun.Text = ""
        lblRojinNo.Text = ""
        lblRojinBangou.Text = ""
        lblKouhi1No.Text = ""
        lblKouhi1Bangou.Text = ""
        lblSinryoK1Day.Text = "日"
        lblSinryoK1DayS.Text = "①   "
        lblK1SeikyuTen.Text = ""
        lblK1HutanKin.Text = ""
        lblK1KouhiKakkoKin.Text = ""
        lblK1SyokujiKai.Text = ""
        lblK1SyokujiSeikyuKin.Text = ""
        lblK1SyokujiHyojyun.Text = ""
        lblKouhi2No.Text = ""
        lblKouhi2Bangou.Text = ""
        lblSinryoK2Day.Text = "日"
        lblSinryoK2DayS.Text = "②   "
        lblK2SeikyuTen.Text = ""
        lblK2HutanKin.Text = ""
        lblK2KouhiKakkoKin.Text = ""
        lblK2SyokujiKai.Text = ""
        lblK2SyokujiSeikyuKin.Text = ""
        lblK2SyokujiHyojyun.Text = ""
        lblK3SeikyuTen.Text = ""
        lblK3HutanKin.Text = ""
        lblK3KouhiKakkoKin.Text = ""
        lblK3SyokujiKai.Text = ""
        lblK3SyokujiSeikyuKin.Text = ""
        lblK3SyokujiHyojyun.Text = ""
        lblK4SeikyuTen.Text = ""
        lblK4HutanKin.Text = ""
        lblK4KouhiKakkoKin.Text = ""
        lblK4SyokujiKai.Text = ""
        lblK4SyokujiSeikyuKin.Text = ""
        lblK4SyokujiHyojyun.Text = ""
        'DPC保険用
        lblDPCBunruiBango.Text = ""
        lblDPCSindangunBunrui.Text = ""
        ' Admission and discharge dates keep their template text with blank spaces for year, month
        ' and day, so a later fill has a fixed layout to replace.
        lblDPCNyuin.Text = "今回入院年月日　   年   月   日"
        lblDPCTaiin.Text = "今回退院年月日　   年   月   日"
        lblDPCTenki.Text = ""
        lblDPCSyobyoName.Text = ""
        lblDPCICD10Syobyo.Text = ""
        lblDPCSubSyobyoName.Text = ""
        lblDPCICD10SubSyobyo.Text = ""
        ' This clears element 0 of the shared module array Siin, which is state outside the form.
        ' The other elements are not touched here.
        ModuleMain.Siin(0) = ""
        lblNGenmen.Text = ""
        lblGGenmen.Text = ""

    End Sub
#End Region

#Region "ボタン色設定"
    ''' <summary>
    ''' Returns the main panel's combo box to the Window colour and its buttons to the Control
    ''' colour, the system defaults.
    ''' </summary>
    Private Sub BackColorInit_PanelMain()
        cmbDispMeisai.BackColor = System.Drawing.SystemColors.Window
        btnSyokiNikkei.BackColor = System.Drawing.SystemColors.Control
        btnRezeptGuide.BackColor = System.Drawing.SystemColors.Control
        btnReturnRezeptGuide.BackColor = System.Drawing.SystemColors.Control
        btnReleaseFilterSet.BackColor = System.Drawing.SystemColors.Control
        btnDispMemoError.BackColor = System.Drawing.SystemColors.Control
    End Sub

    '----------------------------------------------------------------------------------------------------------
    Private Sub BackColorInit_PanelABC()
        ' Identifier labels on the insurance and public-funding panel get the Info colour. The
        ' branch and ratio labels keep whatever colour they already had.
        lblHokenNo.BackColor = System.Drawing.SystemColors.Info
        lblHokenKigou.BackColor = System.Drawing.SystemColors.Info
        lblHokenBangou.BackColor = System.Drawing.SystemColors.Info
        lblRojinNo.BackColor = System.Drawing.SystemColors.Info
        lblRojinBangou.BackColor = System.Drawing.SystemColors.Info
        lblKouhi1No.BackColor = System.Drawing.SystemColors.Info
        lblKouhi1Bangou.BackColor = System.Drawing.SystemColors.Info
        lblKouhi2No.BackColor = System.Drawing.SystemColors.Info
        lblKouhi2Bangou.BackColor = System.Drawing.SystemColors.Info
    End Sub

    '----------------------------------------------------------------------------------------------------------
    Private Sub BackColorInit_PanelSyobyoDPC()
        lblDPCBunruiBango.BackColor = System.Drawing.SystemColors.Info
        lblDPCSindangunBunrui.BackColor = System.Drawing.SystemColors.Info
        lblDPCSyobyoName.BackColor = System.Drawing.SystemColors.Info
        lblDPCICD10Syobyo.BackColor = System.Drawing.SystemColors.Info
        lblDPCSubSyobyoName.BackColor = System.Drawing.SystemColors.Info
        lblDPCICD10SubSyobyo.BackColor = System.Drawing.SystemColors.Info

    End Sub

    '----------------------------------------------------------------------------------------------------------
    Private Sub BackColorInit_Panelryoyokyuhu()
        ' Colours cover the insurance, K1 and K2 columns. The K3 and K4 amount labels cleared in
        ' DisplayInit get no colour here.
        lblSyosinN.BackColor = System.Drawing.SystemColors.Info
        lblSyosinG.BackColor = System.Drawing.SystemColors.Info
        lblHOSeikyuTen.BackColor = System.Drawing.SystemColors.Info
        lblK1SeikyuTen.BackColor = System.Drawing.SystemColors.Info
        lblK2SeikyuTen.BackColor = System.Drawing.SystemColors.Info
        lblHOHutanKin.BackColor = System.Drawing.SystemColors.Info
        lblK1HutanKin.BackColor = System.Drawing.SystemColors.Info
        lblK2HutanKin.BackColor = System.Drawing.SystemColors.Info
        lblHOSyokujiKai.BackColor = System.Drawing.SystemColors.Info
        lblK1SyokujiKai.BackColor = System.Drawing.SystemColors.Info
        lblK2SyokujiKai.BackColor = System.Drawing.SystemColors.Info
        lblHOSyokujiSeikyuKin.BackColor = System.Drawing.SystemColors.Info
        lblK1SyokujiSeikyuKin.BackColor = System.Drawing.SystemColors.Info
        lblK2SyokujiSeikyuKin.BackColor = System.Drawing.SystemColors.Info
        lblHOSyokujiHyojyun.BackColor = System.Drawing.SystemColors.Info
        lblK1SyokujiHyojyun.BackColor = System.Drawing.SystemColors.Info
        lblK2SyokujiHyojyun.BackColor = System.Drawing.SystemColors.Info

    End Sub

#End Region

#Region "リストビュー設定"
    'DPC基礎情報ビュー設定
    Private Sub TDPCKisoInit()
        ' Clear removes both the items and the columns. That is why the single 384-pixel column
        ' must be added again on every call, or the view would have no column.
        With lsvDPCKiso
            .Clear()
            ' Sorting None keeps rows in the order they are added.
            .Sorting = System.Windows.Forms.SortOrder.None
            .Columns.Add("", 384, HorizontalAlignment.Left)
        End With
    End Sub
    '傷病名ビュー設定
    Private Sub SyobyoInit()
        ' Only the items are removed. Columns set up elsewhere stay, unlike in TDPCKisoInit.
        lsvSyobyo.Items.Clear()
        lsvTSyobyo.Items.Clear()
    End Sub
    '入院情報ビュー設定
    Private Sub TNyuinInit()
        '編集された公費のグループ
        Dim TempKahi As Integer

        ' All four KouhiTaisyo slots, indexes 0 to 3, are emptied.
        KouhiTaisyo(0) = ""
        KouhiTaisyo(1) = ""
        KouhiTaisyo(2) = ""
        KouhiTaisyo(3) = ""

        '110（初診）
        N110Kai = 0
        '入院時食事療養費(Ⅰ)イ
        N210Tan = 0
        '入院時食事療養費(Ⅰ)ロ
        N220Tan = 0
        '入院時食事療養費(Ⅰ)ハ
        N230Tan = 0
        '入院時食事療養費(Ⅰ) 未就学児
        N240Day = 0
        ' N260Day is zeroed together with N240Day, the preschool meal day count.
        N260Day = 0

        '入院時食事療養費(Ⅱ)イ
        N311Kai = 0
        '入院時食事療養費(Ⅱ)ロ
        N321Kai = 0
        '入院時食事療養費(Ⅱ)ハ
        N331Kai = 0

        '入院基本料・一般 14日以内
        N400Kai = 0
        '入院料０２・一般 15日～30日
        N500Kai = 0
        '入院料０３・一般 31日～60日
        N600Kai = 0
        '入院料０４・一般 61日～90日
        N700Kai = 0
        '入院日付
        NNyuinDay = ""

        '食事日数者数
        '---------------------------
        N9031Day = 0
        N9032Day = 0
        N9033Day = 0
        N9034Day = 0
        N9035Day = 0

        '食事点数
        '---------------------------
        N9031Ten = 0
        N9032Ten = 0
        N9033Ten = 0
        N9034Ten = 0
        N9035Ten = 0

        ' 0 To 4 covers five slots per array. Every array below needs an upper bound of at least
        ' 4, or the loop throws IndexOutOfRangeException.
        For TempKahi = 0 To 4

            CheckTensu(TempKahi) = 0
            N110TenKei(TempKahi) = 0
            N130TenKei(TempKahi) = 0
            N140TenKei(TempKahi) = 0
            N210TenKei(TempKahi) = 0
            N220TenKei(TempKahi) = 0
            N230TenKei(TempKahi) = 0
            N240TenKei(TempKahi) = 0
            N260TenKei(TempKahi) = 0
            N270TenKei(TempKahi) = 0
            N280TenKei(TempKahi) = 0
            N311TenKei(TempKahi) = 0
            N321TenKei(TempKahi) = 0
            N331TenKei(TempKahi) = 0
            N400TenKei(TempKahi) = 0
            N400YTenKei(TempKahi) = 0
            N500TenKei(TempKahi) = 0
            N500YTenKei(TempKahi) = 0
            N600TenKei(TempKahi) = 0
            N600YTenKei(TempKahi) = 0
            N700TenKei(TempKahi) = 0
            N700YTenKei(TempKahi) = 0
            N800TenKei(TempKahi) = 0
            N800YTenKei(TempKahi) = 0
            N9031TenKei(TempKahi) = 0
            N9032TenKei(TempKahi) = 0
            N9033TenKei(TempKahi) = 0
            N9034TenKei(TempKahi) = 0
            N9035TenKei(TempKahi) = 0
            N9039TenKei(TempKahi) = 0
            ' KasanNow and KasanTotal are zeroed in the same pass. Any running totals therefore
            ' start again from zero after each call.
            KasanNow(TempKahi) = 0
            KasanTotal(TempKahi) = 0
            N920TenKei(TempKahi) = 0
            HyojyunHutan(TempKahi) = 0
        Next

        ' The N970 amount, count and day fields are all zeroed one by one outside the loop,
        ' because they are single values and not per-slot arrays.
        N970SKijyun = 0

        N970A1Yen = 0
        N970A1Kai = 0
        N970A2Yen = 0
        N970A2Kai = 0

        N970A3Yen = 0
        N970A3Day = 0

        N970A4Yen = 0
        N970A4Day = 0

        N970B1Yen = 0
        N970B1Kai = 0

        N970B2Yen = 0
        N970B2Kai = 0

        ' The flag is zeroed together with the HyojyunHutan array, so both start from the same
        ' cleared state.
        NHyojyunHutanFlag = 0

        ' These four DPC labels are also blanked in DisplayInit. Calling TNyuinInit alone still
        ' empties them.
        lblDPCSyobyoName.Text = ""
        lblDPCICD10Syobyo.Text = ""
        lblDPCSubSyobyoName.Text = ""
        lblDPCICD10SubSyobyo.Text = ""

        ' Both DPC check flags go back to False, so any later check starts from the unset state.
        CheckDPCSyuSyobyo = False
        CheckDPCNyuinKeiki = False

        ' The admission date label is emptied last. NNyuinDay was already cleared above.
        lblSNyuinDate.Text = ""

    End Sub

#End Region


End Class
