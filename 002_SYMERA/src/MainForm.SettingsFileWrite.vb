' Saves the form's current configuration to a plain text file, one setting per line. WriteSetFile
' first scans the 32 device slots to find which serial, GPIB and USB channel numbers are in use by
' a registered device. It then writes, in a fixed order, a program header, a block per used
' channel, device blocks, measurement, control and controller environments, the execution and mark
' tables, output and plan options, and graphic axis settings. Each block opens with a bracketed
' tag and its index, and its fields follow on lines beginning with "--[Name]". Any runtime error
' goes to a handler that shows a message box and closes the file number.
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	
	' 【機能】   指定ファイルへの設定書き込み
	' 【シンタックス】   Private Sub WriteSetFile(ByRef filename As String)

	Private Sub WriteSetFile(ByRef filename As String)
		
		Dim s As String
		Dim f, i, j As Short
		Dim devcnt() As String
		
		' Per-channel "in use" flags filled by the scan below; with VB upper bounds these allow
		' indices 0 to 8, 0 to 30 and 0 to 8, while the write loops read serial and USB from 1 and
		' GPIB from 0.
		Dim RS_flag(8) As Boolean
		Dim GP_flag(30) As Boolean
		Dim USB_flag(8) As Boolean
		
		' From here any runtime error, including a failure to open the file, jumps to ErrorHandler
		' and nothing further is written.
		On Error GoTo ErrorHandler
		
		' A channel is marked only when its device slot is active and has a non-negative Dev_No;
		' Dev_IF 1, 2 and 3 choose the serial, GPIB and USB flags, and any other value marks
		' nothing. For example, slot 5 with Dev_IF 2 and Dev_No 12 sets GP_flag(12), so one
		' [GPIB]12 block is written. Two devices on the same channel set the same flag, so that
		' channel's block appears once.
		For i = 1 To 32 'デバイス情報
		    If DeviceList.Dev_Flg(i) = True Then
		        If DeviceList.Dev_No(i) >= 0 Then
		            j = DeviceList.Dev_No(i)
		            Select Case DeviceList.Dev_IF(i)
		                Case 1
		                    RS_flag(j) = True
		                Case 2
		                    GP_flag(j) = True
		                Case 3
		                    USB_flag(j) = True
		            End Select
		        End If
		    End If
		Next i
		
		' FreeFile returns an unused file number; Output mode creates the file or replaces its
		' existing contents.
		f = FreeFile
		FileOpen(f, filename, OpenMode.Output)
		
		' The header line comes first, ahead of every channel and device block.
		s = "[Program]" & My.Application.Info.Title & "(Ver.6.0.6)"
		PrintLine(f, s)
		' One [RS232C]n block per flagged serial channel; CStr turns Booleans into True or False
		' and numbers into their text form.
		For i = 1 To 8
		    If RS_flag(i) = True Then
		        s = "[RS232C]" & CStr(i)
		        PrintLine(f, s)
		        s = "--[ComPort]" & CStr(RSobj(i).CommPort)
		        PrintLine(f, s)
		        s = "--[DTREnable]" & CStr(RSobj(i).DTREnable)
		        PrintLine(f, s)
		        s = "--[EOFEnable]" & CStr(RSobj(i).EOFEnable)
		        PrintLine(f, s)
		        s = "--[Handshaking]" & CStr(RSobj(i).Handshaking)
		        PrintLine(f, s)
		        s = "--[InBufferSize]" & CStr(RSobj(i).InBufferSize)
		        PrintLine(f, s)
		        s = "--[InputMode]" & CStr(RSobj(i).IO_InputMode)
		        PrintLine(f, s)
		        s = "--[NullDiscard]" & CStr(RSobj(i).NullDiscard)
		        PrintLine(f, s)
		        s = "--[OutBufferSize]" & CStr(RSobj(i).OutBufferSize)
		        PrintLine(f, s)
		        s = "--[ParityReplace]" & CStr(RSobj(i).ParityReplace)
		        PrintLine(f, s)
		        s = "--[RThreshold]" & CStr(RSobj(i).RThreshold)
		        PrintLine(f, s)
		        ' This line holds the fixed text True and does not read RTSEnable from RSobj(i).
		        s = "--[RTSEnable]" & "True"
		        PrintLine(f, s)
		        s = "--[Baudrate]" & CStr(RSobj(i).Baudrate)
		        PrintLine(f, s)
		        s = "--[Parity]" & CStr(RSobj(i).Parity)
		        PrintLine(f, s)
		        s = "--[DataBit]" & CStr(RSobj(i).DataBit)
		        PrintLine(f, s)
		        s = "--[StopBit]" & CStr(RSobj(i).StopBit)
		        PrintLine(f, s)
		        ' The delimiter string is saved as a name, so "--[Delimiter]CRLF" stands for a
		        ' carriage return plus line feed; an empty delimiter leaves nothing after the tag.
		        Select Case RSobj(i).Delimiter
		            Case vbCrLf
		                s = "--[Delimiter]" & "CRLF"
		            Case vbCr
		                s = "--[Delimiter]" & "CR"
		            Case vbLf
		                s = "--[Delimiter]" & "LF"
		            Case ""
		                s = "--[Delimiter]"
		        End Select
		        PrintLine(f, s)
		        s = "--[TimeOut]" & CStr(RSobj(i).TimeOut)
		        PrintLine(f, s)
		    End If
		Next i
		' GPIB channels run from 0 to 30, so channel 0 gets a block here, unlike the serial and
		' USB loops, which start at 1.
		For i = 0 To 30
		    If GP_flag(i) = True Then
		        s = "[GPIB]" & CStr(i)
		        PrintLine(f, s)
		        s = "--[Address]" & CStr(GPobj(i).Address)
		        PrintLine(f, s)
		        s = "--[Index]" & CStr(GPobj(i).Index)
		        PrintLine(f, s)
		        s = "--[Address2]" & CStr(GPobj(i).Address2)
		        PrintLine(f, s)
		        s = "--[TimeOut]" & CStr(GPobj(i).TimeOut)
		        PrintLine(f, s)
		        s = "--[EOI]" & CStr(GPobj(i).EOI)
		        PrintLine(f, s)
		        s = "--[EOS]" & CStr(GPobj(i).EOS)
		        PrintLine(f, s)
		        ' The same delimiter naming as the serial blocks, so one reader rule can decode
		        ' all three interfaces.
		        Select Case GPobj(i).Delimiter
		            Case vbCrLf
		                s = "--[Delimiter]" & "CRLF"
		            Case vbCr
		                s = "--[Delimiter]" & "CR"
		            Case vbLf
		                s = "--[Delimiter]" & "LF"
		            Case ""
		                s = "--[Delimiter]" & ""
		        End Select
		        PrintLine(f, s)
		        s = "--[Descriptor]" & CStr(GPobj(i).Descriptor)
		        PrintLine(f, s)
		    End If
		Next i

		' One [USB]n block per flagged USB channel, holding only the ID, the timeout and the named
		' delimiter.
		For i = 1 To 8
		    If USB_flag(i) = True Then
		        s = "[USB]" & CStr(i)
		        PrintLine(f, s)
		        s = "--[ID]" & CStr(USBobj(i).ID)
		        PrintLine(f, s)
		        s = "--[TimeOut]" & CStr(USBobj(i).TimeOut)
		        PrintLine(f, s)
		        Select Case USBobj(i).Delimiter
		            Case vbCrLf
		                s = "--[Delimiter]" & "CRLF"
		            Case vbCr
		                s = "--[Delimiter]" & "CR"
		            Case vbLf
		                s = "--[Delimiter]" & "LF"
		            Case ""
		                s = "--[Delimiter]" & ""
		        End Select
		        PrintLine(f, s)
		    End If
		Next i


		' Device blocks depend only on Dev_Flg, so a device with a negative Dev_No is still saved
		' here even though it marked no channel above. The name is appended as it stands, without
		' CStr.
		For i = 1 To 32
		    If DeviceList.Dev_Flg(i) = True Then
		        s = "[Device]" & CStr(i)
		        PrintLine(f, s)
		        s = "--[Dev_kind]" & CStr(DeviceList.Dev_kind(i))
		        PrintLine(f, s)
		        s = "--[Dev_Mark]" & CStr(DeviceList.Dev_Mark(i))
		        PrintLine(f, s)
		        s = "--[Dev_Name]" & DeviceList.Dev_Name(i)
		        PrintLine(f, s)
		        s = "--[Dev_IF]" & CStr(DeviceList.Dev_IF(i))
		        PrintLine(f, s)
		        s = "--[Dev_No]" & CStr(DeviceList.Dev_No(i))
		        PrintLine(f, s)
		        s = "--[Dev_State]" & CStr(DeviceList.Dev_State(i))
		        PrintLine(f, s)
		        s = "--[Dev_Env]" & CStr(DeviceList.Dev_Env(i))
		        PrintLine(f, s)
		    End If
		Next i

		' Measurement environments are saved for each slot whose Env_Flg is set. Their separator
		' string and read wait are written later, in [Keisoku2] and [Keisoku3] passes with the
		' same test, so a reader has to merge all three by slot index.
		For i = 1 To 32
		    If EnvKeisoku.Env_Flg(i) = True Then
		        s = "[Keisoku]" & CStr(i)
		        PrintLine(f, s)
		        s = "--[Wrt_Str]" & EnvKeisoku.Wrt_Str(i)
		        PrintLine(f, s)
		        s = "--[Red_Str]" & EnvKeisoku.Red_Str(i)
		        PrintLine(f, s)
		        s = "--[Data_Div]" & CStr(EnvKeisoku.Data_Div(i))
		        PrintLine(f, s)
		        s = "--[Edit_Enable]" & CStr(EnvKeisoku.Edit_Enable(i))
		        PrintLine(f, s)
		        s = "--[Edit_Start]" & CStr(EnvKeisoku.Edit_Start(i))
		        PrintLine(f, s)
		        s = "--[Edit_Length]" & CStr(EnvKeisoku.Edit_Length(i))
		        PrintLine(f, s)
		        s = "--[Retry_Num]" & CStr(EnvKeisoku.Retry_Num(i))
		        PrintLine(f, s)
		        s = "--[Retry_Interval]" & CStr(EnvKeisoku.Retry_Interval(i))
		        PrintLine(f, s)
		        s = "--[Dummy_Num]" & CStr(EnvKeisoku.Dummy_Num(i))
		        PrintLine(f, s)
		        s = "--[Test_Str]" & EnvKeisoku.Test_Str(i)
		        PrintLine(f, s)
		        s = "--[Check_Mode]" & CStr(EnvKeisoku.Check_Mode(i))
		        PrintLine(f, s)
		        s = "--[Check_Str]" & EnvKeisoku.Check_Str(i)
		        PrintLine(f, s)
		    End If
		Next i

		' Control environments use the same per-slot Env_Flg test and the same test-and-check
		' fields as the measurement blocks, plus a wait time.
		For i = 1 To 32
		    If EnvSeigyo.Env_Flg(i) = True Then
		        s = "[Seigyo]" & CStr(i)
		        PrintLine(f, s)
		        s = "--[Wrt_Str]" & EnvSeigyo.Wrt_Str(i)
		        PrintLine(f, s)
		        s = "--[Red_Str]" & EnvSeigyo.Red_Str(i)
		        PrintLine(f, s)
		        s = "--[Wait_Time]" & CStr(EnvSeigyo.Wait_Time(i))
		        PrintLine(f, s)
		        s = "--[Test_Str]" & EnvSeigyo.Test_Str(i)
		        PrintLine(f, s)
		        s = "--[Check_Mode]" & CStr(EnvSeigyo.Check_Mode(i))
		        PrintLine(f, s)
		        s = "--[Check_Str]" & EnvSeigyo.Check_Str(i)
		        PrintLine(f, s)
		    End If
		Next i

		' Controller blocks store per-axis arrays as one line of four comma-separated values. For
		' example, MaxSpeed(i, 1 to 4) of 100, 200, 0 and 0 becomes "--[MaxSpeed]100,200,0,0".
		For i = 1 To 32
		    If EnvController.Env_Flg(i) = True Then
		        s = "[Controller]" & CStr(i)
		        PrintLine(f, s)
		        s = "--[ControllerType]" & CStr(EnvController.ControllerType(i))
		        PrintLine(f, s)
		        s = "--[AxisNum]" & CStr(EnvController.AxisNum(i))
		        PrintLine(f, s)
		        s = "--[Connect]"
		        ' The j <> 4 test puts commas only between values, so there is no trailing comma
		        ' and each line always holds exactly four fields.
		        For j = 1 To 4
		            s = s & CStr(EnvController.Connect(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        ' Axis names are free text, so each is written on its own line as the axis number,
		        ' a comma and the name, instead of being joined into a single comma list.
		        For j = 1 To 4
		            s = "--[AxisName]" & CStr(j) & "," & EnvController.AxisName(i, j)
		            PrintLine(f, s)
		        Next j
		        s = "--[MaxSpeed]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.MaxSpeed(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[MinSpeed]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.MinSpeed(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[RateSpeed]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.RateSpeed(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Range]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.Range(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[PulseRate]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.PulseRate(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Unit]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.unit(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[DefaultPulse]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.DefaultPulse(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Speed1]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.Speed1(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Speed2]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.Speed2(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Speed3]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.Speed3(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Speed4]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.Speed4(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[RevDiv]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.RevDiv(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Resolution]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.Resolution(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[LsLev]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.LsLev(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[RevOrigin]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.RevOrigin(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        ' Single-value controller settings follow the per-axis lines, each on its own
		        ' tagged line.
		        s = "--[Hosei]" & CStr(EnvController.Hosei(i))
		        PrintLine(f, s)
		        s = "--[AnsMode]" & CStr(EnvController.AnsMode(i))
		        PrintLine(f, s)
		        s = "--[StopTimeOut]" & CStr(EnvController.StopTimeOut(i))
		        PrintLine(f, s)
		        s = "--[CmdTimeOut]" & CStr(EnvController.CmdTimeOut(i))
		        PrintLine(f, s)

		        s = "--[Test_Str]" & EnvController.Test_Str(i)
		        PrintLine(f, s)
		        s = "--[Check_Mode]" & CStr(EnvController.Check_Mode(i))
		        PrintLine(f, s)
		        s = "--[Check_Str]" & EnvController.Check_Str(i)
		        PrintLine(f, s)

		        ' Pitch, distance, turn, set position and sync each use the same four-value comma
		        ' format.
		        s = "--[Pitch]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.Pitch(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Dist]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.Dist(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Turn]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.Turn(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[SetPos]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.SetPos(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Sync]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.Sync(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Trigger]" & CStr(EnvController.Trigger(i))
		        PrintLine(f, s)
		        s = "--[IOsign]" & CStr(EnvController.IOsign(i))
		        PrintLine(f, s)
		        s = "--[IOmode]" & CStr(EnvController.IOmode(i))
		        PrintLine(f, s)

		        ' Execution values per axis use the same four-value format, with the single ExeBit
		        ' value in between.
		        s = "--[ExePoint]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.ExePoint(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)

		        s = "--[ExeCurrent]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.ExeCurrent(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)

		        s = "--[ExeTurn]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.ExeTurn(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)

		        s = "--[ExeDir]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.ExeDir(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)

		        s = "--[ExeBit]" & CStr(EnvController.ExeBit(i))
		        PrintLine(f, s)

		        s = "--[ExeIniPos]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.ExeIniPos(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[ExeCPos]"
		        For j = 1 To 4
		            s = s & CStr(EnvController.ExeCPos(i, j))
		            If j <> 4 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		    End If
		Next i

		' All three execution procedures are written without any flag test. Each has a count and
		' two tables of 32 comma-separated entries, so the whole table is saved even when Exe_Cnt
		' is smaller.
		For i = 1 To 3
		    s = "[ExeProc]" & CStr(i)
		    PrintLine(f, s)
		    s = "--[Exe_Cnt]" & CStr(ExeProc(i).Exe_Cnt)
		    PrintLine(f, s)
		    s = "--[Exe_Tbl]"
		    For j = 1 To 32
		        s = s & CStr(ExeProc(i).Exe_Tbl(j))
		        If j <> 32 Then s = s & ","
		    Next j
		    PrintLine(f, s)
		    s = "--[Exe_Wait]"
		    For j = 1 To 32
		        s = s & CStr(ExeProc(i).Exe_Wait(j))
		        If j <> 32 Then s = s & ","
		    Next j
		    PrintLine(f, s)
		Next
		
		' Mark count and tables are top-level tags without the "--" prefix; each table holds 32
		' comma-separated entries.
		s = "[Mark_Cnt]" & CStr(ExeMark.Mark_Cnt)
		PrintLine(f, s)
		s = "[Mark_Tbl]"
		For j = 1 To 32
		    s = s & CStr(ExeMark.Mark_Tbl(j))
		    If j <> 32 Then s = s & ","
		Next j
		PrintLine(f, s)
		s = "[Mark_Stat]"
		For j = 1 To 32
		    s = s & CStr(ExeMark.Mark_Stat(j))
		    If j <> 32 Then s = s & ","
		Next j
		PrintLine(f, s)
		
		' Output and measurement-mode options, each written once as a top-level tag.
		s = "[OutputFormat]" & CStr(OutputFormat)
		PrintLine(f, s)
		s = "[OutputFile]" & OutputFile
		PrintLine(f, s)
		s = "[Mes_Mode]" & CStr(Mes_Mode)
		PrintLine(f, s)
		s = "[Mes_Cnt]" & CStr(Mes_Cnt)
		PrintLine(f, s)

		'エクセル入力設定
		s = "[Plan]"
		' The bare [Plan] line marks the start of the plan settings that follow.
		PrintLine(f, s)
		s = "[Plan.Type]" & CStr(Plan.type)
		PrintLine(f, s)
		s = "[Plan.MTsCount]" & CStr(Plan.MTsCount)
		PrintLine(f, s)
		' The loop runs from 0 to MTsCount - 1, so a count of zero writes no [Plan.MT] blocks. A
		' reader must take the count line first to know how many blocks follow.
		For j = 0 To Plan.MTsCount - 1
		    s = "[Plan.MT]" & CStr(j)
		    PrintLine(f, s)
		    s = "--[Plan.MT.DevIx]" & CStr(Plan.MT(j).DevIx)
		    PrintLine(f, s)
		    s = "--[Plan.MT.EnvIx]" & CStr(Plan.MT(j).EnvIx)
		    PrintLine(f, s)
		Next j
		s = "[Plan.AxesCount]" & CStr(Plan.AxesCount)
		PrintLine(f, s)
		' Axis entries use the same count-then-blocks layout, adding the axis index to the device
		' and environment indices.
		For j = 0 To Plan.AxesCount - 1
		    s = "[Plan.Axis]" & CStr(j)
		    PrintLine(f, s)
		    s = "--[Plan.Axis.DevIx]" & CStr(Plan.Axis(j).DevIx)
		    PrintLine(f, s)
		    s = "--[Plan.Axis.EnvIx]" & CStr(Plan.Axis(j).EnvIx)
		    PrintLine(f, s)
		    s = "--[Plan.Axis.AxisIx]" & CStr(Plan.Axis(j).AxisIx)
		    PrintLine(f, s)
		Next j
		s = "[Plan.ExcelFileName]" & Plan.ExcelFileName
		PrintLine(f, s)
		s = "[Plan.CsvFileName]" & Plan.CsvFileName
		PrintLine(f, s)
		
		' The comment is split on CRLF, so each of its lines is written as a separate
		' [Plan.Comment] line. For example, "a" & vbCrLf & "b" gives "[Plan.Comment]a" and then
		' "[Plan.Comment]b", and a reader rebuilds the text by joining consecutive lines with
		' CRLF.
		devcnt = Split(Plan.Comment, vbCrLf)
		For j = 0 To UBound(devcnt)
		    s = "[Plan.Comment]" & devcnt(j)
		    PrintLine(f, s)
		Next j
		
		
		s = "[Plan.InstructionFileName]" & Plan.InstructionFileName
		PrintLine(f, s)
		s = "[Plan.MultiSheet]" & CStr(Plan.MultiSheet)
		PrintLine(f, s)
		s = "[Plan.ReturnToStartPosition]" & CStr(Plan.ReturnToStartPosition)
		PrintLine(f, s)
		s = "[Plan.MarkDevice]" & CStr(Plan.MarkDevice)
		PrintLine(f, s)
		s = "[Plan.MarkString]" & Plan.MarkString
		PrintLine(f, s)
		
		s = "[Plan.NoMarkString]" & Plan.NoMarkString
		PrintLine(f, s)
		s = "[Plan.MarkRead]" & CStr(Plan.MarkRead)
		PrintLine(f, s)
		' PlanDispErrFlg and PlanInstStartMsgFlg are form-level values rather than Plan members,
		' and their tags have no "Plan." prefix.
		s = "[PlanDispErrFlg]" & CStr(PlanDispErrFlg)
		PrintLine(f, s)
		s = "[PlanInstStartMsgFlg]" & CStr(PlanInstStartMsgFlg)
		PrintLine(f, s)
		s = "[Plan.ClearStartPosFlg]" & CStr(Plan.ClearStartPosFlg)
		PrintLine(f, s)
		' Excel closing behaviour, text output format and display options are written as single
		' top-level tags.
		s = "[Excel_Close]" & CStr(Excel_Close)
		PrintLine(f, s)
		s = "[Excel_CloseMsg]" & CStr(Excel_CloseMsg)
		PrintLine(f, s)
		
		' The separator text is appended as it stands, without CStr.
		s = "[Text_Separator]" & Text_SEPARATOR
		PrintLine(f, s)
		s = "[Text_SpaceNum]" & CStr(Text_SpaceNum)
		PrintLine(f, s)
		s = "[ExcelDisplayMode]" & CStr(ExcelDisplayMode)
		PrintLine(f, s)
		s = "[Return_Org]" & CStr(Return_Org)
		PrintLine(f, s)
		s = "[Time_Write]" & CStr(Time_Write)
		PrintLine(f, s)
		
		s = "[KeisokuType]" & CStr(KeisokuType)
		PrintLine(f, s)
		s = "[Auto_Test]" & CStr(Auto_Test)
		PrintLine(f, s)
		
		' Separator strings are written in their own pass after the global options. Each
		' [Keisoku2] block uses the same Env_Flg test as the first [Keisoku] pass, so the set of
		' indices matches.
		For i = 1 To 32
		    If EnvKeisoku.Env_Flg(i) = True Then
		        s = "[Keisoku2]" & CStr(i)
		        PrintLine(f, s)
		        s = "--[Sep_Str]" & EnvKeisoku.Sep_Str(i)
		        PrintLine(f, s)
		    End If
		Next i
		
		' Read waits follow in a third pass, again keyed by the same slot index.
		For i = 1 To 32
		    If EnvKeisoku.Env_Flg(i) = True Then
		        s = "[Keisoku3]" & CStr(i)
		        PrintLine(f, s)
		        s = "--[Read_Wait]" & CStr(EnvKeisoku.Read_Wait(i))
		        PrintLine(f, s)
		    End If
		Next i
		
		s = "[Mes_MarkLink]" & CStr(Mes_MarkLink)
		PrintLine(f, s)
		
		' Controller interpolation settings are written in a second controller pass after the
		' global options, one [Controller2] block per active controller slot.
		For i = 1 To 32
		    If EnvController.Env_Flg(i) = True Then
		        s = "[Controller2]" & CStr(i)
		        PrintLine(f, s)
		        s = "--[Hokan]" & CStr(EnvController.Hokan(i))
		        PrintLine(f, s)
		    End If
		Next i
		
		' Graphic axis arrays are indexed 0 to 2, giving three comma-separated values per line,
		' unlike the four-value controller lines that start at 1.
		For i = 1 To 32 'グラフィックコントロールの座標軸設定情報
		    If GraphicAxisCtl.GrCtl_Flg(i) = True Then
		        s = "[GraphicAxisCtl]" & CStr(i)
		        PrintLine(f, s)
		        s = "--[AxisCtlType]" & CStr(GraphicAxisCtl.AxisCtlType(i))
		        PrintLine(f, s)
		        s = "--[Axis]"
		        For j = 0 To 2
		            s = s & CStr(GraphicAxisCtl.Axis(i, j))
		            If j <> 2 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Area]"
		        For j = 0 To 2
		            s = s & CStr(GraphicAxisCtl.Area(i, j))
		            If j <> 2 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[Grid]" & CStr(GraphicAxisCtl.Grid(i))
		        PrintLine(f, s)
		        ' The tag reads "Dir" while the values come from AxisDir, so a reader must map
		        ' this tag back to AxisDir.
		        s = "--[Dir]"
		        For j = 0 To 2
		            s = s & CStr(GraphicAxisCtl.AxisDir(i, j))
		            If j <> 2 Then s = s & ","
		        Next j
		        PrintLine(f, s)
		        s = "--[GridInterval]" & CStr(GraphicAxisCtl.GridInterval(i))
		        PrintLine(f, s)
		        s = "--[Snap]" & CStr(GraphicAxisCtl.Snap(i))
		        PrintLine(f, s)
		        s = "--[MemoryNum]" & CStr(GraphicAxisCtl.MemoryNum(i))
		        PrintLine(f, s)
		        s = "--[GridColor]" & CStr(GraphicAxisCtl.GridColor(i))
		        PrintLine(f, s)
		        s = "--[GridJikuColor]" & CStr(GraphicAxisCtl.GridJikuColor(i))
		        PrintLine(f, s)
		        s = "--[AreaBackColor]" & CStr(GraphicAxisCtl.AreaBackColor(i))
		        PrintLine(f, s)
		    End If
		Next i
		
		' Closing the file ends output on success, and Exit Sub keeps control from falling into
		' the handler.
		FileClose(f)
		
		Exit Sub
		
' The Langage flag chooses a Japanese literal message or the str1059 resource string. Both
' messages append the routine name, the error number and the description, and the file number is
' then closed.
ErrorHandler: 
		If Langage = True Then
		    MsgBox("設定ファイルの保存でエラーが発生しました。" & vbCrLf & vbCrLf & "(WriteSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
		Else
		    MsgBox(My.Resources.Resources.str1059 & vbCrLf & vbCrLf & "(WriteSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
		End If
		FileClose(f)
		Exit Sub
		
	End Sub
	
End Class
