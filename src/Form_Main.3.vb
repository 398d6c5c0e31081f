' Saves the user's current settings to SetupUser.ini in the ProcPath folder as plain "Key = value"
' lines, grouped under apostrophe-prefixed header lines. The values come from three places:
' module-level fields such as folder paths and the Check* error-check options, the live sizes of
' the memo panels, and the checked state of menu items, radio buttons and toolbar buttons, which
' is stored as 1 or 0. The whole file is rebuilt on each call. If anything fails, the file handle
' is closed and a critical message box reports the error; the exception does not propagate to the
' caller.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " 各種セットアップファイル書き出し "

    Private Sub WriteSetupUser()
        Dim hFile As Integer

        '利用者権限をユーザーファイルに保存
        hFile = FreeFile()
        Try
            ' OpenMode.Output creates the file or truncates an existing one. Every key is
            ' therefore rewritten on each call, and any key this method does not print is dropped
            ' from the file.
            FileOpen(hFile, ProcPath & "SetupUser.ini", OpenMode.Output)
            ' PrintLine already ends each line, so appending vbCrLf adds an empty line after the
            ' entry. This is how the groups are separated: "Version = x" & vbCrLf produces the
            ' entry followed by one blank line.
            PrintLine(hFile, "'ユーザー設定情報" & vbCrLf)
            PrintLine(hFile, "'" & ProcName)
            PrintLine(hFile, "Version = " & ProcVer & vbCrLf)

            PrintLine(hFile, "'[各種フォルダ設定]")
            PrintLine(hFile, "NetworkFolder = " & NetworkFolder)
            PrintLine(hFile, "SMasterFolder = " & SMasterFolder)
            PrintLine(hFile, "STenkenRezeptFolder = " & STenkenRezeptFolder)
            PrintLine(hFile, "SSeikyuRezeptFolder = " & SSeikyuRezeptFolder)
            PrintLine(hFile, "UserFilterFolder = " & UserFilterFolder)
            PrintLine(hFile, "OFD_RezeptFolder = " & OFD_RezeptFolder)
            PrintLine(hFile, "SFD_RezeptListFolder = " & SFD_RezeptListFolder)
            PrintLine(hFile, "OSD_MemoFolder = " & OSD_MemoFolder)
            PrintLine(hFile, "SFD_ErrorListFolder = " & SFD_ErrorListFolder & vbCrLf)

            PrintLine(hFile, "'[利用者権限]")
            ' Checked menu states are written as 1 or 0 rather than True/False. For example, a
            ' checked admin-authority menu item produces "AuthorityAdmin = 1".
            If mnuToolUserAdmin.Checked = True Then
                PrintLine(hFile, "AuthorityAdmin = 1" & vbCrLf)
            Else
                PrintLine(hFile, "AuthorityAdmin = 0" & vbCrLf)
            End If

            PrintLine(hFile, "'[点数欄傷病名表示]")
            If mnuViewTRanChange.Checked = True Then
                PrintLine(hFile, "SyobyoView = 1" & vbCrLf)
            Else
                PrintLine(hFile, "SyobyoView = 0" & vbCrLf)
            End If

            PrintLine(hFile, "'[傷病名・診断群分類欄表示]")
            If mnuViewSyobyoranMask.Checked = True Then
                PrintLine(hFile, "SyobyoranMask = 1" & vbCrLf)
            Else
                PrintLine(hFile, "SyobyoranMask = 0" & vbCrLf)
            End If

            PrintLine(hFile, "'[メモ・エラー欄表示]")
            ' The panels' current pixel sizes are recorded directly. A memo panel dragged to 250
            ' pixels wide is written as "MemoWidth = 250".
            PrintLine(hFile, "MemoWidth = " & pnlMemo.Width)
            PrintLine(hFile, "MemoErrorHeight = " & pnlMemoError.Height)
            If mnuViewMemoranMask.Checked = True Then
                PrintLine(hFile, "MemoErrorMask = 1" & vbCrLf)
            Else
                PrintLine(hFile, "MemoErrorMask = 0" & vbCrLf)
            End If

            PrintLine(hFile, "'[療養の給付欄表示]")
            If mnuViewRyoyoKyuhuranMask.Checked = True Then
                PrintLine(hFile, "RyoyoKyuhuMask = 1" & vbCrLf)
            Else
                PrintLine(hFile, "RyoyoKyuhuMask = 0" & vbCrLf)
            End If

            PrintLine(hFile, "'[摘要欄・傷病欄表示設定]")
            If mnuViewTRanHutan.Checked = True Then
                ' DispHutan, DispCode and the two font values carry no trailing vbCrLf, so they
                ' stay together as one block. DispAjust then closes the block with a blank line.
                PrintLine(hFile, "DispHutan = 1")
            Else
                PrintLine(hFile, "DispHutan = 0")
            End If
            If mnuViewTRanRezeCode.Checked = True Then
                PrintLine(hFile, "DispCode = 1")
            Else
                PrintLine(hFile, "DispCode = 0")
            End If
            PrintLine(hFile, "SyobyoTekiyouFSize = " & SyobyoTekiyouFSize)
            PrintLine(hFile, "SyobyoTekiyouFPer = " & SyobyoTekiyouFPer)
            If mnuViewTRanAjust.Checked = True Then
                PrintLine(hFile, "DispAjust = 1" & vbCrLf)
            Else
                PrintLine(hFile, "DispAjust = 0" & vbCrLf)
            End If

            ' DispZero and DispSantei have no header line of their own. Each is followed by a
            ' blank line, so they appear as separate one-line blocks after the display group.
            If mnuViewTRanZeroDisp.Checked = True Then
                PrintLine(hFile, "DispZero = 1" & vbCrLf)
            Else
                PrintLine(hFile, "DispZero = 0" & vbCrLf)
            End If

            If mnuViewTRanSanteiDisp.Checked = True Then
                PrintLine(hFile, "DispSantei = 1" & vbCrLf)
            Else
                PrintLine(hFile, "DispSantei = 0" & vbCrLf)
            End If

            PrintLine(hFile, "'[ファンクションガイド表示]")
            If mnuViewFunctionGuide.Checked = True Then
                PrintLine(hFile, "FuncGuideView = 1" & vbCrLf)
            Else
                PrintLine(hFile, "FuncGuideView = 0" & vbCrLf)
            End If

            PrintLine(hFile, "'[点検結果表示領域設定]")
            PrintLine(hFile, "SpecialTenkenKekkaHeight = " & SpecialTenkenKekkaHeight)
            PrintLine(hFile, "SpecialTenkenKekkaAreaDisplay = " & SpecialTenkenKekkaAreaDisplay)
            PrintLine(hFile, "SpecialTenkenKekkaAreaSize = " & SpecialTenkenKekkaAreaSize)
            ' The radio button's state is saved as 1 when automatic adjustment is selected. Any
            ' other selection in its group is saved as 0.
            If rdiTenkenAreaAutoAjust.Checked = True Then
                PrintLine(hFile, "SpecialTenkenKekkaAreaAjust = 1" & vbCrLf)
            Else
                PrintLine(hFile, "SpecialTenkenKekkaAreaAjust = 0" & vbCrLf)
            End If

            PrintLine(hFile, "'[エラーチェック設定]")
            PrintLine(hFile, "CheckFlag = " & CheckFlag)
            PrintLine(hFile, "CheckHoken = " & CheckHoken)
            PrintLine(hFile, "CheckKouhi = " & CheckKouhi)
            PrintLine(hFile, "CheckSyobyo = " & CheckSyobyo)
            PrintLine(hFile, "CheckSyobyo2 = " & CheckSyobyo2)
            PrintLine(hFile, "CheckSyobyo3 = " & CheckSyobyo3)
            PrintLine(hFile, "CheckSyobyo4 = " & CheckSyobyo4)
            PrintLine(hFile, "CheckSyobyo4Tenki = " & CheckSyobyo4Tenki)
            PrintLine(hFile, "CheckSyobyo5 = " & CheckSyobyo5)
            PrintLine(hFile, "CheckSyobyo5Month = " & CheckSyobyo5Month)
            PrintLine(hFile, "CheckSyobyo5Tenki = " & CheckSyobyo5Tenki)
            PrintLine(hFile, "CheckSyobyo6 = " & CheckSyobyo6)
            PrintLine(hFile, "CheckSyobyo6Month = " & CheckSyobyo6Month)
            PrintLine(hFile, "CheckSyobyo6Tenki = " & CheckSyobyo6Tenki)
            PrintLine(hFile, "CheckSyobyo6Str = " & CheckSyobyo6Str)
            PrintLine(hFile, "CheckSyobyo6NotStr = " & CheckSyobyo6NotStr)
            PrintLine(hFile, "CheckSyobyo7 = " & CheckSyobyo7)
            PrintLine(hFile, "CheckSyobyo7Month = " & CheckSyobyo7Month)
            PrintLine(hFile, "CheckSyobyo7Tenki = " & CheckSyobyo7Tenki)
            PrintLine(hFile, "CheckSyobyo7Str = " & CheckSyobyo7Str)
            PrintLine(hFile, "CheckSyobyo7NotStr = " & CheckSyobyo7NotStr)
            PrintLine(hFile, "CheckSyobyo8 = " & CheckSyobyo8)
            PrintLine(hFile, "CheckSyobyo8Month = " & CheckSyobyo8Month)
            PrintLine(hFile, "CheckSyobyo8Tenki = " & CheckSyobyo8Tenki)
            PrintLine(hFile, "CheckSyobyo8Str = " & CheckSyobyo8Str)
            PrintLine(hFile, "CheckSyobyo8NotStr = " & CheckSyobyo8NotStr)
            ' Four related values share one line, separated by commas. If the four fields are 1,
            ' 0, 1 and 0, the line reads "CheckSyobyo9 = 1,0,1,0", so anything reading this key
            ' must split on commas.
            PrintLine(hFile, "CheckSyobyo9 = " & CheckSyobyo9 & "," & CheckSyobyo9Gairai & "," & CheckSyobyo9Nyuin & "," & CheckSyobyo9SOFlag)
            PrintLine(hFile, "CheckCode = " & CheckCode)
            PrintLine(hFile, "CheckTatekei = " & CheckTatekei)
            PrintLine(hFile, "CheckComment = " & CheckComment & vbCrLf)

            PrintLine(hFile, "'[表示設定関連]")
            ' The toolbar button's checked state is encoded as 1 or 0, the same way as the menu
            ' flags.
            If btnJyuran.Checked = True Then
                PrintLine(hFile, "JyuranTenken = 1")
            Else
                PrintLine(hFile, "JyuranTenken = 0")
            End If
            PrintLine(hFile, "JyuranKikan = " & JyuranKikan & vbCrLf)

            PrintLine(hFile, "'[詳記日計表示設定]")
            PrintLine(hFile, "NikkeiWindow = " & NikkeiWindow)
            ' The final entry has no trailing blank line, so the file ends directly after
            ' NikkeiStyle.
            PrintLine(hFile, "NikkeiStyle = " & NikkeiStyle)

            ' Closing inside the Try flushes the buffered output and releases the file number on
            ' success.
            FileClose(hFile)
        Catch ex As Exception
            ' The handle is closed before the message box is shown, so an error does not leave the
            ' file number held. Because the exception is swallowed here, the caller carries on as
            ' if the write had finished.
            FileClose(hFile)
            ' The message combines the exception text with a fixed explanation. Its title is
            ' ProcName followed by a fixed suffix.
            MsgBox("Error:" & ex.Message & vbCrLf & "正常終了に失敗しました。" & vbCrLf & "設定ファイルの書き出し中にエラーが発生しました。", MsgBoxStyle.Critical, ProcName & "の終了")
        End Try
    End Sub

#End Region

End Class
