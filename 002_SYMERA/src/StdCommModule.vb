Option Strict Off
Option Explicit On

''' <summary>
''' Port objects shared by every device, and the controller rules the stage classes and forms
''' use. A port object is picked by interface and number: 1 = RSobj (COM 1..8), 2 = GPobj (GPIB
''' address 0..30), 3 = USBobj (USB ID 1..8).
''' </summary>
Module StdCommModule

	Public Const COM_EVENT As Integer = 1 'BindType: USB の通知をウィンドウイベントで受ける
	' Dev_State: 1 = port open (connected), 0 = not connected.
	Public Const C_COMM_CLOSE_STATE As Short = 0
	Public Const C_COMM_OPEN_STATE As Short = 1

	Public RSobj(8) As SGRS232C
	Public GPobj(30) As SGGPIB
	''' <summary>USBobj(0) is the driver connection (Driver_Connect); 1..8 are the USB IDs.</summary>
	Public USBobj(8) As sigma_usb32lib.USBClass

	''' <summary>True while a terminal window is open on that port, indexed like the port tables.</summary>
	Public RSTerm(8) As Boolean
	Public GPTerm(30) As Boolean
	Public USBTerm(8) As Boolean

	Public USB_Success_Flg As Boolean
	Public MainForm_hWnd As Integer
	Public BindType As Integer
	Public USBReadWait As Short = 20
	''' <summary>Pause in ms around each USB exchange; set from /STOPUSBnn.</summary>
	Public WAIT_USB_STOPLISTEN As Integer = 10

	'============================================================================
	'概要：通信部の初期化（全ポートを既定値で作り直す）
	'============================================================================
	Public Sub Init_Comm_Data()
		Dim i As Short
		' COM n talks through MainForm's SerialPortn.
		Dim Ports() As System.IO.Ports.SerialPort = {MainForm.SerialPort1, MainForm.SerialPort2, MainForm.SerialPort3, MainForm.SerialPort4, _
			MainForm.SerialPort5, MainForm.SerialPort6, MainForm.SerialPort7, MainForm.SerialPort8}

		For i = 1 To 8
			RSobj(i) = New SGRS232C
			RSobj(i).RSobj = Ports(i - 1)
			RSobj(i).CommPort = i
		Next i

		For i = 0 To 30
			GPobj(i) = New SGGPIB
			GPobj(i).Address = i
		Next i

		' The driver connection is kept, because USB_Success_Flg records that it was made.
		If USBobj(0) Is Nothing Then USBobj(0) = New sigma_usb32lib.USBClass
		For i = 1 To 8
			If USBobj(i) IsNot Nothing Then USBobj(i).SGIOClose()
			USBobj(i) = New sigma_usb32lib.USBClass
			USBobj(i).ID = i
		Next i
	End Sub

	'============================================================================
	'概要：通信状態の設定
	'   DevIF / DevNo : ポート（1=RS232C, 2=GPIB, 3=USB / 番号）
	'   State         : C_COMM_OPEN_STATE なら開く、それ以外は閉じる
	'   そのポートを使う登録機器の Dev_State に実際の状態を記録する
	'============================================================================
	Public Sub Set_Comm_State(ByVal DevIF As Short, ByVal DevNo As Short, ByVal State As Short)
		Dim IOobj As Object
		Dim i As Short
		Dim NewState As Short

		IOobj = Get_IOobj(DevIF, DevNo)
		If IOobj Is Nothing Then Exit Sub

		' A port that fails to open or close is recorded as it stands.
		On Error Resume Next
		If State = C_COMM_OPEN_STATE Then
			If IOobj.IO_Open_State = False Then
				If DevIF = 3 And USB_Success_Flg = False Then
					USB_Success_Flg = USBobj(0).Driver_Connect(MainForm_hWnd)
				End If
				If DevIF <> 3 Or USB_Success_Flg Then IOobj.SGIOOpen()
			End If
		ElseIf IOobj.IO_Open_State = True Then
			IOobj.SGIOClose()
		End If
		On Error GoTo 0

		If IOobj.IO_Open_State = True Then
			NewState = C_COMM_OPEN_STATE
		Else
			NewState = C_COMM_CLOSE_STATE
		End If
		For i = 1 To 32
			If DeviceList.Dev_IF(i) = DevIF And DeviceList.Dev_No(i) = DevNo Then
				DeviceList.Dev_State(i) = NewState
			End If
		Next i
	End Sub

	''' <summary>
	''' The port object for interface CommIF and number CommNo; Nothing for another interface.
	''' </summary>
	Public Function Get_IOobj(ByVal CommIF As Short, ByVal CommNo As Short) As Object
		Get_IOobj = Nothing
		If CommIF = 1 Then
			Get_IOobj = RSobj(CommNo)
		ElseIf CommIF = 2 Then
			Get_IOobj = GPobj(CommNo)
		ElseIf CommIF = 3 Then
			Get_IOobj = USBobj(CommNo)
		End If
	End Function

	''' <summary>
	''' BS-302GS (62..65) and BS-304GS (66..69): the MD-SASC-3D family, whose positions are in mm
	''' or μm and whose speed table takes only F and R.
	''' </summary>
	Public Function Check_Bio_Dev(ByVal MarkType As Short) As Boolean
		Check_Bio_Dev = (MarkType >= 62 And MarkType <= 69)
	End Function

	''' <summary>
	''' OMEC-2BF/2BG/4BF/4BG (50..53): ready is "N", and commands take an axis (or, for 52/53, a
	''' group) number.
	''' </summary>
	Public Function Check_OPT_Dev(ByVal MarkType As Short) As Boolean
		Check_OPT_Dev = (MarkType >= 50 And MarkType <= 53)
	End Function

	''' <summary>
	''' True when the axis works in plain pulses (no conversion): a pulse unit with an open sensor
	''' loop. False means the value is a distance (μm, nm, degree) converted with the pulse rate;
	''' on the types whose grid has the Open/Close row, Close (LsLev False) offers only distance
	''' units and is always converted.
	''' </summary>
	Public Function Check_PulseMicro(ByVal MarkType As Short, ByVal unit As String, ByVal LsLev As Boolean) As Boolean
		Select Case MarkType
			Case 10, 11, 12, 13, 14, 31, 32, 33, 34, 60, 61
				If LsLev = False Then
					Check_PulseMicro = False
					Exit Function
				End If
		End Select
		Check_PulseMicro = (unit = "パルス" Or unit = My.Resources.str194)
	End Function

	''' <summary>
	''' Distance to pulses: Value / PulseRate, not rounded (callers round where they need it). The
	''' division is done in Decimal, so 1.5 / 0.05 gives exactly 30. A zero rate leaves the value.
	''' </summary>
	Public Function Chg_Unit(ByVal Value As Double, ByVal PulseRate As Double) As Double
		If PulseRate = 0 Then
			Chg_Unit = Value
		Else
			Chg_Unit = CDbl(CDec(Value) / CDec(PulseRate))
		End If
	End Function

	''' <summary>
	''' Pulses to distance: Pulse * PulseRate, in Decimal so 3 * 0.1 shows as 0.3.
	''' </summary>
	Public Function Chg_Unit2(ByVal Pulse As Double, ByVal PulseRate As Double) As Double
		Chg_Unit2 = CDbl(CDec(Pulse) * CDec(PulseRate))
	End Function

	''' <summary>
	''' Bio stages count in 0.01 μm whatever their resolution; unit is "mm" or μm. Distance to
	''' counts: the distance is taken to whole resolution steps (PulseRate in μm), then given in
	''' 0.01 μm. Example: 1.5 mm on a 0.05 μm stage gives 150000.
	''' </summary>
	Public Function Chg_Unit_Bio(ByVal Value As Double, ByVal PulseRate As Double, ByVal unit As String) As Double
		Dim Micro As Decimal

		Micro = CDec(Value)
		If unit = "mm" Then Micro = Micro * 1000
		If PulseRate > 0 Then
			Micro = Decimal.Round(Micro / CDec(PulseRate), MidpointRounding.AwayFromZero) * CDec(PulseRate)
		End If
		Chg_Unit_Bio = CDbl(Micro * 100)
	End Function

	''' <summary>
	''' Bio counts (0.01 μm) to the axis unit: 99999995 gives 999.99995 in mm or 999999.95 in μm,
	''' the pitch limits DeviceControllerDialog checks for these stages.
	''' </summary>
	Public Function Chg_Unit2_Bio(ByVal Pulse As Double, ByVal PulseRate As Double, ByVal unit As String) As Double
		Dim Micro As Decimal

		Micro = CDec(Pulse) / 100
		If unit = "mm" Then Micro = Micro / 1000
		Chg_Unit2_Bio = CDbl(Micro)
	End Function

	''' <summary>
	''' One number out of a speed preset, as EnvControllerClass.Set_Data writes them: Group 1 is one
	''' set "S50F100R10"; Group 2 is a range digit and two sets "2S200F500R50S200F500R50". Kind
	''' "S", "F" or "R" picks the value and Part the set (1 or 2). Missing gives 0.
	''' </summary>
	Public Function Div_Speed(ByVal SpeedPreset As String, ByVal Kind As String, ByVal Group As Short, ByVal Part As Short) As Integer
		Dim Pos As Integer
		Dim i As Short

		Div_Speed = 0
		If Part < 1 Or Part > Group Then Exit Function
		Pos = 0
		For i = 1 To Part
			Pos = InStr(Pos + 1, SpeedPreset, Kind, CompareMethod.Binary)
			If Pos = 0 Then Exit Function
		Next i
		Div_Speed = CInt(Val(Mid(SpeedPreset, Pos + 1)))
	End Function

	''' <summary>
	''' MINI-5D speed range: 1 for speeds 1 to 125, 2 for the 2000 to 8000 band (the bands the
	''' controller dialog allows).
	''' </summary>
	Public Function Get_MINI5D_Range(ByVal Preset As Short) As Short
		If Preset >= 1 And Preset <= 125 Then
			Get_MINI5D_Range = 1
		Else
			Get_MINI5D_Range = 2
		End If
	End Function

End Module
