' Converts and formats the text fields that the rest of the program reads from billing files. It
' normalises patient card numbers, and reads the first record of a .uke or .dpc file to get a code
' from it. It pads or cuts strings, formats times and Japanese era dates, converts between
' Gregorian dates and era-coded strings, checks a trailing check digit, steps a year-month
' backwards and rounds away from zero. Era-coded values are digit strings in the form GYYMMDD,
' where G is an era digit from 1 to 5. SEItoWA produces that form. Nengappi, NenGetuMinusCalc and
' WarekiToSeireki read it, and SeirekiNen links each era digit to a base year. MakeKarteNo depends
' on the module-level Special* settings being set before it is called.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Module ModuleTools

    ''' <summary>
    ''' Each index is an era digit, and the value is that era's base year, so Gregorian year = base
    ''' + era year. For example, era 4 year 31 gives 1988+31 = 2019, and era 5 year 1 gives 2018+1 =
    ''' 2019. Index 0 is not tied to any era.
    ''' </summary>
    Public SeirekiNen() As Integer = {0, 1867, 1911, 1925, 1988, 2018}

    '**************************************************************************
    '* Name   : Function MakeKarteNo
    '* Action : 患者診療券番号を加工する
    '* Env.   : Normal Module
    '* Comment: 数値へ変換可能であれば、数値へ変換する
    '**************************************************************************
    Public Function MakeKarteNo(ByVal KarteNo As String, ByVal Type As Integer) As Object

        Dim Result As String
        ' Blank or whitespace-only input returns "" at once, before any setting is consulted.
        If Trim(KarteNo) = "" Then
            MakeKarteNo = ""
            Exit Function
        End If

        Result = KarteNo

        '特殊処理
        If SpecialSetting = 1 Then
            ' The ID reshaping runs only when SpecialSetting=1 and Type=1. The hyphen cut runs
            ' first, so the character range applies to the text left after it. For example,
            ' "00123-4" becomes "00123", and with St=2 and Ed=4 it then becomes "012".
            If Type = 1 Then
                If SpecialIDHyphen = 1 Then
                    Result = Split(Result, "-")(0)
                End If

                If SpecialIDPlace = 1 Then
                    ' The range is inclusive at both ends, so the length passed to Mid is Ed-St+1.
                    Result = Mid(Result, SpecialIDPlaceSt, SpecialIDPlaceEd - SpecialIDPlaceSt + 1)
                End If

            End If

        End If

        '取出したINFO種別が増えした場合
        'A,H意外の場合は、ゼロを削除してはいけない
        If Type <> 2 Then
            ' For any Type other than 2, SpecialIDNotZeroClear=1 returns the text as it stands, so
            ' leading zeros are kept. Type 2 always goes on to zero-stripping.
            If SpecialIDNotZeroClear = 1 Then
                MakeKarteNo = Result
                Exit Function
            End If
        End If

        '頭にゼロがついている場合は、ゼロを削除する
        If IsNumeric(Result) Then
            ' Numeric text under 20 characters passes through Decimal, which drops leading zeros,
            ' so "000123" becomes "123". Numeric text of 20 or more characters is only trimmed.
            If Len(Result) < 20 Then
                MakeKarteNo = CStr(CDec(Result))
            Else
                MakeKarteNo = Trim(Result)
            End If
        Else

            'NUMERICでなく(負の場合)スペース削除のみにする
            MakeKarteNo = Trim(Result)
        End If

    End Function


    '**************************************************************************
    '* Name   : Function FileCheck
    '* Action : ファイル存在チェックを行う
    '* Env.   : Normal Module
    '* Comment: ファイル存在チェックとついでに医療機関コードを取得する
    '**************************************************************************
    Public Function FileCheck(ByVal FilePath As String) As String
        ' Only the first line of the file is read. Its double quotes are stripped and it is split
        ' on commas, so field 0 is the record kind and field 1 is the value that is returned.
        Dim FreeFileNo As Integer
        Dim FilePathSplit() As String
        Dim IRBuff As String

        FreeFileNo = FreeFile()
        Try
            '子管理ファイルを読み込む
            FileOpen(FreeFileNo, FilePath, OpenMode.Input)
            'ダブルコーテーション削除
            IRBuff = Replace(LineInput(FreeFileNo), """", "")
            FilePathSplit = Split(IRBuff, ",")
            FileClose(FreeFileNo)

            ' The path's extension, not the file content, picks the rule. For "uke", field 1 is
            ' returned as text. For "dpc", field 1 is parsed as an integer plus 2, so "0013" gives
            ' "15" and its leading zeros are lost. Any other extension, or a first field other
            ' than "IR", gives "".
            Select Case Right(Trim(LCase(FilePath)), 3)
                Case "uke"
                    If FilePathSplit(0) = "IR" Then
                        FileCheck = FilePathSplit(1)
                    Else
                        FileCheck = ""
                    End If
                Case "dpc"
                    If FilePathSplit(0) = "IR" Then
                        FileCheck = CStr(CInt(FilePathSplit(1)) + 2)
                    Else
                        FileCheck = ""
                    End If
                Case Else
                    FileCheck = ""
            End Select

        Catch ex As Exception
            ' This path is reached on an unreadable or empty file, on a line with only one field,
            ' or on a non-numeric .dpc value. The user sees a critical message box, and the caller
            ' gets "", the same result as a non-matching file.
            FileClose(FreeFileNo)
            MsgBox("Error:" & ex.Message & vbCrLf _
                    & "選択された以下のファイルチェック中にエラーが発生しました。" & vbCrLf & FilePath, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "レセプトファイル設定")
            Return ""
        End Try

    End Function

    '**************************************************************************
    '* Name   : Sub ShellOpen
    '* Action : URL・フォルダを既定のプログラムで開く
    '* Comment: Mono の Process.Start は URL・フォルダを開けないため、xdg-open に渡す
    '**************************************************************************
    Public Sub ShellOpen(ByVal Target As String)
        ' The target is first started directly. Only a Win32Exception falls back to xdg-open, with
        ' backslashes turned into slashes and the whole path quoted. Other exceptions, and
        ' failures of xdg-open itself, reach the caller.
        Try
            Process.Start(Target)
        Catch ex As System.ComponentModel.Win32Exception
            Process.Start("xdg-open", """" & Replace(Target, "\", "/") & """")
        End Try
    End Sub

    '**************************************************************************
    '* Name   : Function SpaceStr
    '* Action : 文字列を指定長さ(Keta)となるようにスペース(空白)を補う
    '* Env.   : Normal Module
    '* Comment: LRは SpaceStr("0005",10,0)なら
    '*        :       ＝0 "      0005"
    '*        :       ＝1 "0005      "
    '*        : となる
    '**************************************************************************
    Public Function SpaceStr(ByVal i As String, ByVal Keta As Integer, Optional ByVal LR As Integer = 0, Optional ByVal ZEROSpc As Boolean = False) As String

        '合成項目のオプションでゼロ←→スペース指定
        If ZEROSpc And i = "0" Then
            ' When ZEROSpc is on, exactly "0" turns into Keta spaces, so a zero value prints blank
            ' at full width.
            SpaceStr = Microsoft.VisualBasic.Space(Keta)
            Exit Function
        End If

        ' Text already Keta long or longer is returned unchanged and never cut. For example,
        ' SpaceStr("7",2) gives " 7".
        If Len(i) < Keta Then
            If LR = 0 Then
                SpaceStr = Microsoft.VisualBasic.Space(Keta - Len(i)) & i
            Else
                SpaceStr = i & Microsoft.VisualBasic.Space(Keta - Len(i))
            End If
        Else
            SpaceStr = i
        End If

    End Function

    '**************************************************************************
    '* Name   : Function ZeroStr
    '* Action : 文字列を指定長さ(Keta)となるような０を補う
    '* Env.   : Normal Module
    '* Comment: LRは ZeroStr("0005",10,0)なら
    '*        :       ＝0 "0000000005"
    '*        :       ＝1 "0005000000"
    '*        : となる
    '**************************************************************************
    Public Function ZeroStr(ByVal i As String, ByVal Keta As Integer, Optional ByVal LR As Integer = 0) As String

        ' One zero is added per missing character, Keta-Len(i) zeros in all, so ZeroStr("5",2)
        ' gives "05". Any LR other than 0 pads on the right, and longer text is returned uncut.
        If Len(i) < Keta Then
            If LR = 0 Then
                For j As Integer = Len(i) To Keta - 1
                    i = "0" & i
                Next
            Else
                For j As Integer = Len(i) To Keta - 1
                    i = i & "0"
                Next
            End If
        End If

        Return i

    End Function

    '**************************************************************************
    '* Name   : Function StrFormat
    '* Action : 文字列の中を指定された長さにし、ゼロ、もしくはスペースで補う
    '*        : 文字列が指定長さより長い場合は、その長さにカットする
    '* Env.   : Normal Module
    '* Parm   : First(i as String)   処理する文字列
    '*        : Second(i as String)  補完する文字列
    '*        : Third(i as Integer)  切り出し位置
    '*        : Fourth(i as Integer) 0=左へ文字列を寄せる,1=右へ
    '* Comment:
    '**************************************************************************
    Public Function StrFormat(ByVal ProStr As String, ByVal RepStr As String, ByVal SetLen As Integer, ByVal LRFlag As Integer) As String

        '半角に変換
        ProStr = StrConv(Trim(ProStr), VbStrConv.Narrow)
        ' Both strings are trimmed and narrowed before measuring, so full-width characters count
        ' as their half-width forms.
        RepStr = StrConv(RepStr, VbStrConv.Narrow)

        ' Over-long text is cut to its first SetLen characters. Shorter text gets RepStr added
        ' once per missing character, so the final length equals SetLen only when RepStr is one
        ' character. For example, StrFormat("12","0",5,1) gives "00012".
        If Len(ProStr) >= SetLen Then
            StrFormat = Mid(ProStr, 1, SetLen)
        Else
            For i As Integer = 1 To SetLen - Len(ProStr)
                If LRFlag = 0 Then
                    ProStr = ProStr & RepStr
                Else
                    ProStr = RepStr & ProStr
                End If
            Next
            StrFormat = ProStr
        End If

    End Function
    ''' <summary>
    ''' Only DispType 0 produces text, and any other DispType returns "". The input is HHMM or
    ''' HHMMSS. Each pair goes through CInt, which drops its leading zero, and SpaceStr re-pads it
    ''' to width 2, so "0905" gives " 9時 5分". Non-digit pairs make CInt throw.
    ''' </summary>
    Public Function Jikoku(ByVal JikokuStr As String, ByVal DispType As Integer) As String

        Dim result As String = ""
        Select Case DispType
            Case 0
                Select Case Len(JikokuStr)
                    Case 4
                        result = SpaceStr(CStr(CInt((Mid$(JikokuStr, 1, 2)))), 2, 0, False) & "時" & SpaceStr(CStr(CInt((Mid$(JikokuStr, 3, 2)))), 2, 0, False) & "分"
                    Case 6
                        result = SpaceStr(CStr(CInt((Mid$(JikokuStr, 1, 2)))), 2, 0, False) & "時" & SpaceStr(CStr(CInt((Mid$(JikokuStr, 3, 2)))), 2, 0, False) & "分" & SpaceStr(CStr(CInt((Mid$(JikokuStr, 5, 2)))), 2, 0, False) & "秒"
                    Case Else
                        ' Any length other than 4 or 6 is not rejected. It comes back as error
                        ' text that quotes the input.
                        result = "時刻誤り（" & JikokuStr & "）"
                End Select

        End Select
        Return result

    End Function
    '**************************************************************************
    '* Name   : Function Nengappi
    '* Action : 年月日を加工する
    '* Env.   : Normal Module
    '* Parm   : First(i as String)   元の日付は　GYYMMDD
    '*        : Second(i as Integer) 0=(ｇｇnn年nn月nn日),1=(?nn年nn月nn日),2=(nn年nn月nn日),3=(nn.nn.nn)
    '* Comment:
    '**************************************************************************
    Public Function Nengappi(ByVal WarekiStr As String, ByVal DispType As Integer) As String

        ' The input is GYYMMDD or GYYMM. Each two-digit part goes through CInt and is space-padded
        ' to width 2. A DispType outside 0 to 5 returns "".
        Dim result As String = ""
        Select Case DispType
            Case 0 '和暦漢字
                Select Case Mid$(WarekiStr, 1, 1)
                    Case "5"
                        result = "令和" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月"
                    Case "4"
                        result = "平成" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月"
                    Case "3"
                        result = "昭和" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月"
                    Case "2"
                        result = "大正" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月"
                    Case "1"
                        result = "明治" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月"
                End Select
                ' The day is appended only for input longer than 5 characters. For example,
                ' "50104" gives "令和 1年 4月" and "5010405" adds " 5日".
                If Len(WarekiStr) > 5 Then
                    result = result & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日"
                End If

            ' This form always reads the day, so it needs the full 7 characters. With shorter
            ' input, Mid returns "" and CInt throws.
            Case 1 '和暦漢字－
                Select Case Mid$(WarekiStr, 1, 1)
                    Case "5"
                        result = "５令 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日 生"
                    Case "4"
                        result = "４平 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日 生"
                    Case "3"
                        result = "３昭 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日 生"
                    Case "2"
                        result = "２大 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日 生"
                    Case "1"
                        result = "１明 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日 生"
                End Select
            ' Forms 2 and 3 ignore the era digit and print only the year, month and day numbers.
            Case 2 '普通？
                result = SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年　" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月　" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日"
            Case 3 '普通ピリオド
                result = SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "." & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "." & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False)
            Case 4 '和暦漢字　スペース入り ggnn年 nn月 nn日　
                Select Case Mid$(WarekiStr, 1, 1)
                    Case "5"
                        result = "令和 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日"
                    Case "4"
                        result = "平成 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日"
                    Case "3"
                        result = "昭和 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日"
                    Case "2"
                        result = "大正 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日"
                    Case "1"
                        result = "明治 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "年 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False) & "月 " & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False) & "日"
                End Select
            ' The era is shown as one Latin initial with dots between the parts. The day is
            ' optional as in form 0, so "4310430" gives "H31. 4.30".
            Case 5 '和暦年 ggnn.nn

                Select Case Mid$(WarekiStr, 1, 1)
                    Case "5"
                        result = "R" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "." & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False)
                    Case "4"
                        result = "H" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "." & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False)
                    Case "3"
                        result = "S" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "." & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False)
                    Case "2"
                        result = "T" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "." & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False)
                    Case "1"
                        result = "M" & SpaceStr(CStr(CInt(Mid$(WarekiStr, 2, 2))), 2, 0, False) & "." & SpaceStr(CStr(CInt(Mid$(WarekiStr, 4, 2))), 2, 0, False)
                End Select
                If Len(WarekiStr) > 5 Then
                    result = result & "." & SpaceStr(CStr(CInt(Mid$(WarekiStr, 6, 2))), 2, 0, False)
                End If
        End Select

        Return result

    End Function
    ''' <summary>
    ''' Length 5 or 7 is taken as already era-coded and returned as is. So is any value containing
    ''' "000000", and the empty string.
    ''' </summary>
    Public Function SEItoWA(ByVal YMDStr As String) As Object
        '西暦から日本年号へ
        If Len(YMDStr) = 5 Or Len(YMDStr) = 7 Then
            SEItoWA = YMDStr
        ElseIf InStr(YMDStr, "000000") >= 1 Then
            SEItoWA = YMDStr
        ElseIf YMDStr = "" Then
            SEItoWA = YMDStr
        Else

            Dim WAYYMMDDStr As String = ""

            If Len(YMDStr) = 6 Then
                ' A six-digit YYYYMM value is compared as a string, which orders correctly for
                ' equal-length digit text. Only Reiwa (from 201905) and Heisei are produced, so
                ' "202304" gives "50504" and "201904" gives "43104".
                If YMDStr >= "201905" Then
                    WAYYMMDDStr = ("5" & ZeroStr(CStr(CInt(Mid$(YMDStr, 1, 4)) - 2018), 2, 0) & Mid$(YMDStr, 5, 2))
                Else
                    WAYYMMDDStr = ("4" & ZeroStr(CStr(CInt(Mid$(YMDStr, 1, 4)) - 1988), 2, 0) & Mid$(YMDStr, 5, 2))

                End If
            ElseIf Len(YMDStr) = 8 Then
                ' An eight-digit YYYYMMDD value is matched against era start dates from newest to
                ' oldest. For example, "19890108" gives "4" & "01" & "0108" = "4010108". Anything
                ' before 19120730 falls into era 1.
                If YMDStr >= "20190501" Then
                    WAYYMMDDStr = ("5" & ZeroStr(CStr(CInt(Mid$(YMDStr, 1, 4)) - 2018), 2, 0) & Mid$(YMDStr, 5, 4))
                ElseIf YMDStr >= "19890108" Then
                    WAYYMMDDStr = ("4" & ZeroStr(CStr(CInt(Mid$(YMDStr, 1, 4)) - 1988), 2, 0) & Mid$(YMDStr, 5, 4))
                ElseIf YMDStr >= "19261225" Then
                    WAYYMMDDStr = ("3" & ZeroStr(CStr(CInt(Mid$(YMDStr, 1, 4)) - 1925), 2, 0) & Mid$(YMDStr, 5, 4))
                ElseIf YMDStr >= "19120730" Then
                    WAYYMMDDStr = ("2" & ZeroStr(CStr(CInt(Mid$(YMDStr, 1, 4)) - 1911), 2, 0) & Mid$(YMDStr, 5, 4))
                Else
                    WAYYMMDDStr = ("1" & ZeroStr(CStr(CInt(Mid$(YMDStr, 1, 4)) - 1867), 2, 0) & Mid$(YMDStr, 5, 4))
                End If
            Else
                ' Lengths other than 5, 6, 7 and 8, when non-empty, yield "".
                WAYYMMDDStr = ""
            End If

            SEItoWA = WAYYMMDDStr

        End If

    End Function


    '**************************************************************************
    '* Name   : Function DigitCheck
    '* Action : ５桁保険者、1内訳保険者の診療月チェック関数
    '* Env.   : Normal Module
    '* Comment:
    '**************************************************************************
    Public Function DigitCheck(ByVal CheckStr As String) As Object
        '取出し元で"0"除外されているため、０なし

        Dim CheckAnswer As Integer, CheckCal As Integer, CheckValue As Integer
        ' Digits are walked leftwards starting just left of the last digit. Odd steps are doubled,
        ' and two-digit products add their digits. The check value is (10 - sum mod 10) mod 10.
        ' For "125", the sum is 2*2 + 1 = 5, the check value is 5 and it matches. "123" returns
        ' False.
        CheckAnswer = 0
        '数字部分
        For CheckCal = 1 To Len(CheckStr) - 1
            If CheckCal Mod 2 = 1 Then
                '奇数
                CheckValue = CInt(Mid(CheckStr, Len(CheckStr) - CheckCal, 1)) * 2
            Else
                CheckValue = CInt(Mid(CheckStr, Len(CheckStr) - CheckCal, 1)) * 1
            End If
            If CheckValue >= 10 Then
                CheckAnswer = CheckAnswer + CheckValue \ 10 + CheckValue Mod 10
            Else
                CheckAnswer = CheckAnswer + CheckValue
            End If
        Next
        CheckAnswer = 10 - CheckAnswer Mod 10
        If CheckAnswer = 10 Then CheckAnswer = 0
        ' The last character must be a digit. Any non-digit in the string makes CInt throw, and an
        ' empty string makes Mid fail, since its start would be 0. The result is a Boolean
        ' returned as Object.
        If CInt(Mid(CheckStr, Len(CheckStr), 1)) = CheckAnswer Then
            DigitCheck = True
        Else
            DigitCheck = False
        End If
    End Function

    '**************************************************************************
    '* Name   : Function NenGetuMinusCalc
    '* Action : 年月計算(減)
    '* Env.   : Normal Module
    '* Comment:
    '**************************************************************************
    Public Function NenGetuMinusCalc(ByVal NenGetu As String, ByVal MValue As Integer) As Object

        Dim Nen As Integer
        Dim Getu As Integer
        ' The input is GYYMM. The era digit at position 1 is copied unchanged into the result, and
        ' only the year and month are adjusted.
        Nen = CInt(Mid(NenGetu, 2, 2))
        Getu = CInt(Mid(NenGetu, 4, 2))
        ' A result of 0 or below borrows exactly one year. For example, "50503" minus 3 gives
        ' month 0, which becomes era year 4, month 12, so the result is "50412". A borrow of more
        ' than one year is not applied, so MValue should stay below Getu+12.
        If Getu - MValue <= 0 Then
            Nen = Nen - 1
            Getu = Getu + 12
            Getu = Getu - MValue
        Else
            Getu = Getu - MValue
        End If
        NenGetuMinusCalc = Mid(NenGetu, 1, 1) & ZeroStr(CStr(Nen), 2, 0) & ZeroStr(CStr(Getu), 2, 0)

    End Function

    '**************************************************************************
    '* Name   : Function ToRoundUp
    '* Action : 指定桁で切り上げる
    '* Env.   : Normal Module
    '* Comment:
    '**************************************************************************
    Public Function ToRoundUp(ByVal dValue As Double, ByVal iDigits As Integer) As Double
        Dim dCoef As Double

        ' Scaling by 10^iDigits moves the cut point. Positive values use Ceiling and values of
        ' zero or below use Floor, so rounding is always away from zero. For example, 1.231 and 2
        ' gives 1.24, -1.231 gives -1.24, and 123 with -1 gives 130.
        dCoef = Math.Pow(10, iDigits)

        If dValue > 0 Then
            Return Math.Ceiling(dValue * dCoef) / dCoef
        Else
            Return Math.Floor(dValue * dCoef) / dCoef
        End If
    End Function


    Public Function WarekiToSeireki(ByVal WarekiStr As String) As String

        Dim SeirekiStr As String
        Dim WNen As Integer
        Dim Nen As Integer

        SeirekiStr = ""
        ' The first digit indexes SeirekiNen. A digit above 5 throws, and 0 adds no base year.
        Nen = CInt(Mid(WarekiStr, 1, 1))
        WNen = SeirekiNen(Nen)

        ' Lengths 3, 5 and 7 give "YYYY", "YYYY/MM" and "YYYY/MM/DD", and any other length gives
        ' "". For example, "4310430" gives 1988+31, which is "2019/04/30".
        Select Case Len(WarekiStr)
            Case 3
                SeirekiStr = CStr(WNen + CInt(Mid(WarekiStr, 2, 2)))
            Case 5
                SeirekiStr = CStr(WNen + CInt(Mid(WarekiStr, 2, 2))) & "/" & Mid(WarekiStr, 4, 2)
            Case 7
                SeirekiStr = CStr(WNen + CInt(Mid(WarekiStr, 2, 2))) & "/" & Mid(WarekiStr, 4, 2) & "/" & Mid(WarekiStr, 6, 2)
        End Select
        Return SeirekiStr

    End Function


End Module
