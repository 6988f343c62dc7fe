' SYMERA tab 0 "device registration" and the device set-up dialogs, against the
' simulated devices.
Imports SYMERA
Imports sigma_usb32lib

''' <summary>
''' Every test runs its body through RunSta and drives the window from Start by clicking its
''' buttons. Each dialog a click opens is answered by the action handed to OnOpen just before that
''' click. The outcome is then read from SYMERA's shared tables (DeviceList, EnvController,
''' EnvKeisoku, EnvSeigyo, the USBobj, GPobj and RSobj ports) and from MsgTexts.
''' </summary>
Public Class DeviceTests
    ' Adds a device of Kind (1 controller, 2 instrument, 3 control unit) through DeviceAddDialog
    ' and returns its row number.
    Private Shared Function AddDevice(ByVal f As MainForm, ByVal Kind As Short) As Short
        ' DeviceOption counts from 0, so Kind 1 checks DeviceOption(0). The row returned is the
        ' list's item count, which is the last row. It is the new device only when the add
        ' appended one; after a cancelled or refused add it is the previous last row.
        OnOpen(Of DeviceAddDialog)(Sub(d)
            d.DeviceOption(Kind - 1).Checked = True
            d.OKButton.PerformClick()
        End Sub)
        Click(f.CommandAdd)
        Return CShort(f.ListView1.Items.Count)
    End Function

    ''' <summary>
    ''' Clears every selection first, so that only Row ends up selected.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal f As MainForm, ByVal Row As Short)
        For Each it As ListViewItem In f.ListView1.Items
            it.Selected = False
        Next
        ' Row counts from 1 like DeviceList, but ListView items count from 0, so row 2 is
        ' Items(1).
        f.ListView1.Items(Row - 1).Selected = True
        ' DoEvents lets the pending selection messages be handled before the caller clicks a
        ' button that reads the selection.
        Application.DoEvents()
    End Sub

    ' Opens 設定 on Row and answers DeviceSetDialog with Answer.
    Private Shared Sub Configure(ByVal f As MainForm, ByVal Row As Short, ByVal Answer As Action(Of DeviceSetDialog))
        SelectRow(f, Row)
        ' The answer is set up before CommandSet is clicked. Every helper here keeps this order:
        ' OnOpen first, then the click that shows the dialog.
        OnOpen(Of DeviceSetDialog)(Answer)
        Click(f.CommandSet)
    End Sub

    ' Runs the communication test of an open DeviceSetDialog and answers it with OK.
    Private Shared Sub CommTest(ByVal d As DeviceSetDialog)
        ' Runs the test once with the dialog's current settings, then closes it with OK.
        OnOpen(Of CommTestDialog)(Sub(t)
            Click(t.TestButton)
            Click(t.OKButton)
        End Sub)
        Click(d.CommandTest)
    End Sub

    ' Clicks Btn and returns the forms of type T that it opened.
    Private Shared Function Opened(Of T As Form)(ByVal Btn As Button) As List(Of T)
        ' The forms of type T that are open before the click are noted, so Except leaves only
        ' those the click opened. A click that opens no new window of that type gives an empty
        ' list.
        Dim before As List(Of T) = Application.OpenForms.OfType(Of T)().ToList()
        Click(Btn)
        Return Application.OpenForms.OfType(Of T)().Except(before).ToList()
    End Function

    ' Adds a controller and sets it up through the dialogs as a SHOT-302GS on USB ID Id; the
    ' communication test opens the port, so the device ends connected. Returns its row number.
    Private Shared Function AddUsbController(ByVal f As MainForm, Optional ByVal Id As Short = 1) As Short
        Dim row As Short = AddDevice(f, 1)
        Configure(f, row, Sub(d)
            ' Model index 22 is the SHOT-302GS, as CommitMakesUsbControllerConnected checks
            ' through the SHOT302GS object that the row gets.
            d.ComboDev.SelectedIndex = 22
            ' IFOption(2) is USB, IFOption(1) is GPIB and IFOption(0) is RS-232C, as the settings
            ' dialogs they bring up in CommSettingsAreKeptOnOKOnly show.
            d.IFOption(2).Checked = True
            ' The USB list starts at ID1, so Id 1 selects index 0 and ends on USBobj(1).
            d.ComboComm.SelectedIndex = Id - 1
            CommTest(d)
            Click(d.OKButton)
        End Sub)
        Return row
    End Function

    ' Measurement style.
    <Fact> Public Sub MeasurementStyleShowsItsTab()
        RunSta(Sub()
            Dim f As MainForm = Start()
            ' Index 1 of ComboFuncMain is expected to set KeisokuType to 1 and swap
            ' _SSTab1_TabPage2 in for _SSTab1_TabPage1; index 0 swaps them back.
            f.ComboFuncMain.SelectedIndex = 1
            Assert.Equal(1S, KeisokuType)
            Assert.Contains(f._SSTab1_TabPage2, f.SSTab1.TabPages.Cast(Of TabPage))
            Assert.DoesNotContain(f._SSTab1_TabPage1, f.SSTab1.TabPages.Cast(Of TabPage))
            ' Swapping tabs must not change the style combo itself: it stays at two items.
            Assert.Equal(2, f.ComboFuncMain.Items.Count)
            f.ComboFuncMain.SelectedIndex = 0
            Assert.Equal(0S, KeisokuType)
            Assert.Contains(f._SSTab1_TabPage1, f.SSTab1.TabPages.Cast(Of TabPage))
            Assert.DoesNotContain(f._SSTab1_TabPage2, f.SSTab1.TabPages.Cast(Of TabPage))
        End Sub)
    End Sub

    ' Add a device.
    <Fact> Public Sub AddDeviceGivesUnknownRowAndClaimsSlots()
        RunSta(Sub()
            Dim f As MainForm = Start()
            ' Each kind gets its own row, in order 1 to 3, and Dev_Env 1 every time. Controllers,
            ' instruments and control units take slots from separate tables (EnvController,
            ' EnvKeisoku, EnvSeigyo), and each kind claims slot 1 of its own table.
            For kind As Short = 1 To 3
                Dim row As Short = AddDevice(f, kind)
                Assert.Equal(kind, row)
                Assert.Equal(kind, DeviceList.Dev_kind(row))
                Assert.Equal(1S, DeviceList.Dev_Env(row))
                Dim it As ListViewItem = f.ListView1.Items(row - 1)
                Assert.Equal({"Unknown", "Unknown", "Disable"}, {it.SubItems(1).Text, it.SubItems(2).Text, it.SubItems(3).Text})
            Next
            Assert.True(EnvController.Enable(1) And EnvKeisoku.Enable(1) And EnvSeigyo.Enable(1))
            ' A cancelled add must leave the list at three rows.
            OnOpen(Of DeviceAddDialog)(Sub(d) d.CancelButton_Renamed.PerformClick())
            Click(f.CommandAdd)
            Assert.Equal(3, f.ListView1.Items.Count)
        End Sub)
    End Sub

    ' Controller model.
    <Fact> Public Sub ModelChoiceSetsInterfacesAndDefaults()
        RunSta(Sub()
            Dim f As MainForm = Start()
            Dim row As Short = AddDevice(f, 1)
            Configure(f, row, Sub(d)
                ' Model index 2 takes RS-232C only: GPIB and USB are disabled. The choice writes
                ' ControllerType 3 and its default speed into EnvController slot 1 while the
                ' dialog is still open.
                d.ComboDev.SelectedIndex = 2
                Assert.False(d.IFOption(1).Enabled Or d.IFOption(2).Enabled)
                Assert.Equal(3S, EnvController.ControllerType(1))
                Assert.Equal("1S50F100R10S50F100R10", EnvController.Speed1(1, 1))
                ' Model index 23 enables GPIB and USB again and gives four axes. After OK the row
                ' carries mark 61, and SGobj(1) becomes a SHOT304GS.
                d.ComboDev.SelectedIndex = 23
                Assert.True(d.IFOption(1).Enabled And d.IFOption(2).Enabled)
                Assert.Equal(4S, EnvController.AxisNum(1))
                Click(d.OKButton)
            End Sub)
            Assert.Equal(61S, DeviceList.Dev_Mark(row))
            Assert.IsType(Of SHOT304GS)(SGobj(1))
        End Sub)
    End Sub

    ' Interface, port and link state.
    <Fact> Public Sub PortChoiceShowsLinkState()
        RunSta(Sub()
            Dim f As MainForm = Start()
            Dim row As Short = AddDevice(f, 1)
            ' In the USB stub the connected flag is shared by all USBClass objects, so connecting
            ' USBobj(0) lets SGIOOpen succeed on every ID. USBobj(2), which is ID2, is opened here
            ' before the dialog looks at it.
            USBobj(0).Driver_Connect(0)
            USBobj(2).SGIOOpen()
            Configure(f, row, Sub(d)
                d.ComboDev.SelectedIndex = 4
                d.IFOption(1).Checked = True
                ' The GPIB list has 31 entries. The USB list names ID1 to ID8, so ID8 is index 7.
                Assert.Equal(31, d.ComboComm.Items.Count)
                d.IFOption(2).Checked = True
                Assert.Equal("ID8", d.ComboComm.Items(7))
                ' Before ID2 is chosen, PictureState(0) shows. Switching to ID2, whose port is
                ' already open, shows PictureState(1) instead.
                Assert.True(d.PictureState(0).Visible)
                d.ComboComm.SelectedIndex = 1
                Assert.True(d.PictureState(1).Visible And Not d.PictureState(0).Visible)
                Click(d.OKButton)
            End Sub)
            ' OK stores interface 3 (USB), port number 2 and state 1, since ID2 was already open,
            ' and the list shows "ID2".
            Assert.Equal({3S, 2S, 1S}, {DeviceList.Dev_IF(row), DeviceList.Dev_No(row), DeviceList.Dev_State(row)})
            Assert.Equal("ID2", f.ListView1.Items(row - 1).SubItems(2).Text)
        End Sub)
    End Sub

    ' Communication settings.
    <Fact> Public Sub CommSettingsAreKeptOnOKOnly()
        RunSta(Sub()
            Dim f As MainForm = Start()
            Dim row As Short = AddDevice(f, 1)
            Configure(f, row, Sub(d)
                ' Each click of CommandComm opens the settings dialog of whichever interface is
                ' checked at that moment, for the port selected.
                d.ComboDev.SelectedIndex = 4
                d.IFOption(2).Checked = True
                d.ComboComm.SelectedIndex = 2
                OnOpen(Of USB_Settings)(Sub(u)
                    ' OK keeps a timeout of 250 on USBobj(3), because index 2 is ID3. The later
                    ' Cancel drops the 900.
                    u.TimeOut = 250
                    u.OKButton.PerformClick()
                End Sub)
                Click(d.CommandComm)
                OnOpen(Of USB_Settings)(Sub(u)
                    u.TimeOut = 900
                    u.CancelBtn.PerformClick()
                End Sub)
                Click(d.CommandComm)
                d.IFOption(1).Checked = True
                d.ComboComm.SelectedIndex = 5
                ' GPIB index 5 is GPobj(5), because the GPIB list starts at address 0. In the USB
                ' and RS-232C lists, by contrast, index 1 means port 2.
                OnOpen(Of GPIB_Settings)(Sub(g)
                    g.TextTimeOut.Text = "0.5"
                    g.OKButton.PerformClick()
                End Sub)
                Click(d.CommandComm)
                d.IFOption(0).Checked = True
                d.ComboComm.SelectedIndex = 1
                OnOpen(Of RS232C_Settings)(Sub(r)
                    r.BaudRate = 19200
                    ' BinDlm "0D" is read as hexadecimal and gives BinDlmVal 13.
                    r.BinDlm = "0D"
                    r.OKButton.PerformClick()
                End Sub)
                Click(d.CommandComm)
                ' Cancelling the set-up dialog leaves the port settings in place: all four values
                ' asserted below were set through it and are still there.
                Click(d.CancelButton_Renamed)
            End Sub)
            Assert.Equal(250, USBobj(3).TimeOut)
            Assert.Equal(0.5!, GPobj(5).TimeOut)
            Assert.Equal(19200, RSobj(2).Baudrate)
            Assert.Equal(13, RSobj(2).BinDlmVal)
        End Sub)
    End Sub

    ' Action settings of a controller, screen type.
    <Fact> Public Sub ControllerSettingsAreCopiedOnOKOnly()
        RunSta(Sub()
            Dim f As MainForm = Start()
            Dim row As Short = AddDevice(f, 1)
            Configure(f, row, Sub(d)
                d.ComboDev.SelectedIndex = 0
                OnOpen(Of DeviceControllerDialog)(Sub(c)
                    c.TextStopTimeOut.Text = "45"
                    c._OptAxisCtlType_1.Checked = True
                    ' A speed typed for axis 1 is stored in capitals and copied to axis 2.
                    c.FGridCSG.CurrentCell = c.FGridCSG(2, 6)
                    ' BeginEdit, setting EditingControl.Text and EndEdit put the value through the
                    ' grid's editing path, as typing would, rather than writing the cell directly.
                    c.FGridCSG.BeginEdit(True)
                    c.FGridCSG.EditingControl.Text = "2s200f500r50s200f500r50"
                    c.FGridCSG.EndEdit()
                    Click(c.OKButton)
                End Sub)
                Click(d.CommandSet)
                OnOpen(Of DeviceControllerDialog)(Sub(c)
                    ' Reopening shows the stored screen type. The Cancel below must leave the stop
                    ' timeout at 45, not 99.
                    Assert.True(c._OptAxisCtlType_1.Checked)
                    c.TextStopTimeOut.Text = "99"
                    Click(c.CancelButton_Renamed)
                End Sub)
                Click(d.CommandSet)
                Click(d.OKButton)
            End Sub)
            Assert.Equal(45S, EnvController.StopTimeOut(1))
            Assert.True(GraphicAxisCtl.AxisCtlType(1))
            Assert.Equal({"2S200F500R50S200F500R50", "2S200F500R50S200F500R50"}, {EnvController.Speed1(1, 1), EnvController.Speed1(1, 2)})
        End Sub)
    End Sub

    ' Protocol combo of a SHOT/MARK-102: Mark-102 uses FGrid102, MINI-5P the CSG grid with the 5P speed form.
    <Fact> Public Sub ProtocolChoiceSwapsTheGrid()
        RunSta(Sub()
            Dim f As MainForm = Start()
            Dim row As Short = AddDevice(f, 1)
            Configure(f, row, Sub(d)
                d.ComboDev.SelectedIndex = 3
                OnOpen(Of DeviceControllerDialog)(Sub(c)
                    ' Whichever grid shows first, one flip of CmbAnsMode (1 - index turns 0 into 1
                    ' and back) must swap FGrid102 and FGridCSG, so exactly one of them is
                    ' visible. AnsMode is True just when index 0 is selected.
                    Dim first As Boolean = c.FGrid102.Visible
                    c.CmbAnsMode.SelectedIndex = 1 - c.CmbAnsMode.SelectedIndex
                    Assert.NotEqual(first, c.FGrid102.Visible)
                    Assert.Equal(first, c.FGridCSG.Visible)
                    Assert.Equal(c.CmbAnsMode.SelectedIndex = 0, c.AnsMode)
                    Click(c.OKButton)
                End Sub)
                Click(d.CommandSet)
                Click(d.OKButton)
            End Sub)
        End Sub)
    End Sub

    ' Graphic settings.
    <Fact> Public Sub GraphicSettingsAreStoredOnOK()
        RunSta(Sub()
            Dim f As MainForm = Start()
            Dim row As Short = AddDevice(f, 1)
            Configure(f, row, Sub(d)
                d.ComboDev.SelectedIndex = 22
                OnOpen(Of DeviceControllerDialog)(Sub(c)
                    OnOpen(Of GraphicAxisCtlSettingsForm)(Sub(g)
                        ' The SHOT-302GS offers three choices for each operation axis. Axes 0 and
                        ' 1 get choices 2 and 1, and axis 2 keeps 0, as asserted at the end
                        ' together with memory number 20.
                        Assert.Equal(3, g.CmbAxis(0).Items.Count)
                        g.CmbAxis(0).SelectedIndex = 2
                        g.CmbAxis(1).SelectedIndex = 1
                        g.TxtMemoryNum.Text = "20"
                        Click(g.CmdOK)
                    End Sub)
                    Click(c.CmdGraphicSet)
                    Click(c.OKButton)
                End Sub)
                Click(d.CommandSet)
                ' OK refused for an unused operation axis, then Cancel, keeps the screen type.
                OnOpen(Of DeviceControllerDialog)(Sub(c)
                    ' With FGridMS(3, 1) set to the str565 text and the screen type checked, OK
                    ' must give exactly one message and store nothing. The Cancel then keeps
                    ' AxisCtlType(1) False.
                    c.FGridMS(3, 1).Value = Global.SYMERA.My.Resources.str565
                    c._OptAxisCtlType_1.Checked = True
                    Click(c.OKButton)
                    Assert.Single(MsgTexts)
                    Click(c.CancelButton_Renamed)
                End Sub)
                Click(d.CommandSet)
                Click(d.OKButton)
            End Sub)
            Assert.False(GraphicAxisCtl.AxisCtlType(1))
            Assert.Equal({2S, 1S, 0S}, {GraphicAxisCtl.Axis(1, 0), GraphicAxisCtl.Axis(1, 1), GraphicAxisCtl.Axis(1, 2)})
            Assert.Equal(20S, GraphicAxisCtl.MemoryNum(1))
        End Sub)
    End Sub

    ' Control-unit settings.
    <Fact> Public Sub ControlUnitSettingsAreCopiedOnOK()
        RunSta(Sub()
            Dim f As MainForm = Start()
            ' Kind 3 opens DeviceSeigyoDialog straight from CommandSet, with no model to choose.
            Dim row As Short = AddDevice(f, 3)
            Configure(f, row, Sub(d)
                OnOpen(Of DeviceSeigyoDialog)(Sub(c)
                    c.TextSeigyo.Text = "OUT 1"
                    ' A wait typed with a thousands separator is read whole and refused.
                    c.TextWaitTime.Text = "99,999"
                    Click(c.OKButton)
                    ' The refusal must be the only message so far, with exactly this text.
                    Assert.Equal({"Wait Time = 0 - 9999"}, MsgTexts)
                    ' A wait of 5 is within 0 to 9999, so the second OK goes through and stores
                    ' "OUT 1" and 5.
                    c.TextWaitTime.Text = "5"
                    Click(c.OKButton)
                End Sub)
                Click(d.CommandSet)
                OnOpen(Of DeviceSeigyoDialog)(Sub(c)
                    c.TextSeigyo.Text = "OUT 2"
                    ' Cancel on the reopened dialog must leave "OUT 1" stored.
                    Click(c.CancelButton_Renamed)
                End Sub)
                Click(d.CommandSet)
                Click(d.OKButton)
            End Sub)
            Assert.Equal("OUT 1", EnvSeigyo.Wrt_Str(1))
            Assert.Equal(5S, EnvSeigyo.Wait_Time(1))
        End Sub)
    End Sub

    ' Instrument settings.
    <Fact> Public Sub InstrumentSettingsAreCopiedOnOK()
        RunSta(Sub()
            Dim f As MainForm = Start()
            Dim row As Short = AddDevice(f, 2)
            Configure(f, row, Sub(d)
                ' Instrument rows open DeviceKeisokuDialog. Its write string, data division and
                ' separator are stored on OK, and the later Cancel after typing "READ?" leaves
                ' "MEAS?".
                OnOpen(Of DeviceKeisokuDialog)(Sub(k)
                    k.TextWrt.Text = "MEAS?"
                    k.TextDataDiv.Text = "2"
                    k.TextSep.Text = ","
                    Click(k.OKButton)
                End Sub)
                Click(d.CommandSet)
                OnOpen(Of DeviceKeisokuDialog)(Sub(k)
                    k.TextWrt.Text = "READ?"
                    Click(k.CancelButton_Renamed)
                End Sub)
                Click(d.CommandSet)
                Click(d.OKButton)
            End Sub)
            Assert.Equal({"MEAS?", "2", ","}, {EnvKeisoku.Wrt_Str(1), CStr(EnvKeisoku.Data_Div(1)), EnvKeisoku.Sep_Str(1)})
        End Sub)
    End Sub

    ' Communication test.
    <Fact> Public Sub CommTestChecksRepliesAndDisconnects()
        RunSta(Sub()
            Dim f As MainForm = Start()
            Dim row As Short = AddDevice(f, 1)
            Configure(f, row, Sub(d)
                d.ComboDev.SelectedIndex = 4
                d.IFOption(2).Checked = True
                OnOpen(Of CommTestDialog)(Sub(t)
                    ' For this controller OptionTest(0) is disabled and OptionTest(2) is the
                    ' preset mode.
                    Assert.False(t.OptionTest(0).Enabled)
                    Assert.True(t.OptionTest(2).Checked)
                    t.TextWrt.Focus()
                    ' The dialog sends "Q:", and the simulated controller's reply, ending in
                    ' "K,K,R", shows in TextRed with TestResult 1.
                    t.TextWrt.Text = "Q:"
                    Click(t.TestButton)
                    Assert.Equal(1S, t.TestResult)
                    Assert.EndsWith("K,K,R", t.TextRed.Text)
                    ' In mode 3 with the check string "OK", the same test gives TestResult 2 and
                    ' shows PictureState(2).
                    t.OptionTest_3.PerformClick()
                    t.TextCheck.Text = "OK"
                    Click(t.TestButton)
                    Assert.Equal(2S, t.TestResult)
                    Assert.True(t.PictureState(2).Visible)
                    ' OffButton closes USBobj(1). The port therefore ends closed: DeviceSetDialog
                    ' shows PictureState(0), and the row is stored with state 0.
                    Click(t.OffButton)
                    Assert.False(USBobj(1).IO_Open_State)
                    Click(t.OKButton)
                End Sub)
                Click(d.CommandTest)
                Assert.True(d.PictureState(0).Visible)
                Click(d.OKButton)
            End Sub)
            ' The test string, check mode 3 and check string used in the dialog are kept for slot
            ' 1 after OK.
            Assert.Equal({"Q:", "3", "OK"}, {EnvController.Test_Str(1), CStr(EnvController.Check_Mode(1)), EnvController.Check_Str(1)})
            Assert.Equal(0S, DeviceList.Dev_State(row))
            row = AddDevice(f, 2)
            Configure(f, row, Sub(d)
                ' An instrument on GPIB index 7, tested with "READ?" in mode 1, keeps its port
                ' open, so its state is 1.
                d.IFOption(1).Checked = True
                d.ComboComm.SelectedIndex = 7
                OnOpen(Of CommTestDialog)(Sub(t)
                    t.OptionTest_1.PerformClick()
                    t.TextWrt.Text = "READ?"
                    Click(t.TestButton)
                    Assert.Equal(1S, t.TestResult)
                    Click(t.OKButton)
                End Sub)
                Click(d.CommandTest)
                Click(d.OKButton)
            End Sub)
            Assert.Equal(1S, DeviceList.Dev_State(row))
        End Sub)
    End Sub

    ' Commit: USB connects, RS-232C has no port here.
    <Fact> Public Sub CommitMakesUsbControllerConnected()
        RunSta(Sub()
            Dim f As MainForm = Start()
            ' The communication test inside AddUsbController leaves ID1 open, so committing makes
            ' the row connected.
            Dim row As Short = AddUsbController(f, 1)
            Dim env As Short = DeviceList.Dev_Env(row)
            Assert.IsType(Of SHOT302GS)(SGobj(env))
            ' The SHOT302GS object reports mark type 60, and its first MarkCtl uses USBobj(1) as
            ' its channel.
            Assert.Equal(60S, CShort(SGobj(env).MarkType))
            Assert.Same(USBobj(1), MarkCtl(env, 0).IOobj)
            Assert.Equal(1S, DeviceList.Dev_State(row))
            Dim it As ListViewItem = f.ListView1.Items(row - 1)
            Assert.Equal({"USB", "ID1"}, {it.SubItems(1).Text, it.SubItems(2).Text})
            row = AddDevice(f, 1)
            Configure(f, row, Sub(d)
                ' Model index 2 takes RS-232C only, so ComboComm index 1 is RSobj(2). With no
                ' serial port here, the test shows PictureState(2). Commit still wires RSobj(2) to
                ' the row but leaves it in state 0, shown as "Disable".
                d.ComboDev.SelectedIndex = 2
                d.ComboComm.SelectedIndex = 1
                CommTest(d)
                Assert.True(d.PictureState(2).Visible)
                Click(d.OKButton)
            End Sub)
            Assert.Same(RSobj(2), MarkCtl(DeviceList.Dev_Env(row), 0).IOobj)
            Assert.Equal(0S, DeviceList.Dev_State(row))
            Assert.Equal("Disable", f.ListView1.Items(row - 1).SubItems(3).Text)
        End Sub)
    End Sub

    ' Configure; Cancel rolls back a later controller too.
    <Fact> Public Sub ConfigureCancelRollsBackTheController()
        RunSta(Sub()
            Dim f As MainForm = Start()
            ' Both rows get a SHOT-302GS. The second must land in a different EnvController slot,
            ' and the rest of the test uses that slot's number, env.
            For row As Short = 1 To 2
                AddDevice(f, 1)
                Configure(f, row, Sub(d)
                    d.ComboDev.SelectedIndex = 22
                    Click(d.OKButton)
                End Sub)
            Next
            Dim env As Short = DeviceList.Dev_Env(2)
            Assert.NotEqual(DeviceList.Dev_Env(1), env)
            Configure(f, 2, Sub(d)
                ' Switching to model index 2 rewrites slot env at once (type 3), and the
                ' controller dialog's OK sets Hokan. The Cancel of DeviceSetDialog must then
                ' restore the slot: Hokan False, type 60, speed "S50F100R10", and still enabled.
                d.ComboDev.SelectedIndex = 2
                Assert.Equal(3S, EnvController.ControllerType(env))
                OnOpen(Of DeviceControllerDialog)(Sub(c)
                    c.CmbHokan.SelectedIndex = 0
                    Click(c.OKButton)
                End Sub)
                Click(d.CommandSet)
                Assert.True(EnvController.Hokan(env))
                Click(d.CancelButton_Renamed)
            End Sub)
            Assert.False(EnvController.Hokan(env))
            Assert.Equal(60S, EnvController.ControllerType(env))
            Assert.Equal("S50F100R10", EnvController.Speed1(env, 1))
            Assert.True(EnvController.Enable(env))
        End Sub)
    End Sub

    ' Delete a device.
    <Fact> Public Sub DeleteClosesPortAndRenumbers()
        RunSta(Sub()
            Dim f As MainForm = Start()
            AddUsbController(f, 1)
            AddDevice(f, 2)
            ' The run list of ExeProc(2) names device 2 as its only entry, so deleting row 1 must
            ' renumber that entry to 1.
            ExeProc(2).Exe_Cnt = 1 : ExeProc(2).Exe_Tbl(1) = 2
            ' A row selected and deselected again is not deleted.
            SelectRow(f, 1)
            ' The selection is cleared again before CommandDel, so this click deletes nothing.
            f.ListView1.Items(0).Selected = False
            Click(f.CommandDel)
            Assert.Equal(2, f.ListView1.Items.Count)
            SelectRow(f, 1)
            Click(f.CommandDel)
            ' Deleting the connected USB controller closes ID1, frees SGobj(1) and slot 1 of
            ' EnvController, and moves the instrument up to row 1.
            Assert.False(USBobj(1).IO_Open_State)
            Assert.Null(SGobj(1))
            Assert.False(EnvController.Enable(1))
            Assert.Equal(1, f.ListView1.Items.Count)
            Assert.Equal(2S, DeviceList.Dev_kind(1))
            Assert.Equal(1S, ExeProc(2).Exe_Tbl(1))
        End Sub)
    End Sub

    ' Clear all devices (refused while the run list uses devices).
    <Fact> Public Sub ClearRemovesEveryDevice()
        RunSta(Sub()
            Dim f As MainForm = Start()
            AddDevice(f, 1)
            AddDevice(f, 3)
            GPobj(4).SGIOOpen()
            ' Device 2 in the run list of ExeProc(3) makes Clear refuse with str1002 and str1037
            ' and keep both rows.
            ExeProc(3).Exe_Cnt = 1 : ExeProc(3).Exe_Tbl(1) = 2
            Click(f.CommandClear)
            Assert.Equal({Global.SYMERA.My.Resources.str1002, Global.SYMERA.My.Resources.str1037}, MsgTexts)
            Assert.Equal(2, f.ListView1.Items.Count)
            ' Once Set_ExeProc(0, 0) has been called, the same click clears the rows, the
            ' DeviceList kinds and the enabled slots. It also closes GPobj(4), which was opened
            ' directly above without any device using it.
            Set_ExeProc(0, 0)
            Click(f.CommandClear)
            Assert.Equal(0, f.ListView1.Items.Count)
            Assert.False(GPobj(4).IO_Open_State)
            Assert.Equal(0S, DeviceList.Dev_kind(1))
            Assert.False(EnvController.Enable(1) Or EnvSeigyo.Enable(1))
            ' After a clear, numbering starts again at row 1.
            Assert.Equal(1S, AddDevice(f, 1))
            ' A connected USB controller's port is closed as well.
            AddUsbController(f, 1)
            Click(f.CommandClear)
            Assert.False(USBobj(1).IO_Open_State)
        End Sub)
    End Sub

    ' Terminal: one per port, free again once closed.
    <Fact> Public Sub TerminalOpensOncePerPort()
        RunSta(Sub()
            Dim f As MainForm = Start()
            AddUsbController(f, 1)
            ' Only one terminal may be open per port: a second click opens none and shows str1043
            ' as the only message. Once the first terminal is closed, a new one opens.
            Dim term As USB_TerminalForm = Opened(Of USB_TerminalForm)(f.CommandTerm).Single()
            Assert.Same(USBobj(1), term.Term_IOobj)
            Assert.Empty(Opened(Of USB_TerminalForm)(f.CommandTerm))
            Assert.Equal({Global.SYMERA.My.Resources.str1043}, MsgTexts)
            term.Close()
            Opened(Of USB_TerminalForm)(f.CommandTerm).Single().Close()
            ' The instrument gets GPIB index 3, so its terminal talks through GPobj(3).
            Configure(f, AddDevice(f, 2), Sub(d)
                d.IFOption(1).Checked = True
                d.ComboComm.SelectedIndex = 3
                CommTest(d)
                Click(d.OKButton)
            End Sub)
            Dim gpTerm As GPIB_TerminalForm = Opened(Of GPIB_TerminalForm)(f.CommandTerm).Single()
            Assert.Same(GPobj(3), gpTerm.Term_IOobj)
            gpTerm.Close()
            ' A freshly added instrument with no interface set up gets no terminal, and str1039 is
            ' the last message.
            SelectRow(f, AddDevice(f, 2))
            Click(f.CommandTerm)
            Assert.Equal(Global.SYMERA.My.Resources.str1039, MsgTexts.Last())
        End Sub)
    End Sub

    ' Operate a stage.
    <Fact> Public Sub OperateOpensTheStageWindowOfItsType()
        RunSta(Sub()
            Dim f As MainForm = Start()
            Dim row As Short = AddUsbController(f, 1)
            ' AxisCtlForm is the window used while AxisCtlType is False. SGForm(row) is True while
            ' it is open, a second click opens none, and closing the window clears the flag.
            Dim w As AxisCtlForm = Opened(Of AxisCtlForm)(f.CommandCtl).Single()
            Assert.True(SGForm(row))
            Assert.Empty(Opened(Of AxisCtlForm)(f.CommandCtl))
            w.Close()
            Assert.False(SGForm(row))
            ' With the screen type set to True for this slot, the click opens GraphicAxisCtlForm
            ' instead. The flag is read while that window is showing, before CmdExit closes it.
            GraphicAxisCtl.AxisCtlType(DeviceList.Dev_Env(row)) = True
            Dim shown As Boolean
            OnOpen(Of GraphicAxisCtlForm)(Sub(g)
                shown = SGForm(row)
                Click(g.CmdExit)
            End Sub)
            Click(f.CommandCtl)
            Assert.True(shown)
            Assert.False(SGForm(row))
        End Sub)
    End Sub

    ' Rule: delete refused while a terminal is open or the run list uses it.
    <Fact> Public Sub DeleteIsRefusedWhileTheDeviceIsInUse()
        RunSta(Sub()
            Dim f As MainForm = Start()
            AddUsbController(f, 1)
            ' The terminal opened here belongs to the USB controller, yet deleting the other row,
            ' the new instrument, is refused with str1040 while the terminal stays open.
            Dim term As USB_TerminalForm = Opened(Of USB_TerminalForm)(f.CommandTerm).Single()
            SelectRow(f, AddDevice(f, 2))
            Click(f.CommandDel)
            Assert.Equal(Global.SYMERA.My.Resources.str1040, MsgTexts.Last())
            term.Close()
            ' Device 2 in the first run list gives str1041. After Set_ExeProc(0, 0), the delete
            ' depends on MsgAnswer: "Cancel" keeps both rows, and an empty answer removes the row.
            ExeProc(1).Exe_Cnt = 1 : ExeProc(1).Exe_Tbl(1) = 2
            Click(f.CommandDel)
            Assert.Equal(Global.SYMERA.My.Resources.str1041, MsgTexts.Last())
            Set_ExeProc(0, 0)
            MsgAnswer = "Cancel"
            Click(f.CommandDel)
            Assert.Equal(2, f.ListView1.Items.Count)
            MsgAnswer = ""
            Click(f.CommandDel)
            Assert.Equal(1, f.ListView1.Items.Count)
        End Sub)
    End Sub

    ' Rule: at most 32 devices.
    <Fact> Public Sub The33rdDeviceIsRefused()
        RunSta(Sub()
            Dim f As MainForm = Start()
            ' Only instruments are added, so their EnvKeisoku slots count up with the rows and the
            ' 32nd device takes slot 32.
            For i As Integer = 1 To 32
                AddDevice(f, 2)
            Next
            Assert.Equal(32S, DeviceList.Dev_Env(32))
            ' No OnOpen answer is set for this click. The 33rd add is refused with str1038 as the
            ' only message, and the list stays at 32 rows.
            Click(f.CommandAdd)
            Assert.Equal(32, f.ListView1.Items.Count)
            Assert.Equal({Global.SYMERA.My.Resources.str1038}, MsgTexts)
        End Sub)
    End Sub
End Class
