' Settings files (.sgs), device files (.sgv) and the operating environment dialog.
Imports System.Reflection
Imports SYMERA

''' <summary>
''' Tests saving and loading of settings files (.sgs) and device files (.sgv), and the operating
''' environment dialog, by driving a MainForm through its menus and dialogs and then checking the
''' program's shared globals and the device list view. Dialogs are modal, so each answer is armed
''' before the click that opens the dialog. AddDevice queues its answers with OnOpen, and AnswerFile
''' starts a timer that waits for the file dialog's window. Each test runs through RunSta, starts a
''' form and calls InitAllData before using it. Temporary files get unique names and are deleted at
''' the end.
''' </summary>
Public Class FileTests
    ''' <summary>
    ''' Selects private instance fields, which is how the file dialog's window, file name box and
    ''' open/save button are reached.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ' Answers the file dialog Dlg with Path when its (Mono) window opens.
    Private Shared Sub AnswerFile(ByVal Dlg As FileDialog, ByVal Path As String)
        ' The timer ticks on the UI thread's message loop, which keeps running while the modal
        ' dialog is shown, so the handler acts from inside the dialog's show call; it must
        ' therefore be started before the menu click that opens the dialog.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' Until the dialog's window exists and is visible the tick returns
                                ' and polling continues every 50 ms.
                                Dim frm As Form = DirectCast(GetType(CommonDialog).GetField("form", Flags).GetValue(Dlg), Form)
                                If frm Is Nothing OrElse Not frm.Visible Then Exit Sub
                                ' Stopping before filling in the name keeps a later tick from
                                ' typing and clicking a second time while the dialog closes.
                                tm.Stop()
                                ' Typing the path and pressing the dialog's own button goes
                                ' through the dialog's normal acceptance, so its file name is set
                                ' as if an operator had chosen it.
                                DirectCast(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(Dlg), ComboBox).Text = Path
                                DirectCast(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(Dlg), Button).PerformClick()
                            End Sub
        tm.Start()
    End Sub

    Private Shared Function TempFile(ByVal Ext As String) As String
        ' The GUID in "N" form is 32 hex digits without hyphens, so repeated runs never share a
        ' file; Ext must include its dot.
        Return IO.Path.Combine(IO.Path.GetTempPath(), "tfiles-" & Guid.NewGuid().ToString("N") & Ext)
    End Function

    Private Shared Function Row(ByVal f As Object, ByVal n As Integer) As String
        ' Joins the text of every subitem of row n with "|", so a row reads like
        ' "Stage|USB|ID2|OK". Because f is an Object, ListView1 is resolved late, at run time.
        Return String.Join("|", DirectCast(f.ListView1.Items(n).SubItems, ListViewItem.ListViewSubItemCollection).Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
    End Function

    ' Adds a device through 追加 (Kind 0 controller, 1 instrument) and sets it up through 設定:
    ' model list position Model, interface IfIndex (1 GPIB, 2 USB), port list position Port.
    Private Shared Sub AddDevice(ByVal f As Object, ByVal Kind As Integer, ByVal Name As String, ByVal Model As Integer, ByVal IfIndex As Integer, ByVal Port As Integer)
        ' The handler is queued before the click because the add dialog is modal and the click
        ' returns only after it closes.
        OnOpen(Of DeviceAddDialog)(Sub(d)
                                       d.DeviceOption(Kind).Checked = True
                                       Click(d.OKButton)
                                   End Sub)
        Click(f.CommandAdd)
        ' A new device is always the last row; selecting it makes 設定 act on that device.
        f.ListView1.Items(f.ListView1.Items.Count - 1).Selected = True
        OnOpen(Of DeviceSetDialog)(Sub(d)
                                       ' In a single-line If, every colon-separated statement
                                       ' after Then belongs to the Then branch, so a controller
                                       ' gets both its model and its name, and any other kind only
                                       ' gets TextDev.
                                       If Kind = 0 Then d.ComboDev.SelectedIndex = Model : d.TextController.Text = Name Else d.TextDev.Text = Name
                                       d.IFOption(IfIndex).Checked = True
                                       d.ComboComm.SelectedIndex = Port
                                       Click(d.OKButton)
                                   End Sub)
        Click(f.CommandSet)
    End Sub

    <Fact> Public Sub SettingsFileSavedAndLoadedBringsDevicesBackConnected()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   CallOn(f, "InitAllData")
                   Dim path As String = TempFile(".sgs")
                   ' Interface 2 is USB and port position 1 shows as ID2. The DMM uses GPIB with
                   ' port position 5, which shows as Address5.
                   AddDevice(f, 0, "Stage", 22, 2, 1)
                   AddDevice(f, 1, "DMM", 0, 1, 5)
                   ' What the communication test dialog and the environment dialog store on OK.
                   EnvController.Test_Str(DeviceList.Dev_Env(1)) = "Q:" : EnvController.Check_Mode(DeviceList.Dev_Env(1)) = 2
                   ' These values live outside the device rows, so the reload below proves that
                   ' the file carries them.
                   EnvKeisoku.Test_Str(DeviceList.Dev_Env(2)) = "READ?" : EnvKeisoku.Check_Mode(DeviceList.Dev_Env(2)) = 1
                   Auto_Test = True : Text_SEPARATOR = ";"
                   ' The timeout is set to 2.5 before saving and reset to 1 afterwards, so the
                   ' final check of 2.5 can only pass if the value came from the file.
                   GPobj(5).TimeOut = 2.5
                   AnswerFile(f.CDlSave, path)
                   f.Mnu_File_Save.PerformClick()
                   ' A successful save records its path in EMSFile.
                   Assert.Equal(path, EMSFile)
                   GPobj(5).TimeOut = 1

                   ' A fresh form reset by InitAllData makes the load start from an empty device
                   ' list.
                   f = Start()
                   CallOn(f, "InitAllData")
                   ' The read count taken before loading lets the test see that loading talked to
                   ' the instrument at address 5.
                   Dim reads As Integer = DeviceSim.SimBus.Device("GPIB5").Reads
                   AnswerFile(f.CDlOpen, path)
                   f.Mnu_File_Load.PerformClick()
                   Assert.Empty(MsgTexts)
                   Assert.Equal("Stage|USB|ID2|OK", Row(f, 0))
                   Assert.Equal("DMM|GPIB|Address5|OK", Row(f, 1))
                   ' The controller type stored for the model chosen at list position 22 comes
                   ' back from the file, together with its command class.
                   Assert.Equal(60S, EnvController.ControllerType(DeviceList.Dev_Env(1)))
                   Assert.IsType(Of SHOT302GS)(SGobj(DeviceList.Dev_Env(1)))
                   ' The loaded controller's first axis uses the shared USB object for ID2, and
                   ' that port is open again after the load.
                   Assert.Same(USBobj(2), MarkCtl(DeviceList.Dev_Env(1), 0).IOobj)
                   Assert.True(USBobj(2).IO_Open_State)
                   Assert.True(DeviceSim.SimBus.Device("GPIB5").Reads > reads)
                   ' Auto_Test was saved as True, so the load leaves no question pending for the
                   ' program tab.
                   Assert.False(CBool(Field(f, "MsgProgramTabClick")))
                   Assert.Equal(";", Text_SEPARATOR)
                   Assert.Equal(2.5!, GPobj(5).TimeOut)
                   f.Close()
                   IO.File.Delete(path)
               End Sub)
    End Sub

    <Fact> Public Sub DeviceFileSavedAndLoadedAddsTheDeviceAndAsksAboutItsPort()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   CallOn(f, "InitAllData")
                   Dim path As String = TempFile(".sgv")
                   ' Port position 2 shows as ID3.
                   AddDevice(f, 0, "Stage", 22, 2, 2)
                   EnvController.AxisName(DeviceList.Dev_Env(1), 1) = "Tilt"
                   ' Marking USB port 3 open makes the later load find its interface and port
                   ' already in use.
                   Set_Comm_State(USB, 3, C_COMM_OPEN_STATE)
                   AnswerFile(f.CDlSave, path)
                   f.Mnu_DeviceFile_Save.PerformClick()
                   ' A device file starts with the same program tag that the settings reader
                   ' checks.
                   Assert.Equal("[Program]SYMERA(Ver.6.0.6)", IO.File.ReadLines(path).First())
                   ' The timeout is changed after saving: the "No" answer must keep this 500, and
                   ' the "Yes" answer must replace it with the file's 1000.
                   USBobj(3).TimeOut = 500

                   ' MsgAnswer is the reply given to the next message box; even with "No" the
                   ' device is still added, reusing the port's current settings.
                   MsgAnswer = "No"
                   AnswerFile(f.CDlOpen, path)
                   f.Mnu_DeviceFile_Load.PerformClick()
                   Assert.Equal({"The interface and the port are already used. Is a communication setup overwritten?"}, MsgTexts)
                   Assert.Equal(2, f.ListView1.Items.Count)
                   Assert.Equal("Stage|USB|ID3|OK", Row(f, 1))
                   Assert.Equal(500, USBobj(3).TimeOut)
                   Dim env As Short = DeviceList.Dev_Env(2)
                   ' Dev_Env maps a list position to its settings slot, and the loaded device
                   ' takes slot 2.
                   Assert.Equal(2S, env)
                   Assert.Equal("Tilt", EnvController.AxisName(env, 1))
                   Assert.IsType(Of SHOT302GS)(SGobj(env))
                   Assert.Same(USBobj(3), MarkCtl(env, 0).IOobj)

                   MsgAnswer = "Yes"
                   AnswerFile(f.CDlOpen, path)
                   f.Mnu_DeviceFile_Load.PerformClick()
                   Assert.Equal(3, f.ListView1.Items.Count)
                   ' Answering "Yes" overwrites the communication setup with the timeout saved in
                   ' the file.
                   Assert.Equal(1000, USBobj(3).TimeOut)
                   Assert.True(USBobj(3).IO_Open_State)
                   ' A device loaded into the settings slot of a deleted one gets its axes again.
                   f.ListView1.Items(2).Selected = True
                   ' Deleting the third row frees its slot, and the next load takes that slot
                   ' again, so the row count goes back to 3.
                   Click(f.CommandDel)
                   AnswerFile(f.CDlOpen, path)
                   f.Mnu_DeviceFile_Load.PerformClick()
                   Assert.Equal(3, f.ListView1.Items.Count)
                   Assert.Same(USBobj(3), MarkCtl(DeviceList.Dev_Env(3), 0).IOobj)
                   ' A rejected file adds no row and leaves no slot taken.
                   IO.File.WriteAllLines(path, {"[Program]Other"})
                   AnswerFile(f.CDlOpen, path)
                   f.Mnu_DeviceFile_Load.PerformClick()
                   Assert.Equal("The form of a device file is not right.", MsgTexts.Last())
                   Assert.Equal(3, f.ListView1.Items.Count)
                   Assert.False(DeviceList(4))
                   ' Each model's file loads back with the command class its registration gives it.
                   MsgAnswer = "No"
                   ' "No" is answered because USB 3 stays in use. Each pass adds one device and
                   ' loads a copy of it, so the loaded copy is always the last row when its class
                   ' is checked.
                   For Each model As Integer In {25, 29, 32, 33, 34}
                       AddDevice(f, 0, "M", model, 2, 2)
                       ' The class is read from the freshly added device while it is still the
                       ' last row.
                       Dim cls As Type = SGobj(DeviceList.Dev_Env(f.ListView1.Items.Count)).GetType()
                       AnswerFile(f.CDlSave, path)
                       f.Mnu_DeviceFile_Save.PerformClick()
                       AnswerFile(f.CDlOpen, path)
                       f.Mnu_DeviceFile_Load.PerformClick()
                       Assert.IsType(cls, SGobj(DeviceList.Dev_Env(f.ListView1.Items.Count)))
                   Next
                   f.Close()
                   IO.File.Delete(path)
               End Sub)
    End Sub

    <Fact> Public Sub EnvironmentDialogKeepsValuesOnCancelAndCopiesThemOnOk()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   CallOn(f, "InitAllData")
                   ' One edit routine serves both the Cancel run and the OK run, so the two runs
                   ' differ only in the button pressed.
                   Dim edit As Action(Of EnvDialog, Button) =
                       Sub(d, b)
                           d.OptionExcel(1).Checked = True
                           d.CheckExcelMsg.CheckState = CheckState.Unchecked
                           ' Focus is moved between the boxes so that each edited box loses focus,
                           ' as it would for an operator, before the dialog is closed.
                           d.TextSeparator.Focus()
                           d.TextSeparator.Text = ";"
                           d.TextSpace.Focus()
                           d.TextSpace.Text = "7"
                           d.CheckTimeWrt.CheckState = CheckState.Checked
                           d.OptionExcelSize(2).Checked = True
                           d.CheckReturnOrigin.CheckState = CheckState.Unchecked
                           d.CheckAutoTest.Focus()
                           d.CheckAutoTest.CheckState = CheckState.Checked
                           Click(b)
                       End Sub
                   OnOpen(Of EnvDialog)(Sub(d) edit(d, d.CancelButton_Renamed))
                   f.Mnu_Env.PerformClick()
                   ' After Cancel, every global still has the value it had after InitAllData.
                   Assert.Equal({False, True, False, True, False}, {Excel_Close, Excel_CloseMsg, Time_Write, Return_Org, Auto_Test})
                   Assert.Equal(",", Text_SEPARATOR) : Assert.Equal(15S, Text_SpaceNum) : Assert.Equal(0S, ExcelDisplayMode)

                   OnOpen(Of EnvDialog)(Sub(d) edit(d, d.OKButton))
                   f.Mnu_Env.PerformClick()
                   Assert.Equal({True, False, True, False, True}, {Excel_Close, Excel_CloseMsg, Time_Write, Return_Org, Auto_Test})
                   ' The third size option sets ExcelDisplayMode to 2, and the space box sets
                   ' Text_SpaceNum to 7.
                   Assert.Equal(";", Text_SEPARATOR) : Assert.Equal(7S, Text_SpaceNum) : Assert.Equal(2S, ExcelDisplayMode)

                   Dim shown As Boolean
                   Text_SEPARATOR = "/"
                   OnOpen(Of EnvDialog)(Sub(d)
                                            ' `And` evaluates every part, so shown is True only if
                                            ' the dialog opened with the current globals,
                                            ' including the "/" set directly above.
                                            shown = d.TextSeparator.Text = "/" And d.TextSpace.Text = "7" And d.CheckAutoTest.Checked
                                            ' CommandInit puts the dialog's defaults back, and OK
                                            ' copies them, giving the same values seen after the
                                            ' Cancel run: ",", 15 and 0.
                                            Click(d.CommandInit)
                                            Click(d.OKButton)
                                        End Sub)
                   f.Mnu_Env.PerformClick()
                   Assert.True(shown)
                   Assert.Equal({False, True, False, True, False}, {Excel_Close, Excel_CloseMsg, Time_Write, Return_Org, Auto_Test})
                   Assert.Equal(",", Text_SEPARATOR) : Assert.Equal(15S, Text_SpaceNum) : Assert.Equal(0S, ExcelDisplayMode)
                   f.Close()
               End Sub)
    End Sub

    ' Reads a settings file of these lines through ReadSetFile.
    Private Shared Sub ReadLines(ByVal f As Object, ByVal ParamArray Lines() As String)
        Dim path As String = TempFile(".sgs")
        IO.File.WriteAllLines(path, Lines)
        ' Calls the private reader directly, without going through the open dialog.
        CallOn(f, "ReadSetFile", path)
        IO.File.Delete(path)
    End Sub

    <Fact> Public Sub SettingsFileBlocksHaveFixedLengths()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   CallOn(f, "InitAllData")
                   ' A wrong program tag refuses the whole file, so the Auto_Test line after it is
                   ' never applied.
                   ReadLines(f, "[Program]Other", "[Auto_Test]True")
                   Assert.Equal({"The settings file format is not correct."}, MsgTexts)
                   Assert.False(Auto_Test)
                   ' A block with a key missing takes the next line as its last one.
                   ReadLines(f, "[Program]SYMERA(Ver.6.0.6)", "[USB]2", "--[ID]2", "--[TimeOut]500", "[Auto_Test]True", "[Text_Separator];")
                   Assert.Equal(500, USBobj(2).TimeOut)
                   Assert.False(Auto_Test)
                   Assert.Equal(";", Text_SEPARATOR)
                   ' A line more than the block holds is read as a top-level line, here an unknown one.
                   ReadLines(f, "[Program]SYMERA", "[GPIB]4", "--[Address]4", "--[Index]0", "--[Address2]0", "--[TimeOut]3", "--[EOI]True", "--[EOS]0", "--[Delimiter]LF", "--[Descriptor]0", "[Auto_Test]True")
                   Assert.Equal(3.0!, GPobj(4).TimeOut)
                   Assert.Equal(vbLf, GPobj(4).Delimiter)
                   Assert.True(Auto_Test)
                   ' A block cut short by the end of the file keeps what was read, without a message.
                   ReadLines(f, "[Program]SYMERA", "[Controller]3", "--[ControllerType]61")
                   Assert.True(EnvController(3))
                   Assert.Equal(61S, EnvController.ControllerType(3))
                   ' MsgTexts builds up over the whole test; it still holds only the message from
                   ' the wrong tag at the start.
                   Assert.Single(MsgTexts)
                   ' A count that is not a number makes reading fail with the general read error,
                   ' which becomes the second message.
                   ReadLines(f, "[Program]SYMERA", "[Mes_Cnt]many")
                   Assert.StartsWith("An error occurred while reading the settings file.", MsgTexts(1))
                   f.Close()
               End Sub)
    End Sub

    <Fact> Public Sub LoadRefusesControllersThatCannotBeUsed()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   CallOn(f, "InitAllData")
                   Dim path As String = TempFile(".sgs")
                   AddDevice(f, 0, "Bio", 24, 2, 4)
                   ' Writes the file directly, without the save dialog, so the EMSFile check below
                   ' reflects what the load does.
                   CallOn(f, "WriteSetFile", path)
                   ' Clearing this flag makes the controller at model position 24 unusable.
                   SHOT3xxBioFlg = False
                   AnswerFile(f.CDlOpen, path)
                   f.Mnu_File_Load.PerformClick()
                   Assert.Equal({"The file cannot be loaded because some devices cannot be used."}, MsgTexts)
                   Assert.Equal(0, f.ListView1.Items.Count)
                   Assert.False(DeviceList(1))
                   ' The path is recorded in EMSFile even though the load is refused.
                   Assert.Equal(path, EMSFile)
                   SHOT3xxBioFlg = True
                   AnswerFile(f.CDlOpen, path)
                   f.Mnu_File_Load.PerformClick()
                   ' Port position 4 shows as ID5.
                   Assert.Equal("Bio|USB|ID5|Disable", Row(f, 0))
                   Assert.IsType(Of BS302GS)(SGobj(DeviceList.Dev_Env(1)))
                   ' Changing only the stored type to 4 is enough for CheckControllerUsable to
                   ' refuse the controller.
                   EnvController.ControllerType(DeviceList.Dev_Env(1)) = 4
                   Assert.False(CBool(CallOn(f, "CheckControllerUsable")))
                   f.Close()
                   IO.File.Delete(path)
               End Sub)
    End Sub
End Class
