Option Strict Off
Option Explicit On

Module StdModule

	'============================================================================
	'機種コード（DeviceList.Dev_Mark と SGobj().MarkType の値）
	' The codes are those of DeviceSetDialog: the list of ComboDev and the classes OKButton_Click
	' creates for them. Several names stand for one code, because the files use more than one
	' naming.
	'============================================================================
	Public Const SG1 As Short = 1 'CSG-522R
	Public Const SG2 As Short = 2 'CSG-532R
	Public Const SG3 As Short = 3 'SHOT-602/GSC-02/CSG-602R
	Public Const SG4 As Short = 4 'MINI-5D
	Public Const MK1 As Short = 5 'SHOT/MARK-102
	Public Const MK2 As Short = 6 'SHOT/MARK-202
	Public Const MK3 As Short = 7 'SHOT/MARK-202AM
	Public Const MK4 As Short = 24 'MARK-204
	Public Const MK9 As Short = 9 'MARK-204AM
	Public Const MK10 As Short = 10 'SHOT/MARK-204MS
	Public Const MK11 As Short = 11 'MARK-204AMMS
	Public Const MK5 As Short = 12 'MARK-503
	Public Const MK6 As Short = 13 'MARK-501
	Public Const MK7 As Short = 14 'MARK-502
	Public Const MK8 As Short = 15 'PAT-001/GSC-01
	Public Const PM1 As Short = 50 'OMEC-2BF
	Public Const PM2 As Short = 51 'OMEC-2BG
	Public Const PM3 As Short = 52 'OMEC-4BF
	Public Const PM4 As Short = 53 'OMEC-4BG
	Public Const PM11 As Short = 31 'FINE-501
	Public Const PM12 As Short = 32 'FINE-502
	Public Const PM13 As Short = 33 'FINE-503
	Public Const PM14 As Short = 34 'FINE-01/01Gamma
	Public Const SS1 As Short = 60 'SHOT-302GS
	Public Const SS2 As Short = 61 'SHOT-304GS
	Public Const BS301 As Short = 62 'BS-302GS(0.01)
	Public Const BS302 As Short = 63 'BS-302GS(0.02)
	Public Const BS303 As Short = 64 'BS-302GS(0.05)
	Public Const BS304 As Short = 65 'BS-302GS(0.1)
	Public Const BS401 As Short = 66 'BS-304GS(0.01)
	Public Const BS402 As Short = 67 'BS-304GS(0.02)
	Public Const BS403 As Short = 68 'BS-304GS(0.05)
	Public Const BS404 As Short = 69 'BS-304GS(0.1)
	Public Const PK1 As Short = 70 'FENDETRO-ID-02
	Public Const FA1 As Short = 71 'SHOT-702
	Public Const FB1 As Short = 72 'GIP-101

	' MarkType of a SHOT/MARK-102 object: 5 with AnsMode on, 40 (MINI-5P protocol) with it off.
	Public Const Mark101 As Short = 5
	Public Const Mark303 As Short = 40
	Public Const CK100_MAX_MES_NUM As Short = 5
	Public Const CK102_MAX_MES_NUM As Short = 40

	Public Const CSG500_R As Short = 1
	Public Const CSG500_R_P As Short = 2
	Public Const CSG600_R As Short = 3
	Public Const MINI_5D As Short = 4
	Public Const M_102 As Short = 5
	Public Const M_Mark_102 As Short = 5
	Public Const M_202_BS100_GS As Short = 6
	Public Const M_202_BSxx0_GS As Short = 7
	Public Const M_204_BS100_GPIB As Short = 24
	Public Const M_204_BS100_USB As Short = 9
	Public Const M_204_BS100_LAN As Short = 10
	Public Const M_204_BSxx2_GS As Short = 11
	Public Const M_503_BS130_GS As Short = 12
	Public Const M_501_BS100_GP20 As Short = 13
	Public Const M_502_BS100_GS As Short = 14
	Public Const PF_PAT_001 As Short = 15
	Public Const OMEC_GP20 As Short = 50
	Public Const OMEC_GP20_NKOMA As Short = 51
	Public Const OMEC_EX32 As Short = 52
	Public Const OMEC_EX32_NKOMA As Short = 53
	Public Const M_FINE_501_BS100_GP20 As Short = 31
	Public Const M_FINE_502_BS100_GS As Short = 32
	Public Const M_FINE_503_BS100_LAN As Short = 33
	Public Const M_FINE_501_BS100_LAN As Short = 34
	Public Const M_SHOT_302GS_BS100_GS As Short = 60
	Public Const M_SHOT_304GS_BS100_GS As Short = 61
	Public Const M_BS302GS As Short = 62
	Public Const M_BS304GS As Short = 66

	'============================================================================
	'機器の種類（DeviceList.Dev_kind）1:コントローラ 2:計測器 3:制御器
	'============================================================================
	Public Const CONTROLLER As Short = 1
	Public Const MEAS_INSTRUMENT As Short = 2
	Public Const CONTROL_DEVICE As Short = 3
	Public Const DEV_CONT As Short = 1
	Public Const DEV_KEISOKU As Short = 2
	Public Const DEV_SEIGYO As Short = 3
	Public Const DEV_KIND1 As Short = 1

	'============================================================================
	'インターフェース（DeviceList.Dev_IF）1:RS-232C 2:GPIB 3:USB
	'============================================================================
	Public Const COM As Short = 1
	Public Const GPIB As Short = 2
	Public Const USB As Short = 3
	Public Const GP_IB As Short = 2
	''' <summary>
	''' LAN is not an interface of this program, so no device has this value.
	''' </summary>
	Public Const GP_LAN As Short = 4
	Public Const GPIB_IF1 As Short = 1
	Public Const GPIB_IF2 As Short = 2
	Public Const USB_IF3 As Short = 3

	Public Enum DIF
		RS232C = 1
		GP_IB = 2
		USB = 3
	End Enum

	''' <summary>
	''' DeviceList.Dev_State: 1 = connected.
	''' </summary>
	Public Enum DCOM
		SET_OK = 1
	End Enum

	'============================================================================
	'MarkCtl(環境, n) の n：0〜3 が 1〜4 軸、4・5 が 2 軸ずつの組
	'============================================================================
	Public Const MK1_X_AXISNO As Short = 0
	Public Const MK1_Z_AXISNO As Short = 3
	Public Const MK1_X2_AXISNO As Short = 4
	Public Const MK1_UC_AXISNO As Short = 5
	Public Const SG_MAXLINE As Short = 6
	Public Const GP20_AxisIch As Short = 0
	Public Const GP20_AxisAzimuth As Short = 3

	' OptSave の番号：0 出力しない、1 Text、2 Excel
	Public Const NO_SAVE_FILE As Short = 0
	Public Const SAVE_CSV_FILE As Short = 1
	Public Const SAVE_EXCEL_FILE As Short = 2
	' Plan.type：PLAN_EXCEL / PLAN_STEP と同じ値
	Public Const TYPE_OK_NG As Short = 1
	Public Const TYPE_MARKING As Short = 2

	''' <summary>
	''' The VB6 colour constant (BGR), for DrawPoint.
	''' </summary>
	Public Const vbCyan As Integer = &HFFFF00

	'============================================================================
	'実行手順・マーク表
	'============================================================================
	''' <summary>
	''' One run place (1 start, 2 measure, 3 end). Exe_Tbl holds device list numbers and
	''' Exe_Wait the interval in 100 ms, both in slots 1 to Exe_Cnt of 1 to 32.
	''' </summary>
	Public Structure EXE_PROC
		Dim Exe_Cnt As Short
		Dim Exe_Tbl() As Short
		Dim Exe_Wait() As Short
	End Structure

	''' <summary>
	''' Controllers of the measure place, slots 1 to Mark_Cnt of 1 to 32.
	''' </summary>
	Public Structure EXE_MARK
		Dim Mark_Cnt As Short
		Dim Mark_Stat() As Boolean
		Dim Mark_Tbl() As Short
	End Structure

	'============================================================================
	'共通データ
	'============================================================================
	Public DeviceList As New DeviceListClass
	Public EnvController As New EnvControllerClass
	Public EnvKeisoku As New EnvKeisokuClass
	Public EnvSeigyo As New EnvSeigyoClass
	Public GraphicAxisCtl As New GraphicAxisCtlClass
	Public ExeProc(3) As EXE_PROC
	Public ExeMark As EXE_MARK
	''' <summary>
	''' Controller command object per environment number 1 to 32.
	''' </summary>
	Public SGobj(32) As Object
	''' <summary>
	''' Axis objects per environment number 1 to 32, index 0 to SG_MAXLINE - 1.
	''' </summary>
	Public MarkCtl(32, SG_MAXLINE - 1) As AxisCtlClass
	''' <summary>
	''' A stage window is open, per device list number 1 to 32.
	''' </summary>
	Public SGForm(32) As Boolean

	Public Langage As Boolean
	Public PrgTitle As String
	Public ProtectFlg As Boolean
	Public ProtectDialogReturn As Boolean
	Public SHOT3xxBioFlg As Boolean
	Public AutoRunFlg As Boolean
	Public HighSpeedFlg As Boolean
	Public TerminalEndFlg As Boolean

	Public EMSCurPath As String
	Public EMSFile As String
	Public SGDCurPath As String
	Public SGDFile As String

	Public KeisokuType As Short
	Public Mes_Mode As Short
	Public Mes_Cnt As Short
	Public Mes_MarkLink As Boolean
	Public OutputFormat As Short
	Public OutputFile As String

	Public Excel_Close As Boolean
	Public Excel_CloseMsg As Boolean
	Public ExcelDisplayMode As Short
	Public Text_SEPARATOR As String
	Public Text_SpaceNum As Short
	Public Time_Write As Boolean
	Public Return_Org As Boolean
	Public Auto_Test As Boolean

	Public Time_Start As Double
	Public Time_Total As Double
	Public ProgramMeasIO_TmMsg As Boolean
	Public MeasStartTime As Date
	Public MeasStopTime As Date
	Public MeasDiffTime As TimeSpan

	Public xlApp As Object
	Public ExlCreated As Boolean
	Public ExcelFileName As String
	Public DispBookName As String
	Public DispSheetCnt As Short
	Public DispSheetNoT() As Short
	Public ResultTCnt As Short
	Public FixedColT() As String
	Public FixedColTCnt As Short
	Public Comment As String

	'============================================================================
	'概要：測定管理メモリの初期化（実行手順・マーク表・軸制御オブジェクト）
	'============================================================================
	Public Sub Init_Data()
		Dim i, j As Short

		For i = 0 To 3
			ReDim ExeProc(i).Exe_Tbl(32)
			ReDim ExeProc(i).Exe_Wait(32)
			ExeProc(i).Exe_Cnt = 0
		Next i
		ReDim ExeMark.Mark_Tbl(32)
		ReDim ExeMark.Mark_Stat(32)
		ExeMark.Mark_Cnt = 0

		' The VB6 table was declared As New, so every slot held an object before it was set (the
		' device file load sets the axes of a slot without creating them).
		For i = 0 To 32
			For j = 0 To SG_MAXLINE - 1
				MarkCtl(i, j) = New AxisCtlClass
			Next j
		Next i
	End Sub

	''' <summary>
	''' Removes slot ExeType of run place Index and closes the gap. Index 0 empties all three
	''' places.
	''' </summary>
	Public Sub Set_ExeProc(ByVal Index As Short, ByVal ExeType As Short)
		Dim i As Short

		If Index = 0 Then
			For i = 1 To 3
				ExeProc(i).Exe_Cnt = 0
				System.Array.Clear(ExeProc(i).Exe_Tbl, 0, 33)
				System.Array.Clear(ExeProc(i).Exe_Wait, 0, 33)
			Next i
			Exit Sub
		End If

		With ExeProc(Index)
			If ExeType < 1 Or ExeType > .Exe_Cnt Then Exit Sub
			For i = ExeType To .Exe_Cnt - 1
				.Exe_Tbl(i) = .Exe_Tbl(i + 1)
				.Exe_Wait(i) = .Exe_Wait(i + 1)
			Next i
			.Exe_Tbl(.Exe_Cnt) = 0
			.Exe_Wait(.Exe_Cnt) = 0
			.Exe_Cnt = .Exe_Cnt - 1
		End With
	End Sub

	''' <summary>
	''' Removes slot Index of the mark table and closes the gap; the freed slots get status Flag.
	''' Index 0 empties the table.
	''' </summary>
	Public Sub Set_ExeMark(ByVal Index As Short, ByVal Flag As Boolean)
		Dim i As Short

		With ExeMark
			If Index = 0 Then
				For i = 1 To 32
					.Mark_Tbl(i) = 0
					.Mark_Stat(i) = Flag
				Next i
				.Mark_Cnt = 0
				Exit Sub
			End If

			If Index < 1 Or Index > .Mark_Cnt Then Exit Sub
			For i = Index To .Mark_Cnt - 1
				.Mark_Tbl(i) = .Mark_Tbl(i + 1)
				.Mark_Stat(i) = .Mark_Stat(i + 1)
			Next i
			.Mark_Tbl(.Mark_Cnt) = 0
			.Mark_Stat(.Mark_Cnt) = Flag
			.Mark_Cnt = .Mark_Cnt - 1
		End With
	End Sub

	''' <summary>
	''' Device DevNo leaves the device list and the rows after it move up one (Del_DevList), so
	''' the run and mark tables drop DevNo and renumber the devices after it.
	''' </summary>
	Public Sub Update_ExeTbl(ByVal DevNo As Short)
		Dim i, j As Short

		For i = 1 To 3
			For j = ExeProc(i).Exe_Cnt To 1 Step -1
				If ExeProc(i).Exe_Tbl(j) = DevNo Then
					Set_ExeProc(i, j)
				ElseIf ExeProc(i).Exe_Tbl(j) > DevNo Then
					ExeProc(i).Exe_Tbl(j) = ExeProc(i).Exe_Tbl(j) - 1
				End If
			Next j
		Next i

		For j = ExeMark.Mark_Cnt To 1 Step -1
			If ExeMark.Mark_Tbl(j) = DevNo Then
				Set_ExeMark(j, False)
			ElseIf ExeMark.Mark_Tbl(j) > DevNo Then
				ExeMark.Mark_Tbl(j) = ExeMark.Mark_Tbl(j) - 1
			End If
		Next j
	End Sub

	''' <summary>
	''' First slot from 1 up whose value is 0, or 0 when every slot is taken.
	''' </summary>
	Public Function Get_ListNo(ByRef List() As Short) As Short
		Dim i As Short

		Get_ListNo = 0
		For i = 1 To UBound(List)
			If List(i) = 0 Then
				Get_ListNo = i
				Exit Function
			End If
		Next i
	End Function

	''' <summary>
	''' True while a stage control window is open.
	''' </summary>
	Public Function Check_Form() As Boolean
		Dim i As Short

		Check_Form = False
		For i = 1 To 32
			If SGForm(i) Then
				Check_Form = True
				Exit Function
			End If
		Next i
	End Function

	''' <summary>
	''' True while a terminal window is open on any port.
	''' </summary>
	Public Function Check_Term() As Boolean
		Dim i As Short

		Check_Term = False
		For i = 0 To UBound(RSTerm)
			If RSTerm(i) Then Check_Term = True
		Next i
		For i = 0 To UBound(GPTerm)
			If GPTerm(i) Then Check_Term = True
		Next i
		For i = 0 To UBound(USBTerm)
			If USBTerm(i) Then Check_Term = True
		Next i
	End Function

	''' <summary>
	''' True when every device of the run list (places 1 to 3) is connected.
	''' </summary>
	Public Function Check_Exe_Comm() As Boolean
		Dim i, j As Short

		Check_Exe_Comm = True
		For i = 1 To 3
			For j = 1 To ExeProc(i).Exe_Cnt
				If DeviceList.Dev_State(ExeProc(i).Exe_Tbl(j)) <> DCOM.SET_OK Then
					Check_Exe_Comm = False
					Exit Function
				End If
			Next j
		Next i
	End Function

	''' <summary>
	''' True when Limit seconds have passed since StartTime (VB.Timer) on day StartDate. Timer
	''' restarts at midnight, so whole days since StartDate are added.
	''' </summary>
	Public Function Check_Timer(ByVal StartDate As Object, ByVal StartTime As Single, ByVal Limit As Single) As Boolean
		Dim Elapsed As Double

		Elapsed = DateDiff(DateInterval.Day, CDate(StartDate), Today) * 86400.0# + VB.Timer - StartTime
		Check_Timer = (Elapsed >= Limit)
	End Function

	''' <summary>
	''' Field Index (from 1) of ReadStr split at Sep, or "" when there is no such field.
	''' </summary>
	Public Function Get_DivData(ByVal ReadStr As String, ByVal Index As Short, ByVal Sep As String) As String
		Dim Fields() As String

		Get_DivData = ""
		Fields = Split(ReadStr, Sep)
		If Index >= 1 And Index <= UBound(Fields) + 1 Then
			Get_DivData = Fields(Index - 1)
		End If
	End Function

	'============================================================================
	'概要：動作設定画面の表示（機器の種類ごとの設定ダイアログ）
	' DevNo : デバイスリスト番号
	' Flag  : True = 実行リストから（Place 実行場所 1〜3、Slot その中の番号のインターバルも設定）
	'============================================================================
	Public Sub Dsp_SetEnv(ByVal DevNo As Short, ByVal Flag As Boolean, ByVal Place As Short, ByVal Slot As Short)
		Dim EnvNo As Short
		Dim i As Short

		EnvNo = DeviceList.Dev_Env(DevNo)

		Select Case DeviceList.Dev_kind(DevNo)
			Case DEV_CONT
				Dim CtlDlg As New DeviceControllerDialog
				With EnvController
					CtlDlg.EnvNum = EnvNo
					' Set_Data stores the model chosen in DeviceSetDialog here before its OK.
					CtlDlg.MarkType = .ControllerType(EnvNo)
					For i = 1 To 4
						CtlDlg.Connect(i) = .Connect(EnvNo, i)
						CtlDlg.AxisName(i) = .AxisName(EnvNo, i)
						CtlDlg.MaxSpeed(i) = .MaxSpeed(EnvNo, i)
						CtlDlg.MinSpeed(i) = .MinSpeed(EnvNo, i)
						CtlDlg.RateSpeed(i) = .RateSpeed(EnvNo, i)
						CtlDlg.Range(i) = .Range(EnvNo, i)
						CtlDlg.PulseRate(i) = .PulseRate(EnvNo, i)
						CtlDlg.unit(i) = .unit(EnvNo, i)
						CtlDlg.Speed1(i) = .Speed1(EnvNo, i)
						CtlDlg.Speed2(i) = .Speed2(EnvNo, i)
						CtlDlg.Speed3(i) = .Speed3(EnvNo, i)
						CtlDlg.Speed4(i) = .Speed4(EnvNo, i)
						CtlDlg.RevDiv(i) = .RevDiv(EnvNo, i)
						CtlDlg.Resolution(i) = .Resolution(EnvNo, i)
						CtlDlg.LsLev(i) = .LsLev(EnvNo, i)
						CtlDlg.RevOrigin(i) = .RevOrigin(EnvNo, i)
						CtlDlg.Pitch(i) = .Pitch(EnvNo, i)
						CtlDlg.Dist(i) = .Dist(EnvNo, i)
						CtlDlg.Turn(i) = .Turn(EnvNo, i)
						CtlDlg.SetPos(i) = .SetPos(EnvNo, i)
						CtlDlg.Sync(i) = .Sync(EnvNo, i)
					Next i
					CtlDlg.StopTimeOut = .StopTimeOut(EnvNo)
					CtlDlg.CmdTimeOut = .CmdTimeOut(EnvNo)
					CtlDlg.AnsMode = .AnsMode(EnvNo)
					CtlDlg.Trigger = .Trigger(EnvNo)
					CtlDlg.IOsign = .IOsign(EnvNo)
					CtlDlg.IOmode = .IOmode(EnvNo)
					CtlDlg.MSHosei = .Hosei(EnvNo)
					CtlDlg.Hokan = .Hokan(EnvNo)
					CtlDlg.Interval_Enable = Flag
					If Flag Then CtlDlg.Interval = ExeProc(Place).Exe_Wait(Slot)

					CtlDlg.ShowDialog()

					' The graphic settings and the screen type are written by the dialog itself.
					If CtlDlg.Answer Then
						For i = 1 To 4
							.Connect(EnvNo, i) = CtlDlg.Connect(i)
							.AxisName(EnvNo, i) = CtlDlg.AxisName(i)
							.MaxSpeed(EnvNo, i) = CtlDlg.MaxSpeed(i)
							.MinSpeed(EnvNo, i) = CtlDlg.MinSpeed(i)
							.RateSpeed(EnvNo, i) = CtlDlg.RateSpeed(i)
							.Range(EnvNo, i) = CtlDlg.Range(i)
							.PulseRate(EnvNo, i) = CtlDlg.PulseRate(i)
							.unit(EnvNo, i) = CtlDlg.unit(i)
							.Speed1(EnvNo, i) = CtlDlg.Speed1(i)
							.Speed2(EnvNo, i) = CtlDlg.Speed2(i)
							.Speed3(EnvNo, i) = CtlDlg.Speed3(i)
							.Speed4(EnvNo, i) = CtlDlg.Speed4(i)
							.RevDiv(EnvNo, i) = CtlDlg.RevDiv(i)
							.Resolution(EnvNo, i) = CtlDlg.Resolution(i)
							.LsLev(EnvNo, i) = CtlDlg.LsLev(i)
							.RevOrigin(EnvNo, i) = CtlDlg.RevOrigin(i)
							.Pitch(EnvNo, i) = CtlDlg.Pitch(i)
							.Dist(EnvNo, i) = CtlDlg.Dist(i)
							.Turn(EnvNo, i) = CtlDlg.Turn(i)
							.SetPos(EnvNo, i) = CtlDlg.SetPos(i)
							.Sync(EnvNo, i) = CtlDlg.Sync(i)
							' Point count as Set_Data derives it from the new Dist and Pitch.
							If .Pitch(EnvNo, i) <> 0.0# Then
								.ExePoint(EnvNo, i) = CInt(Math.Abs(CDbl(CDec(.Dist(EnvNo, i)) / CDec(.Pitch(EnvNo, i)))))
							Else
								.ExePoint(EnvNo, i) = 0
							End If
						Next i
						.StopTimeOut(EnvNo) = CtlDlg.StopTimeOut
						.CmdTimeOut(EnvNo) = CtlDlg.CmdTimeOut
						.AnsMode(EnvNo) = CtlDlg.AnsMode
						.Trigger(EnvNo) = CtlDlg.Trigger
						.IOsign(EnvNo) = CtlDlg.IOsign
						.IOmode(EnvNo) = CtlDlg.IOmode
						.Hosei(EnvNo) = CtlDlg.MSHosei
						.Hokan(EnvNo) = CtlDlg.Hokan
						If Flag Then ExeProc(Place).Exe_Wait(Slot) = CtlDlg.Interval
					End If
				End With

			Case DEV_KEISOKU
				Dim KeiDlg As New DeviceKeisokuDialog
				With EnvKeisoku
					KeiDlg.Wrt_Str = .Wrt_Str(EnvNo)
					KeiDlg.Red_Str = .Red_Str(EnvNo)
					KeiDlg.Read_Wait = .Read_Wait(EnvNo)
					KeiDlg.Data_Div = .Data_Div(EnvNo)
					KeiDlg.Sep_Str = .Sep_Str(EnvNo)
					KeiDlg.Edit_Enable = .Edit_Enable(EnvNo)
					KeiDlg.Edit_Start = .Edit_Start(EnvNo)
					KeiDlg.Edit_Length = .Edit_Length(EnvNo)
					KeiDlg.Retry_Num = .Retry_Num(EnvNo)
					KeiDlg.Retry_Interval = .Retry_Interval(EnvNo)
					KeiDlg.Dummy_Num = .Dummy_Num(EnvNo)
					KeiDlg.Interval_Enable = Flag
					If Flag Then KeiDlg.Interval = ExeProc(Place).Exe_Wait(Slot)

					KeiDlg.ShowDialog()

					If KeiDlg.Answer Then
						.Wrt_Str(EnvNo) = KeiDlg.Wrt_Str
						.Red_Str(EnvNo) = KeiDlg.Red_Str
						.Read_Wait(EnvNo) = KeiDlg.Read_Wait
						.Data_Div(EnvNo) = KeiDlg.Data_Div
						.Sep_Str(EnvNo) = KeiDlg.Sep_Str
						.Edit_Enable(EnvNo) = KeiDlg.Edit_Enable
						.Edit_Start(EnvNo) = KeiDlg.Edit_Start
						.Edit_Length(EnvNo) = KeiDlg.Edit_Length
						.Retry_Num(EnvNo) = KeiDlg.Retry_Num
						.Retry_Interval(EnvNo) = KeiDlg.Retry_Interval
						.Dummy_Num(EnvNo) = KeiDlg.Dummy_Num
						If Flag Then ExeProc(Place).Exe_Wait(Slot) = KeiDlg.Interval
					End If
				End With

			Case DEV_SEIGYO
				Dim SeiDlg As New DeviceSeigyoDialog
				With EnvSeigyo
					SeiDlg.Wrt_Str = .Wrt_Str(EnvNo)
					SeiDlg.Red_Str = .Red_Str(EnvNo)
					SeiDlg.Wait_Time = .Wait_Time(EnvNo)
					SeiDlg.Interval_Enable = Flag
					If Flag Then SeiDlg.Interval = ExeProc(Place).Exe_Wait(Slot)

					SeiDlg.ShowDialog()

					If SeiDlg.Answer Then
						.Wrt_Str(EnvNo) = SeiDlg.Wrt_Str
						.Red_Str(EnvNo) = SeiDlg.Red_Str
						.Wait_Time(EnvNo) = SeiDlg.Wait_Time
						If Flag Then ExeProc(Place).Exe_Wait(Slot) = SeiDlg.Interval
					End If
				End With
		End Select
	End Sub

End Module
