' Tab 1 "プログラム指示計測" (program-directed measurement), against the simulated
' devices: a USB controller (SHOT/MARK-202, ID1), a GPIB instrument (address 5) and a GPIB control
' unit (address 7), registered on tab 0 as the operator does.
Imports SYMERA
Imports DeviceSim

''' <summary>
''' Tests the program-measurement tab: registered devices are placed at start, measure or end steps,
''' and a run moves the simulated stage and writes rows to a text output file. The helpers build on
''' each other. Register calls AddDevice once per device and then switches to tab 1. UseDevice
''' places a device from DeviceUseDialog, and TextOutput chooses text output. Measure replays the
''' start sequence step by step. Every dialog answer is queued with OnOpen before the click that
''' opens the modal dialog. State is shared through the program's globals (ExeProc and ExeMark
''' tables, Mes_Mode, Mes_Cnt, MsgTexts) and the SimBus devices, whose positions and read counts the
''' assertions inspect.
''' </summary>
Public Class ProgramTests

    ' 追加 (DeviceAddDialog), then 設定 (DeviceSetDialog: model, interface, port, 通信テスト which
    ' opens the port, and 動作設定 for an instrument or control unit).
    Private Shared Sub AddDevice(ByVal f As MainForm, ByVal kind As Short, ByVal ifNo As Short, ByVal port As Integer, Optional ByVal cmd As String = "", Optional ByVal reply As String = "")
        ' kind and ifNo are 1-based while the option arrays are 0-based, hence the minus one.
        OnOpen(Of DeviceAddDialog)(Sub(d)
                                       d.DeviceOption(kind - 1).Checked = True
                                       d.OKButton.PerformClick()
                                   End Sub)
        Click(f.CommandAdd)
        Dim n As Integer = f.ListView1.Items.Count
        f.ListView1.Items(n - 1).Selected = True
        OnOpen(Of DeviceSetDialog)(Sub(d)
                                       ' Only a controller chooses a model; instruments and
                                       ' control units keep the combo's default.
                                       If kind = 1 Then d.ComboDev.SelectedIndex = 4 ' SHOT/MARK-202
                                       d.IFOption(ifNo - 1).Checked = True
                                       d.ComboComm.SelectedIndex = port
                                       ' The test dialog is queued before 通信テスト is clicked;
                                       ' running the test and pressing OK opens the port, so the
                                       ' device counts as connected on tab 1.
                                       OnOpen(Of CommTestDialog)(Sub(c)
                                                                     c.TestButton.PerformClick()
                                                                     c.OKButton.PerformClick()
                                                                 End Sub)
                                       Click(d.CommandTest)
                                       ' The instrument and control unit dialogs open from
                                       ' CommandSet, so they are queued here and opened by the
                                       ' click further down.
                                       If kind = 2 Then OnOpen(Of DeviceKeisokuDialog)(Sub(k)
                                                                                          k.TextWrt.Text = cmd
                                                                                          k.OKButton.PerformClick()
                                                                                      End Sub)
                                       ' The control unit dialog stores its texts when they are validated.
                                       If kind = 3 Then OnOpen(Of DeviceSeigyoDialog)(Sub(s)
                                                                                         s.TextSeigyo.Text = cmd : s.Wrt_Str = cmd
                                                                                         s.TextRead.Text = reply : s.Red_Str = reply
                                                                                         s.OKButton.PerformClick()
                                                                                     End Sub)
                                       If kind > 1 Then Click(d.CommandSet)
                                       d.OKButton.PerformClick()
                                   End Sub)
        Click(f.CommandSet)
        ' The row is deselected so that the next call's selection is the only selected row.
        f.ListView1.Items(n - 1).Selected = False
    End Sub

    ' Devices 1 controller, 2 instrument "READ?", 3 control unit "OUT 1" answered "OK" (with rs232,
    ' an RS-232C instrument that cannot connect comes second). Then tab 1.
    Private Shared Sub Register(ByVal f As MainForm, Optional ByVal rs232 As Boolean = False)
        ' Interface 3 is USB, and port position 0 is ID1. The instrument and control unit use
        ' interface 2 (GPIB) at addresses 5 and 7.
        AddDevice(f, 1, 3, 0)
        If rs232 Then AddDevice(f, 2, 1, 0, "READ?")
        AddDevice(f, 2, 2, 5, "READ?")
        AddDevice(f, 3, 2, 7, "OUT 1", "OK")
        ' Entering tab 1 rebuilds its list from the registered devices.
        f.SSTab1.SelectedIndex = 1
    End Sub

    ' 追加 on tab 1: the device's row in DeviceUseDialog, a place (0 start, 1 measure, 2 end), an interval.
    Private Shared Sub UseDevice(ByVal f As MainForm, ByVal row As Integer, ByVal place As Integer, Optional ByVal interval As String = "0")
        ' row indexes the dialog's own list, which holds only connected devices, not the main
        ' device list.
        OnOpen(Of DeviceUseDialog)(Sub(d)
                                       d.ListViewDevice.Items(row).Selected = True
                                       d.ComboExePos.SelectedIndex = place
                                       d.TextInterval.Text = interval
                                       d.OKButton.PerformClick()
                                   End Sub)
        Click(f.AddCommand)
    End Sub

    Private Shared Sub SelectRow(ByVal f As MainForm, ByVal row As Integer)
        ' ToList copies the selection first, because clearing Selected changes SelectedItems while
        ' it is being enumerated.
        f.ListViewUse.SelectedItems.Cast(Of ListViewItem).ToList().ForEach(Sub(i) i.Selected = False)
        f.ListViewUse.Items(row).Selected = True
    End Sub

    Private Shared Function TextOutput(ByVal f As MainForm) As String
        ' Option 1 selects text output. The validating handler then stores the path in OutputFile,
        ' and the earlier delete means any file found later was written by the run.
        f.OptionForm(1).Checked = True
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "tprogram.txt")
        IO.File.Delete(file)
        f.TextFile.Text = file
        CallOn(f, "TextFile_Validating", f.TextFile, New System.ComponentModel.CancelEventArgs())
        Return file
    End Function

    ' What StartMes_Click does after its licence re-check (Check_Protect_InStart), which refuses here.
    Private Shared Sub Measure(ByVal f As MainForm)
        ' Each step is asserted, so a failing step stops the test at that step instead of running
        ' on.
        Assert.True(Check_Exe_Comm())
        Assert.True(CallOn(f, "CheckPitchBai"))
        Exe_Stop = False : Timer_Flg = True : f.StopMes.Enabled = True
        CallOn(f, "Stop_Operation", False, Mes_Mode = 2)
        ' In mode 1 the file is opened on every start. In mode 2 (manual) it is opened only while
        ' Manual_Mes_Flg is still False; after that the flag stays True and later starts append to
        ' the same file.
        If Mes_Mode = 1 Or Not CBool(Field(f, "Manual_Mes_Flg")) Then
            Assert.True(Open_File())
            SetField(f, "Manual_Mes_Flg", Mes_Mode = 2)
        End If
        Set_Start_Data(0)
        If Mes_Mode = 1 Then Assert.True(Exe_StartEnd(1))
        Assert.True(Exe_GetIniPos(2))
        ' Mode 1 repeats the sweep Mes_Cnt times; any other mode sweeps once. Start and end steps,
        ' and closing the file, happen only in mode 1.
        Dim cnt As Integer = If(Mes_Mode = 1, Mes_Cnt, 1)
        For i As Integer = 1 To cnt
            Set_Start_Data(0)
            Assert.True(Exe_Mesure(2))
            ' Between passes the stage goes back to its initial position; after the last pass this
            ' is skipped.
            If i <> cnt Then Assert.True(Exe_SetIniPos(2))
        Next
        Set_Start_Data(0)
        If Mes_Mode = 1 Then
            Assert.True(Exe_StartEnd(3))
            Assert.True(Close_File())
        End If
        CallOn(f, "Stop_Operation", Mes_Mode = 1, True)
    End Sub

    Private Shared Function Rows(ByVal file As String) As String()
        ' Skips the header line and stops at the first blank line, which is where the footer
        ' begins.
        Return IO.File.ReadAllLines(file).Skip(1).TakeWhile(Function(l) l.Trim() <> "").ToArray()
    End Function

    <Fact> Public Sub EnteringTheTabRebuildsTheListAndOffersAResetForUnconnectedDevices()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Register(f)
                   ' On tab 1 the start and stop buttons are shown and both device file menus are
                   ' disabled.
                   Assert.True(f.StartMes.Visible And f.StopMes.Visible)
                   Assert.False(f.Mnu_DeviceFile_Load.Enabled Or f.Mnu_DeviceFile_Save.Enabled)
                   UseDevice(f, 0, 1) : UseDevice(f, 1, 1)
                   f.SSTab1.SelectedIndex = 0
                   Assert.False(f.StartMes.Visible)
                   ' A settings load without the automatic test leaves the question pending.
                   CallOn(f, "AutoTest")
                   f.SSTab1.SelectedIndex = 1
                   Assert.Empty(MsgTexts)
                   Assert.Equal(2, f.ListViewUse.Items.Count)
                   f.SSTab1.SelectedIndex = 0
                   Set_Comm_State(3, 1, 0) ' the controller's port closes
                   CallOn(f, "AutoTest")
                   MsgAnswer = "No"
                   f.SSTab1.SelectedIndex = 1
                   ' "No" keeps the placed entries even though the controller is not connected.
                   Assert.Contains(Global.SYMERA.My.Resources.str1045, MsgTexts.Single())
                   Assert.Equal(2, f.ListViewUse.Items.Count)
                   f.SSTab1.SelectedIndex = 0
                   CallOn(f, "AutoTest")
                   ' "Yes" clears both the list and the step and mark tables.
                   MsgAnswer = "Yes"
                   f.SSTab1.SelectedIndex = 1
                   Assert.Equal(2, MsgTexts.Count)
                   Assert.Equal(0, f.ListViewUse.Items.Count)
                   Assert.Equal(0, ExeProc(2).Exe_Cnt + ExeMark.Mark_Cnt)
               End Sub)
    End Sub

    <Fact> Public Sub AddPutsThePickedDeviceIntoItsPlace()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   ' With the RS-232C instrument registered second, the devices are 1 controller,
                   ' 2 RS-232C instrument, 3 GPIB instrument and 4 control unit. The dialog rows
                   ' 0, 1 and 2 are therefore devices 1, 3 and 4.
                   Register(f, True)
                   ' The dialog lists the connected devices only: 1, 3 and 4.
                   UseDevice(f, 1, 1, "3")
                   UseDevice(f, 0, 1)
                   UseDevice(f, 2, 0, "1500")
                   Dim shown As String = ""
                   OnOpen(Of DeviceUseDialog)(Sub(d)
                                                  ' Records columns and rows as text; a count of 3
                                                  ' rows confirms that the unconnected device is left
                                                  ' out.
                                                  shown = d.ListViewDevice.Columns.Count & "/" & d.ListViewDevice.Items.Count
                                                  d.CancelButton_Renamed.PerformClick()
                                              End Sub)
                   Click(f.AddCommand)
                   Assert.Equal("3/3", shown)
                   ' The tables are 1-based, so index 0 is skipped. Place 0 fills ExeProc(1) and
                   ' place 1 fills ExeProc(2), and entries keep the order in which they were
                   ' added: device 3 first, then 1.
                   Assert.Equal({3S, 1S}, ExeProc(2).Exe_Tbl.Skip(1).Take(ExeProc(2).Exe_Cnt))
                   Assert.Equal(3S, ExeProc(2).Exe_Wait(1))
                   Assert.Equal({4S}, ExeProc(1).Exe_Tbl.Skip(1).Take(ExeProc(1).Exe_Cnt))
                   Assert.Equal(1500S, ExeProc(1).Exe_Wait(1))
                   Assert.Equal(0, ExeProc(3).Exe_Cnt)
                   ' Only the controller of the measure place goes into the mark table.
                   Assert.Equal({1S}, ExeMark.Mark_Tbl.Skip(1).Take(ExeMark.Mark_Cnt))
                   Dim texts = f.ListViewUse.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
                   ' The rows are sorted before comparing, so only their content is checked, not
                   ' their order.
                   Assert.Equal({"Control Device|GPIB|Address7|Start|1500", "Controller|USB|ID1|Measure|0", "Measuring Instrument|GPIB|Address5|Measure|3"}, texts.OrderBy(Function(t) t))
               End Sub)
    End Sub

    <Fact> Public Sub RemoveAndClearAreRefusedWhileAStageWindowIsOpen()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Register(f)
                   UseDevice(f, 0, 1) : UseDevice(f, 1, 1)
                   SelectRow(f, 0)
                   Click(f.CommandStage)
                   Dim stage As AxisCtlForm = Application.OpenForms.OfType(Of AxisCtlForm)().Single()
                   Click(f.DelCommand)
                   Click(f.ClearCommand)
                   ' Only the messages containing "in use" are compared: one refusal for removing
                   ' and one for clearing. Both list entries remain.
                   Assert.Equal({Global.SYMERA.My.Resources.str1040, Global.SYMERA.My.Resources.str1047}, MsgTexts.Where(Function(t) t.Contains("in use")))
                   Assert.Equal(2, f.ListViewUse.Items.Count)
                   stage.Close()
                   SelectRow(f, 0)
                   Click(f.DelCommand)
                   ' Removing the controller leaves the instrument first and empties the mark
                   ' table.
                   Assert.Equal("Measuring Instrument", f.ListViewUse.Items(0).Text)
                   Assert.Equal({2S}, ExeProc(2).Exe_Tbl.Skip(1).Take(ExeProc(2).Exe_Cnt))
                   Assert.Equal(0, ExeMark.Mark_Cnt)
                   Click(f.ClearCommand)
                   Assert.Equal(0, f.ListViewUse.Items.Count + ExeProc(2).Exe_Cnt)
               End Sub)
    End Sub

    <Fact> Public Sub SelectingAnEntryShowsItAndSettingEditsIt()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Register(f)
                   UseDevice(f, 0, 1) : UseDevice(f, 1, 1, "2")
                   SelectRow(f, 0)
                   Assert.True(f.FrameInfo(0).Visible)
                   Assert.Equal("Controller", f.FrameInfo(0).Text)
                   ' Pitch 1000 and travel 2000 give 0, 1000 and 2000 on each axis, so 3 × 3 = 9
                   ' points.
                   Assert.Equal({"1000", "2000", "9"}, {f.TextPitch(0).Text, f.TextMove(0).Text, f.TextMesNum.Text})
                   SelectRow(f, 1)
                   Assert.False(f.FrameInfo(0).Visible)
                   Assert.Equal("READ?", f.TextSokutei.Text)
                   Dim shown As String = ""
                   OnOpen(Of DeviceKeisokuDialog)(Sub(k)
                                                      ' The dialog shows its interval frame, pre-filled
                                                      ' with the wait of 2 that was given when the device
                                                      ' was placed.
                                                      shown = k.FrameInterval.Visible & k.TextInterval.Text
                                                      k.TextWrt.Text = "MEAS?" : k.TextInterval.Text = "5"
                                                      k.OKButton.PerformClick()
                                                  End Sub)
                   Click(f.CommandEnv)
                   Assert.Equal("True2", shown)
                   Assert.Equal("MEAS?", EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(2)))
                   ' The instrument is the second entry of the measure table, so its new wait is
                   ' stored at index 2.
                   Assert.Equal(5S, ExeProc(2).Exe_Wait(2))
                   Assert.Equal("5", f.ListViewUse.Items(1).SubItems(4).Text)
               End Sub)
    End Sub

    <Fact> Public Sub StageButtonOpensTheWindowOfTheChosenController()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Register(f)
                   UseDevice(f, 0, 1) : UseDevice(f, 1, 1)
                   SelectRow(f, 1)
                   Click(f.CommandStage)
                   ' Stage on a row that is not a controller is refused with a single message.
                   Assert.Equal(Global.SYMERA.My.Resources.str1050, MsgTexts.Single())
                   ' The graphic screen type, chosen in the controller's settings.
                   GraphicAxisCtl.AxisCtlType(DeviceList.Dev_Env(1)) = True
                   SelectRow(f, 0)
                   Click(f.CommandStage)
                   Dim g As GraphicAxisCtlForm = Application.OpenForms.OfType(Of GraphicAxisCtlForm)().Single()
                   ' The window opens for list number 1, and SGForm(1) shows it as open until it
                   ' is closed.
                   Assert.Equal(1S, g.ListNum)
                   Assert.True(SGForm(1))
                   g.Close()
                   Assert.False(SGForm(1))
               End Sub)
    End Sub

    <Fact> Public Sub ModeAndCountFollowTheComboAndTheBox()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   f.SSTab1.SelectedIndex = 1
                   Dim validate = Sub(t As String)
                                      f.TextCnt.Text = t
                                      CallOn(f, "TextCnt_Validating", f.TextCnt, New System.ComponentModel.CancelEventArgs())
                                  End Sub
                   ' Index 2 is the manual mode, which disables the count box and shows "---".
                   f.ComboFunc.SelectedIndex = 2
                   Assert.Equal({2S, 0S}, {Mes_Mode, CShort(Mes_MarkLink)})
                   Assert.Equal("---", f.TextCnt.Text)
                   Assert.False(f.TextCnt.Enabled)
                   f.ComboFunc.SelectedIndex = 0
                   validate("12")
                   Assert.Equal(12S, Mes_Cnt)
                   validate("0")
                   validate("1000")
                   ' Both 0 and 1000 are outside 1 to 999; each one is refused, and both the count
                   ' and the box go back to 12.
                   Assert.Equal({"Count = 1 -> 999", "Count = 1 -> 999"}, MsgTexts)
                   Assert.Equal({12S, 12S}, {Mes_Cnt, CShort(f.TextCnt.Text)})
                   f.ComboFunc.SelectedIndex = 1
                   ' Index 1 sets mark link to -1 (True), and in that mode the count box sets the
                   ' count to 1.
                   Assert.Equal({1S, -1S}, {Mes_Mode, CShort(Mes_MarkLink)})
                   validate("12")
                   Assert.Equal(1S, Mes_Cnt)
               End Sub)
    End Sub

    <Fact> Public Sub OutputFormatAndFileName()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   f.SSTab1.SelectedIndex = 1
                   Dim file As String = TextOutput(f)
                   ' A True Boolean converts to -1, so negating it gives 1. Format and button
                   ' state are compared as numbers.
                   Assert.Equal({1S, 1S}, {OutputFormat, CShort(-CInt(f.CommandRefFile.Enabled))})
                   Assert.Equal(file, OutputFile)
                   f.OptionForm(0).Checked = True
                   Assert.Equal({0S, 0S}, {OutputFormat, CShort(-CInt(f.CommandRefFile.Enabled))})
                   ' Switching back to option 0 empties both OutputFile and the box.
                   Assert.Equal("", OutputFile & f.TextFile.Text)
               End Sub)
    End Sub

    <Fact> Public Sub MeasurementWritesOneRowPerGridPoint()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Register(f)
                   UseDevice(f, 0, 1) : UseDevice(f, 1, 1)
                   Dim file As String = TextOutput(f)
                   f.TextCnt.Text = "2"
                   CallOn(f, "TextCnt_Validating", f.TextCnt, New System.ComponentModel.CancelEventArgs())
                   ' The starting position is recorded because the stage does not start at zero;
                   ' every expected position is an offset from it.
                   Dim x0 As Double = SimBus.Device("USB1").Pos(1), y0 As Double = SimBus.Device("USB1").Pos(2)
                   Measure(f)
                   Dim lines As String() = IO.File.ReadAllLines(file)
                   Assert.Equal("Controller:Axis1, Controller:Axis2, Measuring Instrument, ", lines(0))
                   Dim data As String() = Rows(file)
                   ' 9 grid points times the 2 passes set by the count box gives 18 rows.
                   Assert.Equal(18, data.Length)
                   Dim readings As New List(Of String)
                   For k As Integer = 0 To 17
                       ' Every column is padded to Text_SpaceNum (15); axis 1 steps fastest, and the
                       ' second pass starts again from the first point.
                       Assert.Equal(45, data(k).Length)
                       ' For example, k = 4 expects axis 1 at x0 + 1000 × (4 Mod 3) = x0 + 1000
                       ' and axis 2 at y0 + 1000 × ((4 Mod 9) \ 3) = y0 + 1000. At k = 9 both
                       ' offsets wrap back to 0.
                       Assert.Equal(x0 + 1000 * (k Mod 3), Val(Mid(data(k), 1, 15)))
                       Assert.Equal(y0 + 1000 * ((k Mod 9) \ 3), Val(Mid(data(k), 16, 15)))
                       readings.Add(Mid(data(k), 31).Trim())
                   Next
                   ' Every reading is different, so each row comes from a new read of the
                   ' instrument.
                   Assert.Equal(18, readings.Distinct().Count())
                   Assert.All(readings, Sub(r) Assert.Matches("^[0-9]+\.[0-9]{3},$", r))
                   Assert.Equal({" ", "Measurement Date:" & Today}, lines.Skip(19).Take(2))
                   Assert.StartsWith("Start Time:", lines(21))
                   Assert.StartsWith("End Time:", lines(22))
                   ' Each sweep returns (SetPos), so the stage ends where it started.
                   Assert.Equal({x0, y0}, {SimBus.Device("USB1").Pos(1), SimBus.Device("USB1").Pos(2)})
               End Sub)
    End Sub

    <Fact> Public Sub StartAndEndStepsDriveEachDeviceOnce()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Register(f)
                   ' All three devices are placed at the start step.
                   UseDevice(f, 0, 0) : UseDevice(f, 1, 0) : UseDevice(f, 2, 0)
                   Dim inst As Short = DeviceList.Dev_Env(2), unit As Short = DeviceList.Dev_Env(3)
                   EnvKeisoku.Dummy_Num(inst) = 2
                   SimBus.Device("USB1").Pos(1) = 5000
                   Dim reads As Integer = SimBus.Device("GPIB5").Reads
                   Return_Org = True : Exe_Stop = False
                   Assert.True(Exe_StartEnd(1))
                   ' Origin return, then one pitch; the instrument reads once plus two dummy reads.
                   Assert.Equal({1000.0, 1000.0}, {SimBus.Device("USB1").Pos(1), SimBus.Device("USB1").Pos(2)})
                   Assert.Equal(reads + 3, SimBus.Device("GPIB5").Reads)
                   Assert.Matches("^[0-9]+\.[0-9]{3}$", EnvKeisoku.Red_Str(inst))
                   Return_Org = False
                   ' A port without a delimiter still gives the reading.
                   GPobj(5).Delimiter = ""
                   Assert.True(Exe_StartEnd(1))
                   ' Without origin return the stage moves one more pitch, from 1000 to 2000.
                   Assert.Equal(2000.0, SimBus.Device("USB1").Pos(1))
                   ' The pattern also allows a minus sign for the reading taken without a
                   ' delimiter.
                   Assert.Matches("^-?[0-9]+\.[0-9]{3}$", EnvKeisoku.Red_Str(inst))
                   EnvSeigyo.Red_Str(unit) = "DONE"
                   ' The control unit is configured to be answered "OK", so expecting "DONE" fails
                   ' the step with the first message. Closing the instrument's port then fails it
                   ' with the second message.
                   Assert.False(Exe_StartEnd(1))
                   GPobj(5).SGIOClose()
                   Assert.False(Exe_StartEnd(1))
                   Assert.Equal({Global.SYMERA.My.Resources.str1070, Global.SYMERA.My.Resources.str1069}, MsgTexts)
               End Sub)
    End Sub

    <Fact> Public Sub GridFollowsTheRunOrderAndSweepsBackAndForth()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Register(f)
                   UseDevice(f, 0, 1)
                   Dim env As Short = DeviceList.Dev_Env(1)
                   ' Axis 2 runs first and, without return (SetPos off), reverses on each sweep.
                   EnvController.Turn(env, 1) = 2 : EnvController.Turn(env, 2) = 1
                   EnvController.SetPos(env, 2) = False
                   Dim file As String = TextOutput(f)
                   Dim y0 As Double = SimBus.Device("USB1").Pos(2)
                   Measure(f)
                   ' The column order follows the run order, so axis 2 comes first.
                   Assert.Equal("Controller:Axis2, Controller:Axis1, ", IO.File.ReadAllLines(file)(0))
                   Dim ys = Rows(file).Select(Function(r) Val(Mid(r, 1, 15)) - y0)
                   ' Axis 2 steps 0, 1000, 2000, then comes back 2000, 1000, 0 on the next sweep,
                   ' then goes up again. Axis 1 moves one pitch between sweeps.
                   Assert.Equal({0.0, 1000, 2000, 2000, 1000, 0, 0, 1000, 2000}, ys)
               End Sub)
    End Sub

    <Fact> Public Sub StopClosesTheManualMeasurementFile()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Register(f)
                   UseDevice(f, 0, 1) : UseDevice(f, 1, 1)
                   Dim file As String = TextOutput(f)
                   ' Manual mode: each start measures once, and the file stays open between
                   ' starts.
                   f.ComboFunc.SelectedIndex = 2
                   Measure(f)
                   ' The second start finds Manual_Mes_Flg set and appends to the same file.
                   Measure(f)
                   Assert.True(f.StopMes.Enabled)
                   ' Stop clears the flag and closes the file; the file's last line is then the
                   ' end time.
                   Click(f.StopMes)
                   Assert.False(CBool(Field(f, "Manual_Mes_Flg")))
                   Assert.Equal({Global.SYMERA.My.Resources.str1053}, MsgTexts)
                   ' One row per start, in the same file, then the footer.
                   Assert.Equal(2, Rows(file).Length)
                   Assert.StartsWith("End Time:", IO.File.ReadAllLines(file).Last())
               End Sub)
    End Sub

    <Fact> Public Sub PitchMustBeAWholeMultipleOfThePulseRate()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Register(f)
                   UseDevice(f, 0, 1)
                   Dim env As Short = DeviceList.Dev_Env(1)
                   Dim check = Function(unit As String, pitch As Double, rate As Double) As Boolean
                                   EnvController.unit(env, 1) = unit
                                   EnvController.Pitch(env, 1) = pitch
                                   EnvController.PulseRate(env, 1) = rate
                                   Return CallOn(f, "CheckPitchBai")
                               End Function
                   ' In Pulse units 10/3 passes, so the multiple check does not apply to them.
                   Assert.True(check("Pulse", 10, 3))
                   ' 1000/0.05 is 20000 and 0.3/0.1 is 3. In floating point 0.3/0.1 is
                   ' 2.9999999999999996, so the check must allow for rounding.
                   Assert.True(check("um", 1000, 0.05))
                   Assert.True(check("um", 0.3, 0.1))
                   ' 10/3 in degrees and 0.0000025/0.05 are not whole numbers, so each is refused
                   ' with a message naming the controller and axis.
                   Assert.False(check("deg", 10, 3))
                   Assert.False(check("um", 0.0000025, 0.05))
                   ' An axis that is not connected is skipped, so a pitch that would otherwise
                   ' fail passes.
                   EnvController.Connect(env, 1) = False
                   Assert.True(check("um", 10, 3))
                   Assert.Equal(2, MsgTexts.Count)
                   Assert.Equal(Global.SYMERA.My.Resources.str1063 & vbCrLf & "(Controller Axis1)", MsgTexts(0))
               End Sub)
    End Sub

    <Fact> Public Sub TextRowsPadEachColumnAfterTheTimeColumn()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Register(f)
                   UseDevice(f, 0, 1) : UseDevice(f, 2, 1)
                   ' With axis 1 disconnected, only axis 2 and the control unit give columns.
                   EnvController.Connect(DeviceList.Dev_Env(1), 1) = False
                   Dim file As String = TextOutput(f)
                   ' Time_Write adds the elapsed time column first, and each field with its comma
                   ' is padded to 12.
                   Time_Write = True : Text_SpaceNum = 12 : Timer_Flg = True
                   Dim y As String = MarkCtl(DeviceList.Dev_Env(1), 1).GetPosition()
                   Assert.True(Open_File())
                   ' Writes one row directly. The control unit's column shows its command "OUT 1".
                   Assert.True(Set_WrtData(2, ""))
                   Assert.True(Close_File())
                   Assert.Equal({"Elapsed Time(s), Controller:Axis2, Control Device, ", "0,".PadRight(12) & (y & ",").PadRight(12) & "OUT 1,".PadRight(12)}, IO.File.ReadAllLines(file).Take(2))
               End Sub)
    End Sub

    <Fact> Public Sub RefusedLicenceRecheckStopsTheStart()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Register(f)
                   UseDevice(f, 0, 1) : UseDevice(f, 1, 1)
                   Dim file As String = TextOutput(f)
                   Dim x0 As Double = SimBus.Device("USB1").Pos(1)
                   ' The licence check that Measure leaves out is refused here, so the start stops
                   ' before anything runs.
                   Click(f.StartMes)
                   Assert.StartsWith("Failed to get the License!!", MsgTexts.Single())
                   ' Nothing is written or moved, and the buttons stay as they were before the
                   ' start.
                   Assert.False(IO.File.Exists(file))
                   Assert.True(f.StartMes.Enabled And Not f.StopMes.Enabled)
                   Assert.Equal(x0, SimBus.Device("USB1").Pos(1))
               End Sub)
    End Sub

    <Fact> Public Sub SeparateReadStrSplitsItemAndValue()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   ' item and value start as "x", so the "|" results show that SeparateReadStr
                   ' overwrites both even when it finds nothing.
                   Dim split = Function(w As String) As String
                                   Dim item As String = "x", value As String = "x"
                                   f.SeparateReadStr(w, item, value)
                                   Return item & "|" & value
                               End Function
                   ' The item runs from the first "[" to the next "]", and the value is everything
                   ' after it.
                   Assert.Equal("[A]|12", split("[A]12"))
                   ' Text before the "[" is dropped.
                   Assert.Equal("[Speed]|100", split("x[Speed]100"))
                   Assert.Equal("[A]|", split("[A]"))
                   ' A "]" before the first "[" is ignored, so "]a[b]c" gives "[b]" and "c".
                   Assert.Equal("[b]|c", split("]a[b]c"))
                   ' If either bracket is missing, both outputs are empty.
                   Assert.Equal("|", split("[A12"))
                   Assert.Equal("|", split("A]12"))
               End Sub)
    End Sub
End Class
