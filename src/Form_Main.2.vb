Option Explicit On
Option Strict Off

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Dim DNo As Integer = 0
    Dim frmHutanKubunGuide As New Form_HutanKubunGuide

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "■ フォームクローズ確認 ■"
    ''' <summary>
    ''' Load handler that prepares the whole main screen before first display. ProcPath is
    ''' normalized first, because every later file check joins a file name straight onto it:
    ''' "C:\App" becomes "C:\App\", so SetupUser.ini resolves to "C:\App\SetupUser.ini". The
    ''' settings branch runs before fonts, column fitting and the special-mode check, so those steps
    ''' use whatever values that branch leaves. RezeptTypeChange runs last, after every list and
    ''' panel has been set up.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles MyBase.Load

        ' The form is kept above other windows for the length of the load and released again as
        ' the handler's last step.
        Me.TopMost = True

        'ファイルパス
        If Strings.Right(ProcPath, 1) <> "\" Then
            ProcPath = ProcPath & "\"
        End If

        'フォームタイトル
        Me.Text = (ProcName & " Ver." & ProcVer & " レセプトファイルを開いてください。")
        ' The "H" pattern gives the hour without a leading zero, so 9:05 in the morning shows as
        ' "9:05" and 21:05 as "21:05".
        stsTime.Text = Format(Now, "H:mm")

        'DPCコーディングボタン
        Me.btnDPCCoding.Checked = False
        Me.mnuDPCCoding.Checked = False

        '背景初期化
        BackColorInit_PanelMain()           'メイン
        BackColorInit_PanelABC()            'ABコンパレート
        BackColorInit_PanelSyobyoDPC()      '傷病・DPC情報
        BackColorInit_Panelryoyokyuhu()     '療養給付

        '点検結果領域初期化
        Me.pnlTenkenKekkaArea.Visible = False
        ' The height is set while the panel is hidden, so the panel already has this size when
        ' something later makes it visible.
        Me.pnlTenkenKekkaArea.Height = 26

        'デフォルト 大5
        Me.cmbTenkenAreaSize.SelectedIndex = 2
        TenkenAreaSizeChange()                 ' 点検結果エリアサイズ

        '機能ガイド
        Me.pnlFunctionGuide.Height = 22

        '入院情報
        Me.pnlTSNyuinInfo.Visible = False

        '診療日
        Me.pnlSinryoDay.Visible = False

        'マスター読込 DPC
        Dim N As String
        ' The master selector is a fixed literal rather than a setting. It is therefore read
        ' before ReadIniFile or SetupInit runs and does not depend on either.
        N = "2026"
        ReadDPCMaster(N)

        '各種初期化
        FilterClear()           'フィルタ項目
        TGairaiInit()           '外来
        TNyuinInit()            '入院

        '傷病名初期化
        With lsvSyobyo
            ' Clear removes columns as well as items, so each list is rebuilt from nothing and no
            ' columns are duplicated.
            .Clear()
            .Sorting = SortOrder.None
            ' A zero width hides the code column. Each row can still carry its code while only the
            ' name, start date and outcome are visible.
            .Columns.Add("コード", 0, HorizontalAlignment.Right)
            .Columns.Add("傷病名", 351, HorizontalAlignment.Left)
            .Columns.Add("診療開始日", 100, HorizontalAlignment.Left)
            .Columns.Add("転帰", 60, HorizontalAlignment.Left)
        End With

        '入院傷病初期化
        With lsvTSyobyo
            .Clear()
            .Sorting = SortOrder.None
            .Columns.Add("コード", 0, HorizontalAlignment.Right)
            .Columns.Add("傷病名", 206, HorizontalAlignment.Left)
            .Columns.Add("診療開始日", 100, HorizontalAlignment.Left)
            .Columns.Add("転帰", 60, HorizontalAlignment.Left)
        End With

        '摘要初期化
        With lsvTekiyo
            .Clear()
            .Sorting = SortOrder.None
            ' Seven unlabeled columns with a total width of 12+24+24+24+72+432+96 = 684. Only the
            ' wide text column is left-aligned and the last one is right-aligned.
            .Columns.Add("", 12, HorizontalAlignment.Center)
            .Columns.Add("", 24, HorizontalAlignment.Center)
            .Columns.Add("", 24, HorizontalAlignment.Center)
            .Columns.Add("", 24, HorizontalAlignment.Center)
            .Columns.Add("", 72, HorizontalAlignment.Center)
            .Columns.Add("", 432, HorizontalAlignment.Left)
            .Columns.Add("", 96, HorizontalAlignment.Right)
        End With

        'エラー initialize
        With lsvError
            .Clear()
            .Sorting = SortOrder.None
            ' Five titled columns with a total width of 72+40+28+28+128 = 296.
            .Columns.Add("エラー", 72, HorizontalAlignment.Left)
            .Columns.Add("種別", 40, HorizontalAlignment.Left)
            .Columns.Add("区", 28, HorizontalAlignment.Right)
            .Columns.Add("番", 28, HorizontalAlignment.Right)
            .Columns.Add("内容", 128, HorizontalAlignment.Left)
        End With

        'DPCコーディング基準 initialize
        TDPCKisoInit()

        Dim i As Integer
        With lsvNSKijyun
            .Clear()
            .Sorting = SortOrder.None
            ' A hidden zero-width first column followed by one 73-wide visible column.
            .Columns.Add("", 0, HorizontalAlignment.Left)
            .Columns.Add("", 73, HorizontalAlignment.Left)
        End With
        ' These loops clear only row 0 of each array. The Tenken arrays use columns 0 to 10 (11
        ' slots), the Seikyu arrays also clear columns 11 to 20 (21 slots in all), and the D
        ' arrays use columns 0 to 10.
        For i = 0 To 10
            '■傷病試算初期化
            TenkenRezeptS(0, i) = ""
            TenkenRezeptK(0, i) = ""
            SeikyuRezeptS(0, i) = ""
            SeikyuRezeptK(0, i) = ""
        Next i
        For i = 11 To 20
            '■傷病試算初期化(DPC)
            SeikyuRezeptS(0, i) = ""
            SeikyuRezeptK(0, i) = ""
        Next i

        For i = 0 To 10
            '■傷病試算初期化
            TenkenRezeptDS(0, i) = ""
            TenkenRezeptDK(0, i) = ""
            SeikyuRezeptDS(0, i) = ""
            SeikyuRezeptDK(0, i) = ""
        Next i

        ' The presence of SetupUser.ini decides between loading saved settings and first-run
        ' initialization. Exactly one of the two runs.
        If My.Computer.FileSystem.FileExists(ProcPath & "SetupUser.ini") Then
            '初期設定読み込み
            ReadIniFile()

            'バージョンチェック
            If NetworkFolder <> "" And NetworkFolder <> ProcPath Then
                ' The update check runs only when a network folder is configured and differs from
                ' the program folder. Comparing a folder with itself could never find a newer
                ' file.
                AppUpdate()
            End If
        Else
            '初回起動時イニシャライズ
            SetupInit()
        End If

        '傷病フォント
        lsvSyobyo.Font() = New System.Drawing.Font("ＭＳ ゴシック", SyobyoTekiyouFSize)
        ' All three lists share the same font face and the SyobyoTekiyouFSize size. It is applied
        ' after the settings branch, so the size left by that branch is used.
        lsvTSyobyo.Font() = New System.Drawing.Font("ＭＳ ゴシック", SyobyoTekiyouFSize)
        lsvTekiyo.Font() = New System.Drawing.Font("ＭＳ ゴシック", SyobyoTekiyouFSize)

        ' Column fitting comes after the font assignment above, so it runs against the lists'
        ' final font.
        AutoAjustSyobyo()              '傷病名列幅調整
        AutoAjustTekiyo()              '摘要列幅調整

        TenkenKekkaUseCheck()          '点検結果初期化(日付等)

        '特別管理
        If SpecialAdminMode = 1 Or SpecialUserID = 1 Then
            Dim ModeChange As Boolean = True

            If SpecialAdminMode = 1 And Not My.Computer.FileSystem.FileExists(ProcPath & "Admin.key") Then
                ModeChange = False
            End If

            ' Only the Windows user name is trimmed, not the stored name. The comparison is an
            ' exact string inequality, so any other difference in case or spacing demotes the
            ' user.
            If SpecialUserID = 1 And SpecialUserIDName <> Trim(System.Environment.UserName) Then
                ModeChange = False
            End If

            ' The general branch hides the setup menus and the separator, and the special branch
            ' shows them. The two branches always set the same seven items to opposite states.
            If ModeChange = False Then
                '一般にする
                Me.mnuToolUserGeneral.Checked = True
                Me.mnuToolUserAdmin.Checked = False
                Me.mnuToolNetPathSetup.Visible = False
                Me.mnuToolMasterFileSetup.Visible = False
                Me.mnuToolRezeptFileSetup.Visible = False
                Me.mnuToolSpecialSetup.Visible = False
                Me.tsmLine1.Visible = False
            Else
                '特別にする
                Me.mnuToolUserGeneral.Checked = False
                Me.mnuToolUserAdmin.Checked = True
                Me.mnuToolNetPathSetup.Visible = True
                Me.mnuToolMasterFileSetup.Visible = True
                Me.mnuToolRezeptFileSetup.Visible = True
                Me.mnuToolSpecialSetup.Visible = True
                Me.tsmLine1.Visible = True
            End If
        End If

        Call RezeptTypeChange()        '表示項目

        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Refreshes the local Update.exe from the network folder. It then checks whether the program
    ''' or any DPC csv on the network is newer than the local copy, asks the user, and on OK starts
    ''' Update.exe and closes this form. A file missing on the network is skipped, and equal
    ''' timestamps count as not newer.
    ''' </summary>
    Private Sub AppUpdate()
        'ローカルのUpdate発見→更新
        If My.Computer.FileSystem.FileExists(NetworkFolder & "Update.exe") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "Update.exe").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "Update.exe").LastWriteTime Then
                ' This copy happens before the program check and whatever the user later answers,
                ' so the launcher started below is the latest one found.
                FileCopy(NetworkFolder & "Update.exe", ProcPath & "Update.exe")
            End If
        End If

        'ファイルを起動
        Dim Start As String = ProcPath & "Update.exe"

        '更新ファイルが無ければ起動しない
        Dim NewAppFlg As Boolean = False
        ' NewAppFlg becomes true if any one of the checks below finds a newer network file. For
        ' example, if only DPC2010B.csv is newer, the user is still offered the update.
        If My.Computer.FileSystem.FileExists(NetworkFolder & "ERezept2.exe") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "ERezept2.exe").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "ERezept2.exe").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2006A.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2006A.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2006A.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2006B.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2006B.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2006B.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2008A.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2008A.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2008A.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2008B.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2008B.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2008B.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2010A.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2010A.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2010A.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2010B.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2010B.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2010B.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2012A.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2012A.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2012A.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2012B.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2012B.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2012B.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2014A.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2014A.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2014A.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2014B.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2014B.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2014B.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2016A.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2016A.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2016A.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2016B.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2016B.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2016B.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2018A.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2018A.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2018A.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2018B.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2018B.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2018B.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2020A.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2020A.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2020A.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2020B.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2020B.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2020B.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2022A.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2022A.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2022A.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2022B.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2022B.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2022B.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2024A.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2024A.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2024A.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2024B.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2024B.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2024B.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2026A.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2026A.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2026A.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If
        If My.Computer.FileSystem.FileExists(NetworkFolder & "DPC2026B.csv") Then
            If My.Computer.FileSystem.GetFileInfo(NetworkFolder & "DPC2026B.csv").LastWriteTime > _
               My.Computer.FileSystem.GetFileInfo(ProcPath & "DPC2026B.csv").LastWriteTime Then
                NewAppFlg = True
            End If
        End If

        ' The splash screen is hidden before the prompt, so it does not cover the message box.
        If NewAppFlg = True Then
            '更新決定
            Splash_Screen.Hide()

            If MsgBox("最新のバージョンが見つかりました。今すぐ更新しますか？", MsgBoxStyle.OkCancel, ProcName) = MsgBoxResult.Ok Then

                ' UpdateMode is set before Me.Close, so it already holds True when the close
                ' handling runs.
                UpdateMode = True

                ' Update.exe is started with the network folder as its single argument. On Windows
                ' the separator is already a backslash, so this Replace leaves the path as stored.
                Process.Start(Start, Replace(NetworkFolder, "\", System.IO.Path.DirectorySeparatorChar))

                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the shared filter state to its defaults. Numeric criteria go to 0, text criteria to
    ''' empty strings, and range pairs to their widest bounds: age 0 to 999 and points 0 to
    ''' 99999999. Only the first slot of FilterKa2 and row 0 of the FilterContents arrays are
    ''' cleared.
    ''' </summary>
    Private Sub FilterClear()
        '■一括設定フィルター

        FilterSeikyu = 0                  '請求状況
        FilterNyuGai = 0                  '入外別
        FilterKa = "0"                    '科別
        FilterKa2(0) = ""                 '科
        ' CStr turns the count into the string "0".
        FilterKa2Cnt = CStr(0)            '科数
        FilterRojin = 0                   '老人区分
        FilterKourei = 0                  '高齢区分
        FilterTaisyoku = 0                '退職区分
        FilterMisyu = 0                   '未収状況
        FilterKarteIDSt = ""              'カルテID
        FilterKarteIDEd = ""              'カルテID
        FilterEditKarteID = 0             'カルテID
        FilterSei = 0                     '性別
        FilterNenreiSt = 0                '年齢
        FilterNenreiEd = 999              '年齢
        FilterHoken = ""                  '保険
        FilterHokenJoken = 0              '保険条件
        FilterKouhi(0) = ""               '公費
        FilterKouhi(1) = ""               '公費
        FilterTenSt = 0                   '点数
        FilterTenEd = 99999999            '点数
        FilterSyoki = 0                   '所機
        FilterNikkei = 0                  '日計
        FilterMemo = 0                    'メモの有無 2025/4/26
        FilterTenken = 0                  '点検状況
        FilterTenkenKekka = 0             '点検結果
        '■理由
        Dim i As Integer
        ' Reason and note arrays use slots 0 to 2, condition, mismatch and day arrays use slots 0
        ' to 4, and content arrays use row 0, columns 0 to 9.
        For i = 0 To 2                    '摘要
            FilterJiyuu(i) = ""           '理由
            FilterTokki(i) = ""           '特記
        Next i
        FilterHyojyunHutanKubun = ""
        FilterDPCNyuinKubun = ""

        '■フィルタ条件・不一致・日数
        For i = 0 To 4                    'ファイル条件
            FilterJoken(i) = 0            'フィルタ条件
            FilterUnMatch(i) = 0          '不一致
            FilterExceedDay(i) = 0        '日数
        Next i

        '■フィルタ内容
        For i = 0 To 9                    '内容
            FilterContents1(0, i) = ""    '内容1
            FilterContents2(0, i) = ""    '内容2
            FilterContents3(0, i) = ""    '内容3
            FilterContents4(0, i) = ""    '内容4
            FilterContents5(0, i) = ""    '診療年月
        Next i
    End Sub

    ''' <summary>
    ''' Runs at exit. Shared setup is written only while the admin menu item is checked, which the
    ''' Load handler's special-mode check controls; user setup is always written.
    ''' </summary>
    Private Sub WriteIniFile() '〔終了時〕
        If Me.mnuToolUserAdmin.Checked = True Then
            WriteSetup()                  '設定保存
        End If

        WriteSetupUser()                  'ユーザー設定保存
    End Sub
#End Region

End Class
