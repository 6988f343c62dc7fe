' Loads a settings text file into the form's shared configuration: serial, GPIB and USB interface
' objects, device and environment tables, controller axes, execution and mark tables, the
' measurement plan, output options and graphic axis views. ReadSetFile checks a header line, then
' reads line by line, using SeparateReadStr to put the bracketed key into buff and its value into
' temp. Simple keys are assigned directly, while section keys carry an index in temp and are
' followed by a fixed number of lines that fill that indexed entry. Plan comment lines are
' gathered in a local and stored only when reading ends. Any failed conversion or bad index jumps
' to a handler that reports the error and closes the file, keeping the values assigned before the
' failure.
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the file named by filename and overwrites the matching global settings. Settings
    ''' missing from the file are left as they were, because nothing is reset before reading. Use
    ''' flags such as Dev_Useflag are only ever set to True here, never cleared. filename is passed
    ''' ByRef but is not changed.
    ''' </summary>
    Private Sub ReadSetFile(ByRef filename As String)
        ' Any runtime error below, such as CShort on a non-numeric value, an array index out of
        ' range, or a comma list with too few fields, transfers control to ErrorHandler. That
        ' handler reports the error and closes the file.
        On Error GoTo ErrorHandler

        Dim f As Short
        Dim readStr As String
        Dim buff As String
        Dim i As Short
        Dim x As Short
        Dim pos As Short
        Dim str() As String
        Dim temp, Delimiter As String
        Dim gnum As Short
        Dim PlanComment As String

        ' FreeFile returns an unused file number, so this reader does not clash with other files
        ' opened through the legacy file API.
        f = FreeFile()
        FileOpen(f, filename, OpenMode.Input)
        buff = ""
        temp = ""
        PlanComment = ""

        ' The first line must be the header. It is split the same way as every later line, so buff
        ' holds the key and temp holds its value.
        readStr = LineInput(f)
        SeparateReadStr(readStr, buff, temp)

        ' The header is accepted only if the key is exactly "[Program]" and its value contains the
        ' application title anywhere, for example a value made of the title followed by more text.
        ' Otherwise no setting is touched.
        If (buff = "[Program]" And InStr(temp, My.Application.Info.Title) <> 0) = False Then
            ' Langage chooses a hard-coded Japanese message when True and a resource string
            ' otherwise. The same choice is made in the error handler.
            If Langage = True Then
                MsgBox("設定ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1060, MsgBoxStyle.Critical, My.Application.Info.Title) '設定ファイルの形式が正しくありません
            End If

            ' The file is closed before returning, because the early exit bypasses the No_Data
            ' cleanup.
            FileClose(f)
            Exit Sub
        End If

        ' Main dispatch loop. Each iteration reads one top-level line. Section handlers inside it
        ' read extra lines themselves, so the loop resumes after the last line a section consumed.
        Do While Not EOF(f)

            readStr = LineInput(f)
            SeparateReadStr(readStr, buff, temp)

            ' Keys are compared exactly, including brackets and case. A line whose key matches no
            ' case is read and ignored.
            Select Case buff

                ' Serial section. temp holds the RSobj index. The next 17 lines are then read no
                ' matter which keys they hold, so the file must list exactly 17 entries after this
                ' header. A line in that block with an unknown key still uses up one of the 17
                ' reads.
                Case "[RS232C]"
                    gnum = CShort(temp)
                    For i = 1 To 17
                        ' If the file ends inside a block, reading stops normally at No_Data. No
                        ' message is shown, and the plan comment is still stored.
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[ComPort]" : RSobj(gnum).CommPort = CShort(temp)
                            Case "[DTREnable]" : RSobj(gnum).DTREnable = CBool(temp)
                            Case "[EOFEnable]" : RSobj(gnum).EOFEnable = CBool(temp)
                            Case "[Handshaking]" : RSobj(gnum).Handshaking = CShort(temp)
                            Case "[InBufferSize]" : RSobj(gnum).InBufferSize = CShort(temp)
                            Case "[InputMode]" : RSobj(gnum).IO_InputMode = CShort(temp)
                            Case "[NullDiscard]" : RSobj(gnum).NullDiscard = CBool(temp)
                            Case "[OutBufferSize]" : RSobj(gnum).OutBufferSize = CShort(temp)
                            ' Recognised but not stored. It still counts as one of the 17 lines in
                            ' the block.
                            Case "[ParityReplace]"    '未記入
                            Case "[RThreshold]" : RSobj(gnum).RThreshold = CShort(temp)
                            Case "[RTSEnable]" : RSobj(gnum).RTSEnable = CBool(temp)
                            Case "[Baudrate]" : RSobj(gnum).Baudrate = CInt(temp)
                            Case "[Parity]" : RSobj(gnum).Parity = CInt(temp)
                            Case "[DataBit]" : RSobj(gnum).DataBit = CInt(temp)
                            Case "[StopBit]" : RSobj(gnum).StopBit = CInt(temp)
                            ' The delimiter is written as a name rather than as raw control
                            ' characters. "CRLF" becomes the two characters 13 and 10, while "CR"
                            ' and "LF" each become one character. An empty value clears the
                            ' delimiter, and any other name leaves the current delimiter
                            ' unchanged.
                            Case "[Delimiter]"
                                Delimiter = temp
                                Select Case Delimiter
                                    Case "CRLF" : RSobj(gnum).Delimiter = Chr(13) & Chr(10)
                                    Case "CR" : RSobj(gnum).Delimiter = Chr(13)
                                    Case "LF" : RSobj(gnum).Delimiter = Chr(10)
                                    Case "" : RSobj(gnum).Delimiter = ""
                                End Select
                            Case "[TimeOut]" : RSobj(gnum).TimeOut = CShort(temp)
                        End Select
                    Next

                ' GPIB section: an index in temp followed by exactly 7 key lines for GPobj. Here
                ' TimeOut is parsed as Single, unlike the Short timeout in the serial and USB
                ' sections.
                Case "[GPIB]"
                    gnum = CShort(temp)
                    For i = 1 To 7
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[Address]" : GPobj(gnum).Address = CShort(temp)
                            Case "[Index]" : GPobj(gnum).Index = CShort(temp)
                            Case "[Address2]" : GPobj(gnum).Address2 = CShort(temp)
                            Case "[TimeOut]" : GPobj(gnum).TimeOut = CSng(temp)
                            Case "[EOI]" : GPobj(gnum).EOI = CBool(temp)
                            Case "[EOS]" : GPobj(gnum).EOS = CShort(temp)
                            ' The same name-to-character mapping as the serial delimiter. An
                            ' unrecognised name keeps the previous value.
                            Case "[Delimiter]"
                                Delimiter = temp
                                Select Case Delimiter
                                    Case "CRLF" : GPobj(gnum).Delimiter = Chr(13) & Chr(10)
                                    Case "CR" : GPobj(gnum).Delimiter = Chr(13)
                                    Case "LF" : GPobj(gnum).Delimiter = Chr(10)
                                    Case "" : GPobj(gnum).Delimiter = ""
                                End Select
                        End Select
                    Next

                ' USB section: an index followed by exactly 3 lines. The Delimiter key is accepted
                ' but stores nothing, and it still counts toward the 3 lines.
                Case "[USB]"
                    gnum = CShort(temp)
                    For i = 1 To 3
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[ID]" : USBobj(gnum).ID = CShort(temp)
                            Case "[TimeOut]" : USBobj(gnum).TimeOut = CShort(temp)
                            Case "[Delimiter]"     'USB文字列区切り
                                '未記入
                        End Select
                    Next

                ' Device section. The entry is marked as used as soon as the header is read,
                ' before its 7 lines are parsed. A file that ends inside the block therefore still
                ' leaves the device flagged as used.
                Case "[Device]"
                    gnum = CShort(temp)
                    DeviceList.Dev_Useflag(gnum) = True
                    For i = 1 To 7
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[Dev_kind]" : DeviceList.Dev_Kind(gnum) = CShort(temp)
                            Case "[Dev_Mark]" : DeviceList.Dev_Mark(gnum) = CShort(temp)
                            Case "[Dev_Name]" : DeviceList.Dev_Name(gnum) = temp
                            Case "[Dev_IF]" : DeviceList.Dev_IF(gnum) = CShort(temp)
                            Case "[Dev_No]" : DeviceList.Dev_No(gnum) = CShort(temp)
                            ' Recognised but not stored. It still takes one of the 7 line reads.
                            Case "[Dev_State]"    '未記入
                            Case "[Dev_Env]" : DeviceList.Dev_Env(gnum) = CShort(temp)
                        End Select
                    Next

                ' Measurement environment section: 12 key lines for EnvKeisoku at index gnum.
                ' Env_Useflag is set first, as in the device section. Separator and read-wait
                ' values for the same index come from the separate [Keisoku2] and [Keisoku3]
                ' sections further down.
                Case "[Keisoku]"
                    gnum = CShort(temp)
                    EnvKeisoku.Env_Useflag(gnum) = True
                    For i = 1 To 12
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[Wrt_Str]" : EnvKeisoku.Wrt_Str(gnum) = temp
                            Case "[Red_Str]" : EnvKeisoku.Red_Str(gnum) = temp
                            Case "[Data_Div]" : EnvKeisoku.Data_Div(gnum) = CShort(temp)
                            Case "[Edit_Enable]" : EnvKeisoku.Edit_Enable(gnum) = CBool(temp)
                            Case "[Edit_Start]" : EnvKeisoku.Edit_Start(gnum) = CShort(temp)
                            Case "[Edit_Length]" : EnvKeisoku.Edit_Length(gnum) = CShort(temp)
                            Case "[Retry_Num]" : EnvKeisoku.Retry_Num(gnum) = CShort(temp)
                            Case "[Retry_Interval]" : EnvKeisoku.Retry_Interval(gnum) = CShort(temp)
                            Case "[Dummy_Num]" : EnvKeisoku.Dummy_Num(gnum) = CShort(temp)
                            Case "[Test_Str]" : EnvKeisoku.Test_Str(gnum) = temp
                            Case "[Check_Mode]" : EnvKeisoku.Check_Mode(gnum) = CShort(temp)
                            Case "[Check_Str]" : EnvKeisoku.Check_Str(gnum) = temp
                        End Select
                    Next

                ' Control environment section: 6 key lines stored in EnvSeigyo at index gnum, with
                ' its use flag set before reading.
                Case "[Seigyo]"
                    gnum = CShort(temp)
                    EnvSeigyo.Env_Useflag(gnum) = True
                    For i = 1 To 6
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[Wrt_Str]" : EnvSeigyo.Wrt_Str(gnum) = temp
                            Case "[Red_Str]" : EnvSeigyo.Red_Str(gnum) = temp
                            Case "[Wait_Time]" : EnvSeigyo.Wait_Time(gnum) = CShort(temp)
                            Case "[Test_Str]" : EnvSeigyo.Test_Str(gnum) = temp
                            Case "[Check_Mode]" : EnvSeigyo.Check_Mode(gnum) = CShort(temp)
                            Case "[Check_Str]" : EnvSeigyo.Check_Str(gnum) = temp
                        End Select
                    Next

                ' Controller section: exactly 44 lines follow. Most per-axis keys hold four
                ' comma-separated values that are stored at axis indices 1 to 4. For example,
                ' "100,200,300,400" for MaxSpeed sets axis 1 to 100 and axis 4 to 400. A list with
                ' fewer than four fields raises an index error and goes to ErrorHandler.
                Case "[Controller]"
                    gnum = CShort(temp)
                    EnvController.Env_Useflag(gnum) = True
                    For i = 1 To 44
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[ControllerType]" : EnvController.ControllerType(gnum) = CShort(temp)
                            Case "[AxisNum]" : EnvController.AxisNum(gnum) = CShort(temp)
                            Case "[Connect]"
                                ' Split gives zero-based fields, so field x - 1 goes to axis x,
                                ' and the two-dimensional tables are indexed from 1 for axes.
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.Connect(gnum, x) = CBool(str(x - 1))
                                Next
                            ' AxisName sets one axis per line in the form "index,name", so several
                            ' such lines fill different axes within the 44-line block.
                            Case "[AxisName]"
                                ' If the value has no comma, the line is ignored and no axis name
                                ' changes.
                                pos = InStr(temp, ",")
                                If pos <> 0 Then
                                    x = CShort(Microsoft.VisualBasic.Left(temp, pos - 1))
                                    ' Everything after the first comma is kept whole, so a name
                                    ' may contain commas. For "2,X,Y" the position is 2 and the
                                    ' length is 5, so Mid takes 3 characters from position 3, and
                                    ' axis 2 gets "X,Y".
                                    EnvController.AxisName(gnum, x) = Mid(temp, pos + 1, Len(temp) - pos) '軸名は分離しないで取る()
                                End If
                            Case "[MaxSpeed]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.MaxSpeed(gnum, x) = CInt(str(x - 1))
                                Next
                            Case "[MinSpeed]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.MinSpeed(gnum, x) = CInt(str(x - 1))
                                Next
                            Case "[RateSpeed]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.RateSpeed(gnum, x) = CInt(str(x - 1))
                                Next
                            Case "[Range]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.Range(gnum, x) = CShort(str(x - 1))
                                Next
                            Case "[PulseRate]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.PulseRate(gnum, x) = CDbl(str(x - 1))
                                Next
                            ' Unit and the Speed1 to Speed4 lists are stored as raw strings
                            ' without conversion, so non-numeric fields never raise an error here.
                            Case "[Unit]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.unit(gnum, x) = str(x - 1)
                                Next
                            Case "[DefaultPulse]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.DefaultPulse(gnum, x) = CDbl(str(x - 1))
                                Next
                            Case "[Speed1]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.Speed1(gnum, x) = str(x - 1)
                                Next
                            Case "[Speed2]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.Speed2(gnum, x) = str(x - 1)
                                Next
                            Case "[Speed3]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.Speed3(gnum, x) = str(x - 1)
                                Next
                            Case "[Speed4]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.Speed4(gnum, x) = str(x - 1)
                                Next
                            Case "[RevDiv]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.RevDiv(gnum, x) = CShort(str(x - 1))
                                Next
                            Case "[Resolution]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.Resolution(gnum, x) = CSng(str(x - 1))
                                Next
                            Case "[LsLev]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.LsLev(gnum, x) = CBool(str(x - 1))
                                Next
                            Case "[RevOrigin]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.RevOrigin(gnum, x) = CBool(str(x - 1))
                                Next
                            ' A single value that CDbl converts according to the current culture,
                            ' as all the numeric conversions in this reader do.
                            Case "[Hosei]" : EnvController.Hosei(gnum) = CDbl(temp) 'ver3.4.1
                                '旧:Hosei() As Single → 新Hosei() As Double
                            Case "[AnsMode]" : EnvController.AnsMode(gnum) = CBool(temp)
                            Case "[StopTimeOut]" : EnvController.StopTimeOut(gnum) = CShort(temp)
                            Case "[CmdTimeOut]" : EnvController.CmdTimeOut(gnum) = CShort(temp)
                            Case "[Test_Str]" : EnvController.Test_Str(gnum) = temp
                            Case "[Check_Mode]" : EnvController.Check_Mode(gnum) = CShort(temp)
                            Case "[Check_Str]" : EnvController.Check_Str(gnum) = temp
                            Case "[Pitch]" 'ver3.4.1
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.Pitch(gnum, x) = CDbl(str(x - 1))
                                Next x
                            Case "[Dist]" 'ver3.4.1
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.Dist(gnum, x) = CDbl(str(x - 1))
                                Next x
                            Case "[Turn]" 'ver3.4.1
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.Turn(gnum, x) = CShort(str(x - 1))
                                Next x
                            Case "[SetPos]" 'ver3.4.1
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.SetPos(gnum, x) = CBool(str(x - 1))
                                Next x
                            Case "[Sync]" 'ver3.4.1
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.Sync(gnum, x) = CBool(str(x - 1))
                                Next x
                            ' Trigger, IOsign, IOmode and ExeBit are single values per controller.
                            ' The Exe lists that follow use the same four-axis comma format.
                            Case "[Trigger]" 'ver3.4.1
                                EnvController.Trigger(gnum) = CBool(temp)
                            Case "[IOsign]" 'ver3.4.1
                                EnvController.IOsign(gnum) = CShort(temp)
                            Case "[IOmode]" 'ver3.4.1
                                EnvController.IOmode(gnum) = CBool(temp)
                            Case "[ExePoint]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.ExePoint(gnum, x) = CInt(str(x - 1))
                                Next x
                            Case "[ExeCurrent]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.ExeCurrent(gnum, x) = CInt(str(x - 1))
                                Next x
                            Case "[ExeTurn]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.ExeTurn(gnum, x) = CShort(str(x - 1))
                                Next x
                            Case "[ExeDir]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.ExeDir(gnum, x) = CBool(str(x - 1))
                                Next x
                            Case "[ExeBit]"
                                EnvController.ExeBit(gnum) = CShort(temp)
                            Case "[ExeIniPos]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.ExeIniPos(gnum, x) = CDbl(str(x - 1))
                                Next x
                            Case "[ExeCPos]"
                                str = Split(temp, ",")
                                For x = 1 To 4
                                    EnvController.ExeCPos(gnum, x) = CDbl(str(x - 1))
                                Next x
                        End Select
                    Next

                ' Execution procedure section: 3 lines for ExeProc at index gnum. The count is
                ' stored separately from the tables, and both tables always fill 32 entries.
                Case "[ExeProc]"
                    gnum = CShort(temp)
                    For i = 1 To 3
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[Exe_Cnt]" : ExeProc(gnum).Exe_Cnt = CShort(temp)
                            Case "[Exe_Tbl]"
                                str = Split(temp, ",")
                                ' Exactly 32 comma-separated fields are required, stored at
                                ' indices 1 to 32. A shorter list raises an error. Fields beyond
                                ' the 32nd are ignored.
                                For x = 1 To 32
                                    ExeProc(gnum).Exe_Tbl(x) = CShort(str(x - 1))
                                Next
                            Case "[Exe_Wait]"
                                str = Split(temp, ",")
                                For x = 1 To 32
                                    ExeProc(gnum).Exe_Wait(x) = CShort(str(x - 1))
                                Next
                        End Select
                    Next

                ' The mark settings are top-level single lines, not a counted block, so they may
                ' appear anywhere and in any order.
                Case "[Mark_Cnt]" : ExeMark.Mark_Cnt = CShort(temp)
                Case "[Mark_Tbl]"
                    str = Split(temp, ",")
                    For x = 1 To 32
                        ExeMark.Mark_Tbl(x) = CShort(str(x - 1))
                    Next
                ' Mark_Stat needs 32 comma-separated Boolean fields. Each field must be text that
                ' CBool accepts, such as True or False.
                Case "[Mark_Stat]"
                    str = Split(temp, ",")
                    For x = 1 To 32
                        ExeMark.Mark_Stat(x) = CBool(str(x - 1))
                    Next

                ' Output settings are plain top-level key and value lines that go straight into
                ' the form-level variables.
                Case "[OutputFormat]" : OutputFormat = CShort(temp)
                Case "[OutputFile]" : OutputFile = temp
                Case "[Mes_Mode]" : Mes_Mode = CShort(temp)
                Case "[Mes_Cnt]" : Mes_Cnt = CShort(temp)


                ' The "[Plan]" line is only a marker. Matching it here stops it from being treated
                ' as unknown, and the plan fields follow as their own top-level keys.
                Case "[Plan]"
                Case "[Plan.Type]" : Plan.type = CShort(temp)
                Case "[Plan.MTsCount]" : Plan.MTsCount = CShort(temp)
                ' A plan measurement entry: index gnum, then exactly 2 lines giving its device and
                ' environment indexes. The loop counter is x rather than i, which has no effect on
                ' the outer loop.
                Case "[Plan.MT]"
                    gnum = CShort(temp)
                    For x = 1 To 2
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[Plan.MT.DevIx]" : Plan.MT(gnum).DevIx = CShort(temp)
                            Case "[Plan.MT.EnvIx]" : Plan.MT(gnum).EnvIx = CShort(temp)
                        End Select
                    Next
                Case "[Plan.AxesCount]" : Plan.AxesCount = CShort(temp)
                ' A plan axis entry: index gnum, then exactly 3 lines for the device, environment
                ' and axis indexes.
                Case "[Plan.Axis]"
                    gnum = CShort(temp)
                    For x = 1 To 3
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[Plan.Axis.DevIx]" : Plan.Axis(gnum).DevIx = CShort(temp)
                            Case "[Plan.Axis.EnvIx]" : Plan.Axis(gnum).EnvIx = CShort(temp)
                            Case "[Plan.Axis.AxisIx]" : Plan.Axis(gnum).AxisIx = CShort(temp)
                        End Select
                    Next
                Case "[Plan.ExcelFileName]" : Plan.ExcelFileName = temp
                Case "[Plan.CsvFileName]" : Plan.CsvFileName = temp
                ' A multi-line comment is stored as repeated [Plan.Comment] lines, one per text
                ' line, and rebuilt here in file order.
                Case "[Plan.Comment]"
                    ' While the buffer is still empty, the line is taken as it is. So if the first
                    ' comment lines are empty, the comment starts at the first non-empty line. For
                    ' example, the lines "", "a", "b" give "a" & vbCrLf & "b".
                    If PlanComment = "" Then
                        PlanComment = temp
                    Else
                        ' After text has been collected, each further line is added after a CRLF,
                        ' including empty lines. So "a", "" gives "a" followed by a trailing CRLF.
                        PlanComment = PlanComment & vbCrLf & temp
                    End If
                Case "[Plan.InstructionFileName]" : Plan.InstructionFileName = temp
                Case "[Plan.MultiSheet]" : Plan.MultiSheet = CBool(temp)
                Case "[Plan.ReturnToStartPosition]" : Plan.ReturnToStartPosition = CBool(temp)
                Case "[Plan.MarkDevice]" : Plan.MarkDevice = CShort(temp)
                Case "[Plan.MarkString]" : Plan.MarkString = temp
                Case "[Plan.NoMarkString]" : Plan.NoMarkString = temp
                Case "[Plan.MarkRead]" : Plan.MarkRead = CBool(temp)

                ' Plan display flags: two are form-level variables and one is a Plan field, but
                ' all are read as top-level Booleans.
                Case "[PlanDispErrFlg]" : PlanDispErrFlg = CBool(temp)
                Case "[PlanInstStartMsgFlg]" : PlanInstStartMsgFlg = CBool(temp)
                Case "[Plan.ClearStartPosFlg]" : Plan.ClearStartPosFlg = CBool(temp)


                Case "[Excel_Close]" : Excel_Close = CBool(temp)
                Case "[Excel_CloseMsg]" : Excel_CloseMsg = CBool(temp)

                ' The separator is taken as raw text with no name mapping, unlike the
                ' communication delimiters above.
                Case "[Text_Separator]" : Text_SEPARATOR = temp
                Case "[Text_SpaceNum]" : Text_SpaceNum = CShort(temp)
                Case "[ExcelDisplayMode]" : ExcelDisplayMode = CShort(temp)
                Case "[Return_Org]" : Return_Org = CBool(temp)
                Case "[Time_Write]" : Time_Write = CBool(temp)


                Case "[KeisokuType]" : KeisokuType = CShort(temp)
                Case "[Auto_Test]" : Auto_Test = CBool(temp)
                ' A one-line block that adds the separator string to measurement environment gnum.
                ' It is kept apart from the 12-line [Keisoku] block, so that block's line count
                ' stays the same.
                Case "[Keisoku2]"
                    gnum = CShort(temp)
                    For i = 1 To 1
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[Sep_Str]" : EnvKeisoku.Sep_Str(gnum) = temp
                        End Select
                    Next
                ' A one-line block that adds the read wait to measurement environment gnum. It is
                ' separate from the main [Keisoku] block.
                Case "[Keisoku3]"
                    gnum = CShort(temp)
                    For i = 1 To 1
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[Read_Wait]" : EnvKeisoku.Read_Wait(gnum) = CShort(temp)
                        End Select
                    Next
                Case "[Mes_MarkLink]" : Mes_MarkLink = CBool(temp)
                ' A one-line block that adds the Hokan flag to controller gnum, outside the fixed
                ' 44-line [Controller] block.
                Case "[Controller2]"
                    gnum = CShort(temp)
                    For i = 1 To 1
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[Hokan]" : EnvController.Hokan(gnum) = CBool(temp)
                        End Select
                    Next
                ' Graphic axis view section: GraphicUsed is set, then exactly 11 lines follow. Its
                ' comma lists use zero-based indices 0 to 2 and need three fields each.
                Case "[GraphicAxisCtl]"
                    gnum = CShort(temp)
                    GraphicAxisCtl.GraphicUsed(gnum) = True
                    For i = 1 To 11
                        If EOF(f) Then
                            GoTo No_Data
                        End If
                        readStr = LineInput(f)
                        SeparateReadStr(readStr, buff, temp)
                        Select Case buff
                            Case "[AxisCtlType]" : GraphicAxisCtl.AxisCtlType(gnum) = CBool(temp)
                            Case "[Axis]"
                                str = Split(temp, ",")
                                ' Unlike the controller lists, field x is stored at index x
                                ' directly. For example, "1,2,3" puts 1 at index 0 and 3 at index
                                ' 2.
                                For x = 0 To 2
                                    GraphicAxisCtl.Axis(gnum, x) = CShort(str(x))
                                Next
                            Case "[Area]"
                                str = Split(temp, ",")
                                For x = 0 To 2
                                    GraphicAxisCtl.Area(gnum, x) = CDbl(str(x))
                                Next
                            Case "[Grid]" : GraphicAxisCtl.Grid(gnum) = CBool(temp)
                            Case "[Dir]"
                                str = Split(temp, ",")
                                For x = 0 To 2
                                    GraphicAxisCtl.AxisDir(gnum, x) = CBool(str(x))
                                Next
                            Case "[GridInterval]" : GraphicAxisCtl.GridInterval(gnum) = CDbl(temp)
                            Case "[Snap]" : GraphicAxisCtl.Snap(gnum) = CBool(temp)
                            Case "[MemoryNum]" : GraphicAxisCtl.MemoryNum(gnum) = CShort(temp)
                            ' The colours are read as Integer values and stored without checking.
                            Case "[GridColor]" : GraphicAxisCtl.GridColor(gnum) = CInt(temp)
                            Case "[GridJikuColor]" : GraphicAxisCtl.GridJikuColor(gnum) = CInt(temp)
                            Case "[AreaBackColor]" : GraphicAxisCtl.AreaBackColor(gnum) = CInt(temp)
                        End Select
                    Next
            End Select
        Loop

' Reached when the main loop ends, or by GoTo when the file ends inside a block. Both paths finish
' the same way.
No_Data:
        ' Plan.Comment is assigned only here, so a read that fails with an error keeps the old
        ' comment. A file with no comment lines sets it to an empty string.
        Plan.Comment = PlanComment

        ' Releases the file number taken from FreeFile. This is the only close on a successful
        ' read.
        FileClose(f)

        Exit Sub

' Runtime errors from anywhere in the method arrive here. Settings already assigned keep their new
' values, and Plan.Comment keeps its old one.
ErrorHandler:

        ' The message adds the method name, Err.Number and Err.Description under the localised
        ' text, so the user can report which conversion or index failed.
        If Langage = True Then
            MsgBox("設定ファイルの読み込みでエラーが発生しました。" & vbCrLf & vbCrLf & "(ReadSetFile " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.str1061 & vbCrLf & vbCrLf & "(ReadSetFile " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title) '設定ファイルの読み込みでエラーが発生しました。 
        End If
        ' The file is closed on the error path too. The sub then returns normally, so the caller
        ' is not told that the read failed.
        FileClose(f)

    End Sub
End Class
