' Reads the user settings file SetupUser.ini from ProcPath line by line and applies each
' "key=value" pair to form-level fields and to the checked, visible or size state of menus,
' buttons, radio buttons and panels. Keys are matched without regard to case or surrounding
' spaces. Keys that no Case matches, and lines without "=", are skipped. If a key appears twice,
' the later line wins. Any exception stops reading at that line and closes the file, but values
' already applied from earlier lines stay in effect.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form
#Region "初期設定ファイルの読み込み"

	'UPGRADE_NOTE: ReadSetupUser() は、Appendix(付録) B の 1 に基づいて、Function から Sub にアップグレードされました。 詳細は、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
	Private Sub ReadSetupUser()

		Dim fileno As Integer
		Dim linedata, leftstr, rightstr As String

		' The file number is taken before the Try block so that the Catch block can close the same
		' number.
		fileno = FreeFile

		' The form is hidden while the settings are applied, and nothing in this method makes it
		' visible again.
		Visible = False

		Try
			' The path is built by plain concatenation, so ProcPath must already end with a path
			' separator.
			FileOpen(fileno, ProcPath & "SetupUser.ini", OpenMode.Input)

			Do Until EOF(fileno)
				linedata = LineInput(fileno)
				' InStr finds the first "=", so a value may itself contain "=". For example,
				' "a=b=c" gives key "a" and value "b=c".
				If InStr(linedata, "=") >= 1 Then
					' The key is the text before the first "=", trimmed and lower-cased. For
					' example, " MemoWidth = 300" matches the "memowidth" case.
					leftstr = VB.LCase(Trim(VB.Left(linedata, InStr(linedata, "=") - 1)))
					' Keeps Len - p characters, where p is the position of "=", so everything
					' after "=" is kept. For example, "memowidth= 300" has "=" at 10 of 14
					' characters and yields 4 characters, trimmed to "300".
					rightstr = Trim(Microsoft.VisualBasic.Right(linedata, Len(linedata) - InStr(linedata, "=")))

					' There is no Case Else, so unknown keys are ignored without any message.
					Select Case leftstr
						Case "networkfolder" : NetworkFolder = rightstr

						Case "smasterfolder" : SMasterFolder = rightstr
						Case "stenkenrezeptfolder" : STenkenRezeptFolder = rightstr
						Case "sseikyurezeptfolder" : SSeikyuRezeptFolder = rightstr
						Case "userfilterfolder" : UserFilterFolder = rightstr
						Case "ofd_rezeptfolder" : OFD_RezeptFolder = rightstr
						Case "sfd_rezeptlistfolder" : SFD_RezeptListFolder = rightstr
						Case "osd_memofolder" : OSD_MemoFolder = rightstr
						Case "sfd_errorlistfolder" : SFD_ErrorListFolder = rightstr

						' Only the exact value "1" grants the administrator menus. Any other
						' value, including an empty one, checks the general-user item and hides
						' the four setup items and their separator line.
						Case "authorityadmin"
							If rightstr = "1" Then
								mnuToolUserAdmin.Checked = True
								mnuToolUserGeneral.Checked = False
								mnuToolNetPathSetup.Visible = True
								mnuToolMasterFileSetup.Visible = True
								mnuToolRezeptFileSetup.Visible = True
								mnuToolSpecialSetup.Visible = True
								tsmLine1.Visible = True
							Else
								mnuToolUserAdmin.Checked = False
								mnuToolUserGeneral.Checked = True
								mnuToolNetPathSetup.Visible = False
								mnuToolMasterFileSetup.Visible = False
								mnuToolRezeptFileSetup.Visible = False
								mnuToolSpecialSetup.Visible = False
								tsmLine1.Visible = False
							End If

						' Only one of the two radio buttons is set to checked in each branch. The
						' other one is not cleared here.
						Case "syobyoview"
							If rightstr = "1" Then
								mnuViewTRanChange.Checked = True
								rdiTChangeSyobyo.Checked = True
							Else
								mnuViewTRanChange.Checked = False
								rdiTChangeTensu.Checked = True
							End If

						' The two panels are toggled in opposite directions, so exactly one of
						' them is visible after this key is read.
						Case "syobyoranmask"
							If rightstr = "1" Then
								pnlRightC.Visible = False
								mnuViewSyobyoranMask.Checked = True
								pnlSinryoDay.Visible = True
							Else
								pnlRightC.Visible = True
								mnuViewSyobyoranMask.Checked = False
								pnlSinryoDay.Visible = False
							End If

						' Under Option Strict Off the string is converted to an integer
						' implicitly. A non-numeric value throws, which ends reading at this line
						' through the Catch block.
						Case "memowidth" : pnlMemo.Width = rightstr

						Case "memoerrorheight" : pnlMemoError.Height = rightstr

						Case "memoerrormask"
							If rightstr = "1" Then
								pnlMemoError.Visible = False
								btnDispMemoError.Checked = False
								mnuViewMemoranMask.Checked = True
								splMemoErrorTate.Visible = False
							Else
								pnlMemoError.Visible = True
								btnDispMemoError.Checked = True
								mnuViewMemoranMask.Checked = False
								splMemoErrorTate.Visible = True
							End If

						Case "ryoyokyuhumask"
							If rightstr = "1" Then
								pnlRyoyoKyuhu.Visible = False
								mnuViewRyoyoKyuhuranMask.Checked = True
							Else
								pnlRyoyoKyuhu.Visible = True
								mnuViewRyoyoKyuhuranMask.Checked = False
							End If

						Case "disphutan"
							If rightstr = "1" Then
								mnuViewTRanHutan.Checked = True
							Else
								mnuViewTRanHutan.Checked = False
							End If

						Case "dispzero"
							If rightstr = "1" Then
								mnuViewTRanZeroDisp.Checked = True
							Else
								mnuViewTRanZeroDisp.Checked = False
							End If

						Case "dispsantei"
							If rightstr = "1" Then
								mnuViewTRanSanteiDisp.Checked = True
							Else
								mnuViewTRanSanteiDisp.Checked = False
							End If

						Case "dispcode"
							If rightstr = "1" Then
								mnuViewTRanRezeCode.Checked = True
							Else
								mnuViewTRanRezeCode.Checked = False
							End If

						' CDbl parses the value with the current culture's number format.
						Case "syobyotekiyoufsize" : SyobyoTekiyouFSize = CDbl(rightstr)
						Case "syobyotekiyoufper" : SyobyoTekiyouFPer = CDbl(rightstr)

						Case "dispajust"
							If rightstr = "1" Then
								mnuViewTRanAjust.Checked = True
							Else
								mnuViewTRanAjust.Checked = False
							End If

						Case "funcguideview"
							If rightstr = "1" Then
								mnuViewFunctionGuide.Checked = True
								pnlFunctionGuide.Visible = True
							Else
								mnuViewFunctionGuide.Checked = False
								pnlFunctionGuide.Visible = False
							End If

						Case "specialtenkenkekkaheight" : SpecialTenkenKekkaHeight = CInt(rightstr)
						Case "specialtenkenkekkaareadisplay" : SpecialTenkenKekkaAreaDisplay = CInt(rightstr)
						Case "specialtenkenkekkaareasize" : SpecialTenkenKekkaAreaSize = CInt(rightstr)

						Case "specialtenkenkekkaareaajust"
							' Unlike the other flags, this one is compared as a number, so "01"
							' also selects auto-adjust, and a non-numeric value throws.
							If CInt(rightstr) = 1 Then
								rdiTenkenAreaAutoAjust.Checked = True
							Else
								rdiTenkenAreaNotAutoAjust.Checked = True
							End If


						Case "checkflag" : CheckFlag = CInt(rightstr)
						Case "checkhoken" : CheckHoken = CInt(rightstr)
						Case "checkkouhi" : CheckKouhi = CInt(rightstr)

						Case "checksyobyo" : CheckSyobyo = CInt(rightstr)
						Case "checksyobyo2" : CheckSyobyo2 = CInt(rightstr)
						Case "checksyobyo3" : CheckSyobyo3 = CInt(rightstr)
						Case "checksyobyo4" : CheckSyobyo4 = CInt(rightstr)
						Case "checksyobyo4tenki" : CheckSyobyo4Tenki = CInt(rightstr)
						Case "checksyobyo5" : CheckSyobyo5 = CInt(rightstr)
						Case "checksyobyo5month" : CheckSyobyo5Month = CInt(rightstr)
						Case "checksyobyo5tenki" : CheckSyobyo5Tenki = CInt(rightstr)
						Case "checksyobyo6" : CheckSyobyo6 = CInt(rightstr)
						Case "checksyobyo6month" : CheckSyobyo6Month = CInt(rightstr)
						Case "checksyobyo6tenki" : CheckSyobyo6Tenki = CInt(rightstr)
						Case "checksyobyo6str" : CheckSyobyo6Str = Trim(rightstr)
						Case "checksyobyo6notstr" : CheckSyobyo6NotStr = Trim(rightstr)
						Case "checksyobyo7" : CheckSyobyo7 = CInt(rightstr)
						Case "checksyobyo7month" : CheckSyobyo7Month = CInt(rightstr)
						Case "checksyobyo7tenki" : CheckSyobyo7Tenki = CInt(rightstr)
						Case "checksyobyo7str" : CheckSyobyo7Str = Trim(rightstr)
						Case "checksyobyo7notstr" : CheckSyobyo7NotStr = Trim(rightstr)
						Case "checksyobyo8" : CheckSyobyo8 = CInt(rightstr)
						Case "checksyobyo8month" : CheckSyobyo8Month = CInt(rightstr)
						Case "checksyobyo8tenki" : CheckSyobyo8Tenki = CInt(rightstr)
						Case "checksyobyo8str" : CheckSyobyo8Str = Trim(rightstr)
						Case "checksyobyo8notstr" : CheckSyobyo8NotStr = Trim(rightstr)

						Case "checksyobyo9"
							' The value must hold at least four comma-separated integers. For
							' example, "1,0,1,0" sets the four fields to 1, 0, 1 and 0 in that
							' order. Extra parts are ignored. Fewer than four parts raise an index
							' error, which ends reading at this line.
							Dim work() As String = Split(rightstr, ",")
							CheckSyobyo9 = CInt(work(0))			'査定除外(全診療科)
							CheckSyobyo9Gairai = CInt(work(1))		'査定除外(外来)
							CheckSyobyo9Nyuin = CInt(work(2))		'査定除外(入院)
							CheckSyobyo9SOFlag = CInt(work(3))		'査定除外(所見)

						Case "checkcode" : CheckCode = CInt(rightstr)

						Case "checktatekei" : CheckTatekei = CInt(rightstr)
						Case "checkcomment" : CheckComment = CInt(rightstr)

						' The menu item and the toolbar button are always given the same checked
						' state.
						Case "jyurantenken"
							If rightstr = "1" Then
								mnuViewJyuran.Checked = True
								btnJyuran.Checked = True
							Else
								mnuViewJyuran.Checked = False
								btnJyuran.Checked = False
							End If
						Case "jyurankikan" : JyuranKikan = CInt(rightstr)

						Case "nikkeiwindow" : NikkeiWindow = CInt(rightstr)
						Case "nikkeistyle" : NikkeiStyle = CInt(rightstr)

					End Select

				End If
			Loop

			' On the normal path the file is closed once the loop reaches the end of the file.
			FileClose(fileno)

		Catch ex As Exception
			' The file is closed here as well, so its number is released even when a line fails to
			' parse.
			FileClose(fileno)
			' The message says that the settings after the failing line were not loaded. Settings
			' read before that line are kept.
			MsgBox("Error:" & ex.Message & vbCrLf & _
			   "設定ファイルの読み込み中にエラーが発生しました。" & vbCrLf & _
			   "エラー発生箇所以降の設定の読み込みを中止します。", MsgBoxStyle.Exclamation, "設定ファイルの読み込み")
		End Try
	End Sub

#End Region

End Class
