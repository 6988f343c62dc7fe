' Localizes the main form by filling menu, button, tab, label and combo captions from the resource
' strings, and places a few controls using twips converted to pixels. It also runs a license
' check. Check_Protect picks the protection DLL for the process bitness and verifies the lockword.
' It then accepts a registered install, shows a trial banner that Timer2 blinks, or opens
' ProtectDialog. Check_Protect_InStart repeats only the registration query when ProtectFlg is set.
' The remaining routines copy one controller slot's settings, scan the device list for unusable
' controller types, and append one line per port setting to an already open file.
Option Strict Off
Option Explicit On
Imports LangInt
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	'******************************************************
	'Language set
	'******************************************************
	Private Sub Set_Langage()
		' Every caption comes from My.Resources, so the active resource language decides what
		' appears; among the menu items, only the two device-file entries keep fixed English text.
		Mnu_File.Text = My.Resources.str101
		Mnu_File_Load.Text = My.Resources.str103
		Mnu_File_Save.Text = My.Resources.str102
		Mnu_File_End.Text = My.Resources.str104
		Mnu_Env.Text = My.Resources.str105
		Mnu_Info.Text = My.Resources.str106
		Mnu_Info_Ver.Text = My.Resources.str107
		Mnu_Info_Regi.Text = My.Resources.str108
		Mnu_DeviceFile_Save.Text = "Save Device File As..."
		Mnu_DeviceFile_Load.Text = "Load Device File"

		' The temporary and help items under the info menu are hidden instead of being given
		' captions.
		Mnu_Info_Tmp1.Visible = False
		Mnu_Info_Help.Visible = False

		CommandAdd.Text = My.Resources.str110
		CommandDel.Text = My.Resources.str111
		CommandClear.Text = My.Resources.str112
		CommandSet.Text = My.Resources.str113
		CommandCtl.Text = My.Resources.str114
		CommandTerm.Text = My.Resources.str115
		StartMes.Text = My.Resources.str116
		StopMes.Text = My.Resources.str117
		CommandEnd.Text = My.Resources.str118

		_SSTab1_TabPage0.Text = My.Resources.str120
		_SSTab1_TabPage1.Text = My.Resources.str121
		_SSTab1_TabPage2.Text = My.Resources.str122

		' The combo is cleared before refilling so that calling this routine again does not append
		' duplicates; its two entries reuse the strings of tab pages 1 and 2.
		ComboFuncMain.Items.Clear()
		ComboFuncMain.Items.Add(My.Resources.str121)
		ComboFuncMain.Items.Add(My.Resources.str122)

		LabelMesTitle.Text = My.Resources.str129

		LabelMsg.Text = My.Resources.str130

		Frame13.Text = My.Resources.str123

		Frame14.Text = My.Resources.str124

		Frame15.Text = My.Resources.str125

		Label16.Text = My.Resources.str126
		Label17.Text = My.Resources.str126
		Label18.Text = My.Resources.str126

		Label19.Text = My.Resources.str127
		Label20.Text = My.Resources.str127
		Label22.Text = My.Resources.str127

		Label21.Text = My.Resources.str128
		Label23.Text = My.Resources.str128
		Label24.Text = My.Resources.str128

		'**************************************************************************************
		Frame2.Text = My.Resources.str150

		OptionForm(0).Text = My.Resources.str151

		Frame4.Text = My.Resources.str152

		CommandRefFile.Text = My.Resources.str153

		' This combo is also cleared first; its middle item comes from str277 rather than the next
		' number, so the order is str154, str277, str155.
		ComboFunc.Items.Clear()
		ComboFunc.Items.Add((My.Resources.str154))
		ComboFunc.Items.Add(My.Resources.str277)
		ComboFunc.Items.Add(My.Resources.str155)

		Label14.Text = My.Resources.str156
		' FontChangeSize returns a new font of 8 points in the same face and style, which replaces
		' the label's font.
		Label14.Font = VB6.FontChangeSize(Label14.Font, 8)

		FrameInfo(0).Text = My.Resources.str157

		' Each of the four controller panels looks up its LabelCont1 caption by a composed
		' resource name, so panel i reads str158+i (panel 2 reads str160), while the speed, move
		' and pitch labels share one string per kind.
		For i As Short = 0 To 3
			LabelCont1(i).Text = My.Resources.ResourceManager.GetString("str" & CStr(158 + i))
			LabelSpd(i).Text = My.Resources.str162
			LabelMove(i).Font = VB6.FontChangeSize(LabelMove(i).Font, 8)
			LabelMove(i).Text = My.Resources.str163
			LabelPitch(i).Text = My.Resources.str164
		Next
		'***************************************************

		Label15.Text = My.Resources.str165

		Label2(0).Text = My.Resources.str166

		LabelIO(0).Text = My.Resources.str167

		' The add, delete, clear and set buttons reuse str110 to str113, and every file reference
		' button reuses str153, so one resource edit changes all matching captions.
		AddCommand.Text = My.Resources.str110

		DelCommand.Text = My.Resources.str111

		ClearCommand.Text = My.Resources.str112

		CommandEnv.Text = My.Resources.str113

		CommandStage.Text = My.Resources.str114

		Label8.Text = My.Resources.str168
		Label9.Text = My.Resources.str169
		Label10.Text = My.Resources.str170

		Label4.Text = My.Resources.str168

		Label1.Text = My.Resources.str171

		Label11.Text = My.Resources.str172

		Label12.Text = My.Resources.str173
		Label13.Text = My.Resources.str174

		Label5.Font = VB6.FontChangeSize(Label5.Font, 8)
		Label5.Text = My.Resources.str175
		Label6.Font = VB6.FontChangeSize(Label6.Font, 8)
		Label6.Text = My.Resources.str176
		Label7.Font = VB6.FontChangeSize(Label7.Font, 8)
		Label7.Text = My.Resources.str177

		FrameInfo(3).Text = My.Resources.str178

		'****************************************
		Frame22.Text = My.Resources.str501
		CmdInstFileRef.Text = My.Resources.str153

		ChkMultiSheet.Text = My.Resources.str502

		ChkReturnStartPos.Text = My.Resources.str503
		ChkDispErrMsg.Text = My.Resources.str504
		ChkInstStartMsg.Text = My.Resources.str593

		Frame23.Text = My.Resources.str505
		Frame24.Text = My.Resources.str506
		CmdAdd.Text = My.Resources.str110
		CmdDelete.Text = My.Resources.str111
		CmdDefault.Text = My.Resources.str507

		'****************************************
		Frame8.Text = My.Resources.str150

		Frame19.Text = My.Resources.str152

		OptSave(0).Text = My.Resources.str151

		CmdSaveFileRef.Text = My.Resources.str153

		Label27.Text = My.Resources.str510
		Frame20.Text = My.Resources.str511
		CmdDevSet.Text = My.Resources.str113

		FrameMarkDev.Text = My.Resources.str513
		Label26.Text = My.Resources.str514
		Label25.Text = My.Resources.str515
		' Positions are written in twips and converted to pixels at the current screen resolution;
		' Label25 and Label26 get the same top of 540 and height of 375 so they sit on one row.
		Label25.Top = VB6.TwipsToPixelsY(540)
		Label25.Height = VB6.TwipsToPixelsY(375)
		Label26.Top = VB6.TwipsToPixelsY(540)
		Label26.Height = VB6.TwipsToPixelsY(375)
		' SetItemString overwrites the entries at indexes 0 and 1, so CmbMeasType must already
		' hold at least two items; unlike the other combos it is not cleared and refilled.
		VB6.SetItemString(CmbMeasType, 0, My.Resources.str512)
		VB6.SetItemString(CmbMeasType, 1, My.Resources.str513)

		CmdExcelClear.Text = My.Resources.str112

		LblClearStartPos.Text = My.Resources.str595
		OptClearStartPos(0).Text = My.Resources.str140
		OptClearStartPos(1).Text = My.Resources.str596

		' Width and left edges are set after the captions, again in twips converted to pixels.
		ChkReturnStartPos.Width = VB6.TwipsToPixelsX(3495)
		ChkInstStartMsg.Left = VB6.TwipsToPixelsX(2880)
		ChkDispErrMsg.Left = VB6.TwipsToPixelsX(7080)
		LblClearStartPos.Left = VB6.TwipsToPixelsX(3600)
		OptClearStartPos(0).Left = VB6.TwipsToPixelsX(6600)
		OptClearStartPos(1).Left = VB6.TwipsToPixelsX(7320)

	End Sub
	'*********************************************************
	'Transmission Data Area
	'*********************************************************
	Private Sub TxtSaveFile_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtSaveFile.KeyDown
		' KeyCode drops the modifiers, while Shift takes KeyData's upper word: Shift gives 1,
		' Control 2 and Alt 4, e.g. Ctrl+Delete yields 2.
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Select Case KeyCode
			' Delete, Backspace and Insert are swallowed; together with the KeyPress handler, this
			' means the save-path box cannot be edited from the keyboard and changes only through
			' code.
			Case Keys.Delete, Keys.Back, Keys.Insert
				eventArgs.SuppressKeyPress = True
		End Select
	End Sub

	Private Sub TxtSaveFile_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtSaveFile.KeyPress
		' Every typed character is replaced by Chr(0) and marked handled, so no character reaches
		' the box; the If always holds because KeyAscii was just set to 0.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = 0
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	'**************************************************
	'For Protect
	'**************************************************
	Private Function Check_Protect() As Boolean
		' Returns True only when Initialize gives 0, the lockword matches, and then either
		' QueryProtect gives 0, Do_Processing(True) accepts, or ProtectDialog reports acceptance;
		' every other path, including one through ErrorExit, leaves False.
		Check_Protect = False

		Dim ModuleRet As Integer
		Dim DaysRet As Integer
		Dim Lockword As String
		Dim CorrectLockword As String
		Dim ProInfo As String
		ProInfo = ""

		On Error GoTo ErrorExit

		' IntPtr.Size is 4 in a 32-bit process and 8 in a 64-bit one, so the DLL and info file
		' names match the running process; any other size would leave ProInfo empty.
		If IntPtr.Size = 4 Then
			PasswordProtect1.DllFileName = "ProFuncNET32.dll"
			ProInfo = "ProInfo32.dll"
		End If
		If IntPtr.Size = 8 Then
			PasswordProtect1.DllFileName = "ProFuncNET64.dll"
			ProInfo = "ProInfo64.dll"
		End If

		' A nonzero result from Initialize shows a Japanese message when Langage is True and an
		' English one otherwise; codes outside -1 to 5 show nothing, and any nonzero result ends
		' the check with False.
		ModuleRet = PasswordProtect1.Initialize("SYMERA.exe", ProInfo)

		If ModuleRet <> 0 Then
			If Langage = (True) Then
				Select Case ModuleRet
					Case -1
						MessageBox.Show("プロテクトキットを使用できません。")
					Case 1
						MessageBox.Show("プロテクトキットが作動していません。")
					Case 2
						MessageBox.Show("情報保持ファイルの読み込みエラーです。")
					Case 3
						MessageBox.Show("ロックワードが不正です。")
					Case 4
						MessageBox.Show("ローカルディスクで実行してください。")
					Case 5
						MessageBox.Show("エラーです。")
				End Select
			Else
				Select Case ModuleRet
					Case -1
						MessageBox.Show("Cannot use the Protectkit.")
					Case 1
						MessageBox.Show("The Protectkit is not operating.")
					Case 2
						MessageBox.Show("The reading error of a protection file.")
					Case 3
						MessageBox.Show("Lock WORD is incorrect.")
					Case 4
						MessageBox.Show("Please perform by a local disk.")
					Case 5
						MessageBox.Show("Error")
				End Select
			End If

			Exit Function
		End If

		' The lockword read from the module must equal the expected constant exactly; a mismatch
		' reports an error and returns False before any registration query runs.
		Lockword = PasswordProtect1.GetLockword()

		CorrectLockword = "LOCKWORD_PLACEHOLDER"
		If Lockword <> CorrectLockword Then
			If Langage = (True) Then
				MsgBox("ロックワードが違います。")
			Else
				MsgBox("Lock WORD is different.")
			End If
			Exit Function
		End If
		' The trial banner is hidden first and is shown again only on the trial path below.
		FrameProgInfo.Visible = False

		' A QueryProtect result of 0 accepts the start in every case, and the day count only
		' decides whether the banner appears: -1 keeps it hidden, and any other count shows it
		' unless Do_Processing(False) succeeds.
		ModuleRet = PasswordProtect1.QueryProtect()
		If ModuleRet = 0 Then
			DaysRet = PasswordProtect1.QueryRemainDays()
			If DaysRet = -1 Then
			Else
				If Do_Processing(False) Then
				Else
					' Starting Timer2 makes LabelInfo blink. The Japanese text is written first
					' and is replaced by resource strings when Langage is False. The day count is
					' spliced in, so with DaysRet 12 the English text is str582 & 12 & str583.
					FrameProgInfo.Visible = True
					Timer2.Enabled = True
					LabelInfo.Text = "使用開始後30日以内に正規登録を行ってください。"
					If Langage = (False) Then
						LabelInfo.Text = My.Resources.str580
					End If
					LabelDay.Text = "登録期限まで　あと" & DaysRet & "日"
					If Langage = (False) Then
						LabelDay.Text = My.Resources.str582 & DaysRet & My.Resources.str583
					End If
				End If
			End If

			Return True
		Else

			' When the query fails, Do_Processing(True) is tried first, and the modal dialog
			' appears only if it declines.
			If Do_Processing(True) Then
				Return True
			End If
			'***************************************************************************
			ProtectDialog.ShowDialog()
			' DispFrameProgInfoFlg is set to the opposite of the dialog result; on acceptance
			' Timer2 is stopped so the label no longer blinks.
			DispFrameProgInfoFlg = Not ProtectDialogReturn
			If ProtectDialogReturn = True Then
				Timer2.Enabled = False
				Return True
			End If
		End If

		Check_Protect = False
		Exit Function

