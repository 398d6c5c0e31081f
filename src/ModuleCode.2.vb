' Loads the two-part DPC master from CSV files into module arrays and turns packed receipt code
' strings into display text. ReadDPCMaster fills MstDPCDataA and then MstDPCDataB, and sets
' UseDPCMaster only after both files have been read. The converters cut fixed-width numeric codes
' out of a string and look each one up in a table. MakeOutKamei builds on MakeKamei to join up to
' three department names. GetSyobyoName, GetMstSRecNo, GetMstYRecNo and GetMstTRecNo run the same
' binary search over different master arrays, and each returns 99999999 when nothing matches.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Strings
Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports System.IO

Partial Module ModuleCode

    '外部変数


    '================================================================================
    'ＤＰＣマスタ読み込み処理
    '================================================================================
    Public Sub ReadDPCMaster(ByVal DPCMaster As String)
        Dim SeekPoint As Integer
        Dim TmpString As String
        ' Code page 0 asks for the platform's default encoding, and both CSV files are decoded
        ' with it.
        Dim FromSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(0)
        Dim LineNumber As Integer
        Dim MstResult() As String

        Dim MasterFile As String

        ' When NetworkFolder is set, it replaces ProcPath as the folder for both master files.
        ' Either value is joined directly to the file name, so it must already end with a path
        ' separator. For DPCMaster "X" the files are DPCXA.csv and DPCXB.csv.
        If NetworkFolder <> "" Then
            MasterFile = NetworkFolder & "DPC" & DPCMaster & "A.csv"
        Else
            MasterFile = ProcPath & "DPC" & DPCMaster & "A.csv"
        End If

        ' A missing A file ends the load before any array is touched, so the previous master
        ' tables and UseDPCMaster stay in effect.
        If System.IO.File.Exists(MasterFile) = False Then
            If NetworkFolder <> "" Then
                MsgBox("DPCマスタファイル" & MasterFile & "が見つかりませんでした。" & vbNewLine & "ダウンロードしたファイル：DPC" & DPCMaster & "A.csv を " & NetworkFolder & " へコピーしてください。", vbCritical, "DPCマスタ読み込み")
            Else
                MsgBox("DPCマスタファイル" & MasterFile & "が見つかりませんでした。" & vbNewLine & "ダウンロードしたファイル：DPC" & DPCMaster & "A.csv を " & ProcPath & " へコピーしてください。", vbCritical, "DPCマスタ読み込み")
            End If
            Exit Sub
        End If

        Form_Main.stsStatusStr.Text = "DPCマスタ：" & MasterFile & " 読み込み中．．．"
        ' Refresh paints the status text now, so it shows before the file read that follows.
        Form_Main.stsStatusBar.Refresh()

        MstResult = System.IO.File.ReadAllLines(MasterFile, FromSjis)

        ' The old A table is kept so it can be put back if the B file turns out to be missing.
        Dim OldDataA As String(,) = MstDPCDataA
        ' The array gets one row per line plus a spare last row that stays empty, and 18 columns
        ' (0 to 17). A line with more than 18 fields would index past column 17. For an empty file
        ' UBound is -1, and the array becomes a single empty row.
        ReDim MstDPCDataA(UBound(MstResult) + 1, 17)

        '取り込まれた分だけループ
        For LineNumber = 0 To UBound(MstResult)
            ' This is a plain comma split with no quote handling, so a quoted field that contains
            ' a comma becomes two cells. Fields fill the columns left to right from 0.
            Dim FD = Split(MstResult(LineNumber), ",")     ' １行をフィールドに分解
            SeekPoint = 0

            For Each TmpString In FD
                MstDPCDataA(LineNumber, SeekPoint) = TmpString
                SeekPoint = SeekPoint + 1
            Next
        Next

        If NetworkFolder <> "" Then
            MasterFile = NetworkFolder & "DPC" & DPCMaster & "B.csv"
        Else
            MasterFile = ProcPath & "DPC" & DPCMaster & "B.csv"
        End If

        If System.IO.File.Exists(MasterFile) = False Then
            If NetworkFolder <> "" Then
                MsgBox("DPCマスタファイル" & MasterFile & "が見つかりませんでした。" & vbNewLine & "ダウンロードしたファイル：DPC" & DPCMaster & "B.csv を " & NetworkFolder & " へコピーしてください。", vbCritical, "DPCマスタ読み込み")
            Else
                MsgBox("DPCマスタファイル" & MasterFile & "が見つかりませんでした。" & vbNewLine & "ダウンロードしたファイル：DPC" & DPCMaster & "B.csv を " & ProcPath & " へコピーしてください。", vbCritical, "DPCマスタ読み込み")
            End If
            ' MstDPCDataA is set back to its previous contents, so it stays in step with
            ' MstDPCDataB and UseDPCMaster.
            MstDPCDataA = OldDataA
            Exit Sub
        End If

        Form_Main.stsStatusStr.Text = "DPCマスタ：" & MasterFile & " 読み込み中．．．"
        Form_Main.stsStatusBar.Refresh()

        MstResult = System.IO.File.ReadAllLines(MasterFile, FromSjis)

        ' The B table has three columns (0 to 2), so each B line may hold at most three fields.
        ' MstDPCDataB is replaced only here, after the B file has been found.
        ReDim MstDPCDataB(UBound(MstResult) + 1, 2)

        '取り込まれた分だけループ
        For LineNumber = 0 To UBound(MstResult)
            Dim FD = Split(MstResult(LineNumber), ",")     ' １行をフィールドに分解
            SeekPoint = 0

            For Each TmpString In FD
                MstDPCDataB(LineNumber, SeekPoint) = TmpString
                SeekPoint = SeekPoint + 1
            Next
        Next

        Form_Main.stsStatusStr.Text = ""

        ' UseDPCMaster is set last, so it names a master only after both tables have been filled
        ' from it.
        UseDPCMaster = DPCMaster
    End Sub

    '================================================================================
    '
    '   病棟->漢字変換
    '
    '================================================================================
    Public Function GetByotou(ByVal ByotouStr As String) As String
        Dim WorkByotouStr() As String
        Dim TmpI As Integer
        GetByotou = ""
        ' The two-digit code is the index into this table: 01 gives 精神, 07 gives 療養, and every
        ' other code from 00 to 10 gives （未）. So ByotouStr "0107" yields "精神 療養". Each pair must
        ' be a number from 00 to 10.
        WorkByotouStr = New String() {"（未）", "精神", "結核", "（未）", "（未）", _
                        "（未）", "（未）", "療養", "（未）", "（未）", "（未）"}
        For TmpI = 0 To (Len(ByotouStr) / 2) - 1
            If TmpI <> 0 Then
                GetByotou = GetByotou & " "
            End If
            GetByotou = GetByotou & WorkByotouStr(CInt(Mid(ByotouStr, (2 * TmpI) + 1, 2)))
        Next
    End Function


    '================================================================================
    '
    '   特記事項->漢字変換
    '
    '================================================================================
    Public Function GetTokki(ByVal TokkiStr As String, ByVal NoPlus As Integer) As String
        Dim TmpI As Integer
        Dim TmpCode As String
        GetTokki = ""
        ' When NoPlus = 1, each entry goes on its own line, prefixed by its code in full-width
        ' digits; any other value joins the bare names with spaces. For "0112" with NoPlus = 1,
        ' the result is "０１" & Tokki(1), then a new line, then "１２" & Tokki(12).
        If NoPlus = 1 Then
            For TmpI = 0 To (Len(TokkiStr) / 2) - 1
                TmpCode = Mid(TokkiStr, (2 * TmpI) + 1, 2)
                If TmpI <> 0 Then
                    GetTokki = GetTokki & vbNewLine
                End If
                ' A code beyond the last Tokki entry has no name, so in both modes it is shown as
                ' the full-width code alone.
                If CInt(TmpCode) < (UBound(Tokki) + 1) Then
                    GetTokki = GetTokki & StrConv(TmpCode, VbStrConv.Wide) & Tokki(TmpCode)
                Else
                    GetTokki = GetTokki & StrConv(TmpCode, VbStrConv.Wide)
                End If
            Next
        Else
            For TmpI = 0 To (Len(TokkiStr) / 2) - 1
                TmpCode = Mid(TokkiStr, (2 * TmpI) + 1, 2)
                If TmpI <> 0 Then
                    GetTokki = GetTokki & " "
                End If
                If CInt(TmpCode) < (UBound(Tokki) + 1) Then
                    GetTokki = GetTokki & Tokki(TmpCode)
                Else
                    GetTokki = GetTokki & StrConv(TmpCode, VbStrConv.Wide)
                End If
            Next
        End If
    End Function

    '================================================================================
    '
    '   患者状態->漢字変換
    '
    '================================================================================
    Public Function GetKanjyaJyotai(ByVal KanjyaJyotaiStr As String, ByVal NoPlus As Integer) As String
        Dim TmpI As Integer
        Dim TmpCode As String
        GetKanjyaJyotai = ""
        ' Codes here are three digits wide, and entries are always separated by new lines. NoPlus
        ' only decides whether the full-width code comes before the name.
        For TmpI = 0 To (Len(KanjyaJyotaiStr) / 3) - 1
            TmpCode = Mid(KanjyaJyotaiStr, (3 * TmpI) + 1, 3)
            If TmpI <> 0 Then
                GetKanjyaJyotai = GetKanjyaJyotai & vbNewLine
            End If
            ' TmpCode is a string that is converted to a number both for this comparison and for
            ' the index. A code past the end of KanjyaJyotai shows only its full-width digits.
            If CInt(TmpCode) < (UBound(KanjyaJyotai) + 1) Then
                If NoPlus = 1 Then
                    GetKanjyaJyotai = GetKanjyaJyotai & StrConv(TmpCode, VbStrConv.Wide) & KanjyaJyotai(TmpCode)
                Else
                    GetKanjyaJyotai = GetKanjyaJyotai & KanjyaJyotai(TmpCode)
                End If
            Else
                GetKanjyaJyotai = GetKanjyaJyotai & StrConv(TmpCode, VbStrConv.Wide)
            End If
        Next
    End Function

    '================================================================================
    '
    '   療養担当区分->漢字変換
    '
    '================================================================================
    Public Function GetKubun(ByVal KubunStr As String) As String
        Dim Kubun11 As String
        Dim Kubun12 As String
        Dim Kubun13 As String
        ' The result always starts with "１医科 ". The first character of KubunStr is never read, and
        ' characters 2 to 4 each add one label. A digit with no matching Case adds nothing.
        GetKubun = "１医科 "

        Kubun11 = Mid(KubunStr, 2, 1)
        Select Case Kubun11
            Case "1"
                ' For code 1, the label depends on column 10 of the receipt currently shown (row
                ' DispRezeptNo - 1): "1" gives "１社 " and anything else gives "１国 ". For example,
                ' "1121" with that column set to "1" gives "１医科 １社 ２２併 １本入".
                If RezeptInfo(DispRezeptNo - 1, 10) = "1" Then
                    GetKubun = GetKubun & "１社 "
                Else
                    GetKubun = GetKubun & "１国 "
                End If
            Case "2"
                GetKubun = GetKubun & "２公費 "
            Case "3"
                GetKubun = GetKubun & "３後期 "
            Case "4"
                GetKubun = GetKubun & "４退職 "
        End Select

        Kubun12 = Mid(KubunStr, 3, 1)
        Select Case Kubun12
            Case "1"
                GetKubun = GetKubun & "１単独 "
            Case "2"
                GetKubun = GetKubun & "２２併 "
            Case "3"
                GetKubun = GetKubun & "３３併 "
            Case "4"
                GetKubun = GetKubun & "４４併 "
            Case "5"
                GetKubun = GetKubun & "５５併 "
        End Select

        Kubun13 = Mid(KubunStr, 4, 1)
        Select Case Kubun13
            Case "1"
                GetKubun = GetKubun & "１本入"
            Case "2"
                GetKubun = GetKubun & "２本外"
            Case "3"
                GetKubun = GetKubun & "３六入"
            Case "4"
                GetKubun = GetKubun & "４六外"
            Case "5"
                GetKubun = GetKubun & "５家入"
            Case "6"
                GetKubun = GetKubun & "６家外"
            Case "7"
                GetKubun = GetKubun & "７高入一"
            Case "8"
                GetKubun = GetKubun & "８高外一"
            Case "9"
                GetKubun = GetKubun & "９高入７"
            Case "0"
                GetKubun = GetKubun & "０高外７"
        End Select

    End Function

    '================================================================================
    '   科名コード->漢字変換
    '================================================================================
    Public Function MakeKamei(ByVal KaCode As String)
        Dim SplitKacode() As String
        Dim KameiWork As String
        ' KaCode holds five colon-separated fields, so it must contain at least four colons.
        ' Pieces are joined in the order field 1, 2, 3, 4 and then field 0, so the field-0 name
        ' comes last. Empty fields are skipped.
        SplitKacode = Split(KaCode, ":")
        KameiWork = ""
        If SplitKacode(1) <> "" Then KameiWork = KameiWork & BuiCode(SplitKacode(1))
        If SplitKacode(2) <> "" Then KameiWork = KameiWork & SeiCode(SplitKacode(2))
        If SplitKacode(3) <> "" Then KameiWork = KameiWork & SyochiCode(SplitKacode(3))
        If SplitKacode(4) <> "" Then KameiWork = KameiWork & SippeiCode(SplitKacode(4))
        If SplitKacode(0) <> "" Then KameiWork = KameiWork & Kamei(SplitKacode(0))
        ' Any "(なし)" that came from a lookup is removed from the joined text.
        KameiWork = Replace(KameiWork, "(なし)", "")

        MakeKamei = KameiWork
    End Function

    Public Function MakeOutKamei(ByVal KaCode1 As String, ByVal KaCode2 As String, ByVal KaCode3 As String)
        Dim OutKamei As String
        OutKamei = ""
        ' "::::" is the code with five empty fields and is skipped just like an empty string.
        ' Names are joined with "::", so if KaCode1 is skipped the result starts with "::".
        If KaCode1 <> "::::" And KaCode1 <> "" Then OutKamei = OutKamei & MakeKamei(KaCode1)
        If KaCode2 <> "::::" And KaCode2 <> "" Then OutKamei = OutKamei & "::" & MakeKamei(KaCode2)
        If KaCode3 <> "::::" And KaCode3 <> "" Then OutKamei = OutKamei & "::" & MakeKamei(KaCode3)

        MakeOutKamei = OutKamei
    End Function

    '================================================================================
    '   傷病名マスタからの検索->レコード番号返信
    '================================================================================
    Public Function GetSyobyoName(ByVal SyobyoCode As String) As Integer
        Dim ToppoInt As Integer
        Dim NaganoInt As Integer
        Dim ChuukanInt As Integer
        ToppoInt = 0
        ' MstBData column 0 must be sorted ascending in the same order that the = and <
        ' comparisons below use.
        NaganoInt = UBound(MstBData)

        Do While (ToppoInt <= NaganoInt)
            ' The / operator gives a Double, which is rounded on assignment with halves going to
            ' the even integer. So (0+5)/2 = 2.5 gives 2, and (0+3)/2 = 1.5 also gives 2. The
            ' midpoint still stays within the bounds, so the search ends.
            ChuukanInt = ((ToppoInt + NaganoInt) / 2)
            If MstBData(ChuukanInt, 0) = SyobyoCode Then
                GetSyobyoName = ChuukanInt
                Exit Function
            End If
            If MstBData(ChuukanInt, 0) < SyobyoCode Then
                ToppoInt = ChuukanInt + 1
            Else
                NaganoInt = ChuukanInt - 1
            End If
        Loop
        ' 99999999 means no match, and callers must test for it before using the result as a row
        ' index.
        GetSyobyoName = 99999999
    End Function

    '================================================================================
    '  修飾語マスタ検索
    '================================================================================
    Public Function GetSyusyokuName(ByVal Syusyoku As String) As String
        Dim LoopCount As Integer
        Dim MasterRecord As Integer
        Dim SyusyokuCode As Integer
        Dim MasterCode As Integer
        Dim SyusyokuZen As String
        Dim SyusyokuGo As String
        SyusyokuZen = ""
        SyusyokuGo = ""
        ' Syusyoku is a run of four-digit modifier codes. Each code is converted to a number and
        ' found by a linear scan of MstZData that stops at the first match. For example, in
        ' "00018001" the code 1 is at most 7999 and joins the prefix text, while 8001 joins the
        ' suffix text.
        For LoopCount = 0 To ((Len(Syusyoku) / 4) - 1)
            SyusyokuCode = Mid(Syusyoku, (LoopCount * 4) + 1, 4)
            For MasterRecord = 0 To UBound(MstZData)
                MasterCode = MstZData(MasterRecord, 0)
                If MasterCode = SyusyokuCode Then
                    ' With Option Strict Off, the string "7999" is converted, so this is a numeric
                    ' comparison against the integer code.
                    If MasterCode <= "7999" Then   '前置詞
                        SyusyokuZen = SyusyokuZen & MstZData(MasterRecord, 1)
                        Exit For
                    Else '後置詞
                        SyusyokuGo = SyusyokuGo & MstZData(MasterRecord, 1)
                        Exit For
                    End If
                End If
            Next
        Next
        ' The prefix and suffix texts are joined by one comma. Codes that are not found add
        ' nothing, so a string with no matches gives ",".
        GetSyusyokuName = SyusyokuZen & "," & SyusyokuGo
    End Function

    '================================================================================
    '  診療行為マスタ検索
    '================================================================================
    Public Function GetMstSRecNo(ByVal SinryoCode As String) As Integer
        Dim ToppoInt As Integer
        Dim NaganoInt As Integer
        Dim ChuukanInt As Integer
        ToppoInt = 0
        ' This is the same binary search as GetSyobyoName, over MstSData: column 0 must be sorted
        ' ascending, and 99999999 means not found.
        NaganoInt = UBound(MstSData)

        Do While (ToppoInt <= NaganoInt)
            ChuukanInt = ((ToppoInt + NaganoInt) / 2)
            If MstSData(ChuukanInt, 0) = SinryoCode Then
                GetMstSRecNo = ChuukanInt
                Exit Function
            End If
            If MstSData(ChuukanInt, 0) < SinryoCode Then
                ToppoInt = ChuukanInt + 1
            Else
                NaganoInt = ChuukanInt - 1
            End If
        Loop
        GetMstSRecNo = 99999999
    End Function

    '================================================================================
    '   医薬品マスタからの検索
    '================================================================================
    Public Function GetMstYRecNo(ByVal IyakuCode As String) As Integer
        Dim ToppoInt As Integer
        Dim NaganoInt As Integer
        Dim ChuukanInt As Integer
        ToppoInt = 0
        ' This is the same search over MstYData, with the same ordering rule and the same 99999999
        ' result when nothing matches.
        NaganoInt = UBound(MstYData)

        Do While (ToppoInt <= NaganoInt)
            ChuukanInt = ((ToppoInt + NaganoInt) / 2)
            If MstYData(ChuukanInt, 0) = IyakuCode Then
                GetMstYRecNo = ChuukanInt
                Exit Function
            End If
            If MstYData(ChuukanInt, 0) < IyakuCode Then
                ToppoInt = ChuukanInt + 1
            Else
                NaganoInt = ChuukanInt - 1
            End If
        Loop
        GetMstYRecNo = 99999999
    End Function

    '================================================================================
    ' 
    '  特定器材マスタからの検索
    '
    ' 　 変数　KizaiCode   ：コード
    ' 　 戻り値　    ：レコード（見つかったレコード
    ' 　　　99999999 : none found
    '
    Public Function GetMstTRecNo(ByVal KizaiCode As String) As Integer
        Dim ToppoInt As Integer
        Dim NaganoInt As Integer
        Dim ChuukanInt As Integer

        ToppoInt = 0
        ' This is the same search over MstTData, whose column 0 must likewise be sorted ascending.
        NaganoInt = UBound(MstTData)
        Do While (ToppoInt <= NaganoInt)
            ChuukanInt = ((ToppoInt + NaganoInt) / 2)
            If MstTData(ChuukanInt, 0) = KizaiCode Then
                GetMstTRecNo = ChuukanInt
                Exit Function
            End If
            If MstTData(ChuukanInt, 0) < KizaiCode Then
                ToppoInt = ChuukanInt + 1
            Else
                NaganoInt = ChuukanInt - 1
            End If
        Loop
        GetMstTRecNo = 99999999
    End Function

End Module