ErrorExit:
		' Any runtime error in the routine jumps here; the message names the routine and the
		' function keeps its False value.
		MsgBox("[Check_Protect]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
		Exit Function
	End Function
	'**********************************************

	Private Function Check_Protect_InStart() As Boolean
		'Liscence Test Version
		Dim ModuleRet As Integer

		' With ProtectFlg False the check is skipped and True is returned. No Initialize or
		' lockword step runs here, so this relies on PasswordProtect1 having been set up earlier,
		' as Check_Protect does.
		If ProtectFlg = False Then Return True

		On Error GoTo ErrorExit
		Check_Protect_InStart = False

		ModuleRet = PasswordProtect1.QueryProtect()
		' The start is accepted when the query gives 0 or Do_Processing(True) succeeds; no dialog
		' or message appears here, so a refusal simply returns False.
		If ModuleRet = 0 Then
			Return True
		Else
			If Do_Processing(True) Then
				Return True
			End If
		End If

		Exit Function

ErrorExit:
		MsgBox("[Check_Protect_InStart]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
		Exit Function

	End Function
	'*****************************************************
	'2011/02/16
	'*****************************************************
	Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
		' Each tick flips LabelInfo's visibility and sets the length of the next interval, so the
		' label is visible for about 1.5 seconds and then hidden for 0.5 seconds.
		If Tim_Protect = True Then
			Timer2.Interval = 1500
		Else
			Timer2.Interval = 500
		End If
		LabelInfo.Visible = Tim_Protect
		Tim_Protect = Not Tim_Protect
	End Sub

	'******************************************************************************
	'Purpose:  Copys an environmental variable for one controller to another (user interface)
	'******************************************************************************
	' Parameters:   ByVal ToVar       EnvControllerClass
	'               ByVal ToNo        Short
	'               ByVal FromVar     EnvControllerClass
	'               ByVal FromNo      Short
	'Returns:      None
	'******************************************************************************
	Private Sub CopyEnvController(ByRef ToVar As EnvControllerClass, ByRef ToNo As Short, ByRef FromVar As EnvControllerClass, ByRef FromNo As Short)
		Dim i As Short

		' Copies slot FromNo of FromVar into slot ToNo of ToVar field by field, beginning with the
		' per-controller values.
		ToVar.AnsMode(ToNo) = FromVar.AnsMode(FromNo)
		ToVar.AxisNum(ToNo) = FromVar.AxisNum(FromNo)
		ToVar.Check_Mode(ToNo) = FromVar.Check_Mode(FromNo)
		ToVar.Check_Str(ToNo) = FromVar.Check_Str(FromNo)
		ToVar.CmdTimeOut(ToNo) = FromVar.CmdTimeOut(FromNo)
		ToVar.ControllerType(ToNo) = FromVar.ControllerType(FromNo)
		' ToVar(ToNo) uses the class's default indexed property, which is copied along with the
		' named fields.
		ToVar(ToNo) = FromVar(FromNo)
		ToVar.ExeBit(ToNo) = FromVar.ExeBit(FromNo)
		ToVar.Hosei(ToNo) = FromVar.Hosei(FromNo)
		ToVar.Hokan(ToNo) = FromVar.Hokan(FromNo)
		ToVar.IOmode(ToNo) = FromVar.IOmode(FromNo)
		ToVar.IOsign(ToNo) = FromVar.IOsign(FromNo)
		ToVar.StopTimeOut(ToNo) = FromVar.StopTimeOut(FromNo)
		ToVar.Test_Str(ToNo) = FromVar.Test_Str(FromNo)
		ToVar.Trigger(ToNo) = FromVar.Trigger(FromNo)

		' Per-axis values are copied for axes 1 to 4 only, so any other axis index in the target
		' keeps its old value.
		For i = 1 To 4
			ToVar.AxisName(ToNo, i) = FromVar.AxisName(FromNo, i)
			ToVar.Connect(ToNo, i) = FromVar.Connect(FromNo, i)
			ToVar.DefaultPulse(ToNo, i) = FromVar.DefaultPulse(FromNo, i)
			ToVar.Dist(ToNo, i) = FromVar.Dist(FromNo, i)
			ToVar.ExeCPos(ToNo, i) = FromVar.ExeCPos(FromNo, i)
			ToVar.ExeCurrent(ToNo, i) = FromVar.ExeCurrent(FromNo, i)
			ToVar.ExeDir(ToNo, i) = FromVar.ExeDir(FromNo, i)
			ToVar.ExeIniPos(ToNo, i) = FromVar.ExeIniPos(FromNo, i)
			ToVar.ExePoint(ToNo, i) = FromVar.ExePoint(FromNo, i)
			ToVar.ExeTurn(ToNo, i) = FromVar.ExeTurn(FromNo, i)
			ToVar.LsLev(ToNo, i) = FromVar.LsLev(FromNo, i)
			ToVar.MaxSpeed(ToNo, i) = FromVar.MaxSpeed(FromNo, i)
			ToVar.MinSpeed(ToNo, i) = FromVar.MinSpeed(FromNo, i)
			ToVar.Pitch(ToNo, i) = FromVar.Pitch(FromNo, i)
			ToVar.PulseRate(ToNo, i) = FromVar.PulseRate(FromNo, i)
			ToVar.Range(ToNo, i) = FromVar.Range(FromNo, i)
			ToVar.RateSpeed(ToNo, i) = FromVar.RateSpeed(FromNo, i)
			ToVar.Resolution(ToNo, i) = FromVar.Resolution(FromNo, i)
			ToVar.RevDiv(ToNo, i) = FromVar.RevDiv(FromNo, i)
			ToVar.RevOrigin(ToNo, i) = FromVar.RevOrigin(FromNo, i)
			ToVar.SetPos(ToNo, i) = FromVar.SetPos(FromNo, i)
			ToVar.Speed1(ToNo, i) = FromVar.Speed1(FromNo, i)
			ToVar.Speed2(ToNo, i) = FromVar.Speed2(FromNo, i)
			ToVar.Speed3(ToNo, i) = FromVar.Speed3(FromNo, i)
			ToVar.Speed4(ToNo, i) = FromVar.Speed4(FromNo, i)
			ToVar.Sync(ToNo, i) = FromVar.Sync(FromNo, i)
			ToVar.Turn(ToNo, i) = FromVar.Turn(FromNo, i)
			ToVar.unit(ToNo, i) = FromVar.unit(FromNo, i)
		Next
	End Sub

	Private Function CheckControllerUsable() As Boolean
		Dim i As Short

		' The result starts True and becomes False at the first disqualifying device, but the scan
		' continues to slot 32. It is False if any used slot of kind 1 has controller type 4, or a
		' type from 62 to 69 while SHOT3xxBioFlg is False.
		CheckControllerUsable = True
		For i = 1 To 32
			' DeviceList(i) is tested as the in-use flag for slot i, and Dev_Env(i) selects the
			' EnvController entry that holds that device's type.
			If DeviceList(i) Then
				If DeviceList.Dev_kind(i) = 1 Then

					Select Case EnvController.ControllerType(DeviceList.Dev_Env(i))
						Case 4
							CheckControllerUsable = False
						Case 62, 63, 64, 65, 66, 67, 68, 69
							If Not SHOT3xxBioFlg Then CheckControllerUsable = False
					End Select
				End If
			End If
		Next
	End Function


	'**********************************************
	'2001/5/5 RS232C Para Out for INI file
	'   FileNumber  in    File Number
	'   CommNo      in    GPIB No
	'   Rcode       out   Return Value True:OK
	'**********************************************
	Public Function WriteRS232CPara(ByRef FileNumber As Short, ByRef CommNo As Short) As Boolean
		Dim strings As String
		Dim StrSection As String
		Dim RSobj1 As SGRS232C

		On Error GoTo ErrorExit
		' Success is assumed, and the result becomes False only through ErrorExit, for example
		' when CommNo is out of range for RSobj or the file number is not open for output.
		WriteRS232CPara = True
		RSobj1 = RSobj(CommNo)

		' Each line has the form [RSobj,n,Key]value with no separator after the bracket; for
		' example, port 2 at 9600 baud gives [RSobj,2,Baudrate]9600.
		StrSection = "[RSobj," & CommNo & ","

		strings = StrSection & "ComPort]" & RSobj1.CommPort
		PrintLine(FileNumber, strings)

		strings = StrSection & "DTREnable]" & RSobj1.DTREnable
		PrintLine(FileNumber, strings)

		strings = StrSection & "EOFEnable]" & RSobj1.EOFEnable
		PrintLine(FileNumber, strings)

		strings = StrSection & "Handshaking]" & RSobj1.Handshaking
		PrintLine(FileNumber, strings)

		strings = StrSection & "InBufferSize]" & RSobj1.InBufferSize
		PrintLine(FileNumber, strings)

		' The key is written as InputMode even though the property read is IO_InputMode, so a
		' reader must look up InputMode.
		strings = StrSection & "InputMode]" & RSobj1.IO_InputMode
		PrintLine(FileNumber, strings)

		strings = StrSection & "NullDiscard]" & RSobj1.NullDiscard
		PrintLine(FileNumber, strings)

		strings = StrSection & "OutBufferSize]" & RSobj1.OutBufferSize
		PrintLine(FileNumber, strings)

		strings = StrSection & "ParityReplace]" & RSobj1.ParityReplace
		PrintLine(FileNumber, strings)

		strings = StrSection & "RThreshold]" & RSobj1.RThreshold
		PrintLine(FileNumber, strings)

		strings = StrSection & "RTSEnable]" & RSobj1.RTSEnable
		PrintLine(FileNumber, strings)

		strings = StrSection & "Baudrate]" & RSobj1.Baudrate
		PrintLine(FileNumber, strings)

		strings = StrSection & "Parity]" & RSobj1.Parity
		PrintLine(FileNumber, strings)

		strings = StrSection & "DataBit]" & RSobj1.DataBit
		PrintLine(FileNumber, strings)

		strings = StrSection & "StopBit]" & RSobj1.StopBit
		PrintLine(FileNumber, strings)

		PrintLine(FileNumber, strings)

		' A CRLF, CR or LF delimiter is written as its name so the setting stays on one line of
		' the file; any other delimiter is written as is.
		Select Case RSobj1.Delimiter
			Case vbCrLf
				strings = StrSection & "Delimiter]CRLF"
			Case vbCr
				strings = StrSection & "Delimiter]CR"
			Case vbLf
				strings = StrSection & "Delimiter]LF"
			Case Else
				strings = StrSection & "Delimiter]" & RSobj1.Delimiter
		End Select
		PrintLine(FileNumber, strings)

		strings = StrSection & "TimeOut]" & RSobj1.TimeOut
		PrintLine(FileNumber, strings)


		' Only the local reference is cleared; the RSobj array entry is left in place.
		RSobj1 = Nothing
		Exit Function

ErrorExit:
		WriteRS232CPara = False
		Exit Function

	End Function


	'**********************************************
	'2001/5/5 GPIB Para Out for INI file
	'   FileNumber  in    File Number
	'   CommNo      in    GPIB No
	'   Rcode       out   Return Value True:OK
	'**********************************************
	Public Function WriteGPIBPara(ByRef FileNumber As Short, ByRef CommNo As Short) As Boolean
		Dim strings As String
		Dim StrSection As String
		Dim GPobj1 As SGGPIB

		On Error GoTo ErrorExit
		' Uses the same success-unless-error pattern and line format as WriteRS232CPara under a
		' GPobj section, e.g. [GPobj,1,Address]5 for address 5 on port 1.
		WriteGPIBPara = True
		GPobj1 = GPobj(CommNo)

		StrSection = "[GPobj," & CommNo & ","

		strings = StrSection & "Address]" & GPobj1.Address
		PrintLine(FileNumber, strings)

		strings = StrSection & "Index]" & GPobj1.Index
		PrintLine(FileNumber, strings)

		strings = StrSection & "Address2]" & GPobj1.Address2
		PrintLine(FileNumber, strings)

		strings = StrSection & "TimeOut]" & GPobj1.TimeOut
		PrintLine(FileNumber, strings)

		strings = StrSection & "EOI]" & GPobj1.EOI
		PrintLine(FileNumber, strings)

		strings = StrSection & "EOS]" & GPobj1.EOS
		PrintLine(FileNumber, strings)

		' The delimiter is encoded as in WriteRS232CPara: CRLF, CR and LF by name, and anything
		' else as is.
		Select Case GPobj1.Delimiter
			Case vbCrLf
				strings = StrSection & "Delimiter]CRLF"
			Case vbCr
				strings = StrSection & "Delimiter]CR"
			Case vbLf
				strings = StrSection & "Delimiter]LF"
			Case Else
				strings = StrSection & "Delimiter]" & GPobj1.Delimiter
		End Select
		PrintLine(FileNumber, strings)

		strings = StrSection & "Descriptor]" & GPobj1.Descriptor
		PrintLine(FileNumber, strings)

		' Only the local reference is cleared; the GPobj array entry is left in place.
		GPobj1 = Nothing
		Exit Function

ErrorExit:
		WriteGPIBPara = False
		Exit Function

	End Function

End Class
