' Tab 2 "Excel指示計測" (Excel-directed measurement) against the simulated devices and
' the Excel stand-in; instruction books are written and result books read with ClosedXML.
Imports System.Reflection
Imports ClosedXML.Excel
Imports SYMERA

Public Class ExcelTests
    ''' <summary>
    ''' The one simulated stage shared by every test; tests set its Pos(1) to give a run a start
    ''' position and read Pos(1) and Pos(2) afterwards to see where the run left the axes.
    ''' </summary>
    Private Shared ReadOnly Stage As DeviceSim.SimDevice = DeviceSim.SimBus.Device("USB1")

    ' Answers the file dialog Dlg with Path when its (Mono) window opens.
    Private Shared Sub AnswerFile(ByVal Dlg As FileDialog, ByVal Path As String)
        ' The dialog's form and controls are private fields, so they are reached by reflection; if
        ' a field name does not match the dialog in use, GetField returns Nothing and the Tick
        ' handler throws.
        Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' The dialog is opened by a click made after this call, so the answer is armed first and
        ' polls every 50 ms until the window appears; Choose and SaveTo keep that order.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim frm As Form = DirectCast(GetType(CommonDialog).GetField("form", Flags).GetValue(Dlg), Form)
                                ' Before the dialog is shown, its form field can still be Nothing
                                ' or hidden, so the tick simply waits for the next one.
                                If frm Is Nothing OrElse Not frm.Visible Then Exit Sub
                                ' Stopping before touching the dialog makes the answer run once,
                                ' even if further ticks arrive while the button click closes it.
                                tm.Stop()
                                DirectCast(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(Dlg), ComboBox).Text = Path
                                DirectCast(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(Dlg), Button).PerformClick()
                            End Sub
        tm.Start()
    End Sub

    Private Shared Function TempFile(ByVal Ext As String) As String
        ' The GUID in "N" form has no dashes, so each call names a new file; with Ext "" the name
        ' is also used as a fresh folder.
        Return IO.Path.Combine(IO.Path.GetTempPath(), "texcel-" & Guid.NewGuid().ToString("N") & Ext)
    End Function

    ' A book with one sheet (headers X, Y, Meas, then Rows); Sheet "" gives an empty "Sheet1".
    Private Shared Function Book(ByVal Sheet As String, ByVal ParamArray Rows()() As Object) As String
        Dim path As String = TempFile(".xlsx")
        Using wb As New XLWorkbook()
            Dim ws = wb.Worksheets.Add(If(Sheet = "", "Sheet1", Sheet))
            ' In a single-line If, all three colon-separated assignments belong to the If, so the
            ' X, Y, Meas headers are written only for a named sheet and Sheet "" stays blank, as a
            ' result book should be.
            If Sheet <> "" Then ws.Cell(1, 1).Value = "X" : ws.Cell(1, 2).Value = "Y" : ws.Cell(1, 3).Value = "Meas"
            For r As Integer = 0 To Rows.Length - 1
                For c As Integer = 0 To Rows(r).Length - 1
                    ' Data starts one row below the headers, e.g. Book("Instruction", {100, 50,
                    ' ""}) puts 100 in A2, 50 in B2 and "" in C2.
                    ws.Cell(r + 2, c + 1).Value = Rows(r)(c)
                Next
            Next
            wb.SaveAs(path)
        End Using
        Return path
    End Function

    ' The rows of a result sheet, cells joined with "|".
    Private Shared Function Rows(ByVal Path As String, ByVal Sheet As String) As String()
        Using wb As New XLWorkbook(Path)
            ' Only the first four columns of each used row are read, and empty cells give "",
            ' hence a trailing "|" when column 4 is blank. ToArray runs before the workbook is
            ' disposed.
            Return wb.Worksheet(Sheet).RowsUsed().Select(Function(r) String.Join("|", r.Cells(1, 4).Select(Function(c) c.GetString()))).ToArray()
        End Using
    End Function

    ' Registers a device on tab 0 as the operator does: 追加, then 設定 with model (controllers:
    ' SHOT-302GS), interface and port, 通信テスト (opens the port) and, for an instrument or a
    ' control unit, 動作設定 with its command (and expected reply).
    Private Shared Sub AddDevice(ByVal f As MainForm, ByVal Kind As Short, ByVal IfIndex As Short, ByVal Port As Integer, Optional ByVal Cmd As String = "")
        ' The add and set buttons are on tab 0, so the device list is driven there and tab 1 is
        ' restored at the end.
        f.SSTab1.SelectedIndex = 0
        ' The dialog handler is registered before the click that opens it; Kind 1 to 3 picks
        ' option 0 to 2.
        OnOpen(Of DeviceAddDialog)(Sub(d)
                                       d.DeviceOption(Kind - 1).Checked = True
                                       Click(d.OKButton)
                                   End Sub)
        Click(f.CommandAdd)
        ' The new device is the last list item, and selecting it makes 設定 act on that device only.
        Dim n As Integer = f.ListView1.Items.Count
        f.ListView1.Items(n - 1).Selected = True
        OnOpen(Of DeviceSetDialog)(Sub(d)
                                       If Kind = 1 Then d.ComboDev.SelectedIndex = 22
                                       d.IFOption(IfIndex).Checked = True
                                       ' Port is the combo index; in the instrument-list test
                                       ' indexes 5 and 6 appear as GPIB@5 and GPIB@6.
                                       d.ComboComm.SelectedIndex = Port
                                       ' The communication-test answer is nested so it is armed
                                       ' inside the settings dialog before CommandTest opens its
                                       ' own dialog.
                                       OnOpen(Of CommTestDialog)(Sub(c)
                                                                     Click(c.TestButton)
                                                                     Click(c.OKButton)
                                                                 End Sub)
                                       Click(d.CommandTest)
                                       If Kind = 2 Then OnOpen(Of DeviceKeisokuDialog)(Sub(k)
                                                                                          k.TextWrt.Text = Cmd
                                                                                          Click(k.OKButton)
                                                                                      End Sub)
                                       If Kind = 3 Then OnOpen(Of DeviceSeigyoDialog)(Sub(s)
                                                                                         ' Both the reply text box and Red_Str are set to
                                                                                         ' "OK".
                                                                                         s.TextRead.Text = "OK" : s.Red_Str = "OK"
                                                                                         Click(s.OKButton)
                                                                                     End Sub)
                                       ' Only instruments and control units have an operation
                                       ' dialog, so a controller skips CommandSet.
                                       If Kind > 1 Then Click(d.CommandSet)
                                       Click(d.OKButton)
                                   End Sub)
        Click(f.CommandSet)
        ' Deselecting keeps a later AddDevice from acting on this row as well as its own new one.
        f.ListView1.Items(n - 1).Selected = False
        f.SSTab1.SelectedIndex = 1
        ' Lets the messages raised by the tab switch be handled before the caller continues.
        Application.DoEvents()
    End Sub

    ' A fresh program with a USB stage (device 1), a GPIB instrument (2) and a GPIB control unit
    ' (3), Excel-directed, on the Excel tab.
    Private Shared Function Begin() As MainForm
        ' The device lists and environments are shared module state, so each test replaces them to
        ' start from no devices and no prior settings.
        DeviceList = New DeviceListClass : EnvController = New EnvControllerClass
        EnvKeisoku = New EnvKeisokuClass : EnvSeigyo = New EnvSeigyoClass
        GraphicAxisCtl = New GraphicAxisCtlClass
        Array.Clear(SGobj, 0, SGobj.Length)
        Dim f As MainForm = Start()
        f.ComboFuncMain.SelectedIndex = 1
        ' Devices are numbered in the order added: stage 1, instrument 2 (GPIB index 5, command
        ' READ?), control unit 3 (index 7). A test that adds another instrument gets device 4.
        AddDevice(f, 1, 2, 0)
        AddDevice(f, 2, 1, 5, "READ?")
        AddDevice(f, 3, 1, 7)
        Return f
    End Function

    Private Shared Sub Choose(ByVal f As MainForm, ByVal Path As String)
        ' Armed before the reference click that opens the open-file dialog.
        AnswerFile(f.CDlOpen, Path)
        Click(f.CmdInstFileRef)
    End Sub

    ' 結果の出力: option Index, then 参照 with Path.
    Private Shared Sub SaveTo(ByVal f As MainForm, ByVal Index As Short, ByVal Path As String)
        f.OptSave(Index).Checked = True
        AnswerFile(f.CDlSave, Path)
        Click(f.CmdSaveFileRef)
    End Sub

    ' Binds instruction column Col through the grid's drop-down to its entry Item.
    Private Shared Sub Bind(ByVal f As MainForm, ByVal Col As Integer, ByVal Item As Integer)
        ' Setting CurrentCell does not raise a click, so the grid's CellClick handler is called
        ' directly to show the drop-down over row 0 of column Col.
        f.DGV.CurrentCell = f.DGV(Col, 0)
        CallOn(f, "DGV_CellClick", f.DGV, New DataGridViewCellEventArgs(Col, 0))
        Assert.True(f.CmbFGridT.Visible)
        ' With the drop-down list {None, Axis1, Axis2, Control Device}, Item 0 unbinds the column
        ' and Item 3 binds it to the control unit.
        f.CmbFGridT.SelectedIndex = Item
    End Sub

    ' What StartMes_Click runs for ComboFuncMain = Excel after its licence re-check, which refuses
    ' here. Results are saved into the chosen book when Excel closes.
    Private Shared Sub Run()
        ' MsgTexts is cleared here, so after Run it holds only the messages of this run.
        Excel_Close = True : Excel_CloseMsg = False
        MsgTexts.Clear()
        ' A plan that fails the check ends the run here; its refusal text is left in MsgTexts.
        If Not CheckExcelMeas() Then Exit Sub
        ' For step measurement (type 2), multi-sheet output is forced off for the run and the
        ' plan's own setting is put back afterwards.
        Dim multi As Boolean = Plan.MultiSheet
        If Plan.type = 2 Then Plan.MultiSheet = False
        HighSpeedFlg = False
        StartMeas()
        HighSpeedFlg = False
        If Plan.type = 2 Then Plan.MultiSheet = multi
    End Sub

    <Fact> Public Sub TabListsUsableDevicesAndBookColumnsBindToThem()
        RunSta(Sub()
                   Dim f As MainForm = Begin()
                   ' The lists depend on the three devices Begin registers.
                   Assert.Equal({"Controller", "Measuring Instrument", "Control Device"}, f.CmbDevList.Items.Cast(Of String))
                   Assert.Equal({"None", "Axis1", "Axis2", "Control Device"}, f.CmbFGridT.Items.Cast(Of String))
                   Assert.Equal({"None", "Control Device"}, f.CmbMarkDev.Items.Cast(Of String))
                   Dim inst As String = Book("Instruction")
                   Choose(f, inst)
                   Assert.Equal(inst, f.TxtInstFile.Text)
                   ' The header-only book yields two grid columns, X and Y; the Meas column is not
                   ' a grid column.
                   Assert.Equal({2S, 2}, {Plan.AxesCount, f.DGV.ColumnCount})
                   Assert.Equal({"X", "Y", "Axis1", "Axis2"}, {f.DGV.Columns(0).HeaderText, f.DGV.Columns(1).HeaderText, f.DGV(0, 0).Value, f.DGV(1, 0).Value})
                   ' By default both columns bind to device 1, the stage, as axes 1 and 2.
                   Assert.Equal({1S, 1S, 2S}, {Plan.Axis(1).DevIx, Plan.Axis(0).AxisIx, Plan.Axis(1).AxisIx})
                   Bind(f, 1, 3)
                   ' Binding to the control unit gives device 3 with axis index -1, because a
                   ' control unit has no axis.
                   Assert.Equal({3S, -1S}, {Plan.Axis(1).DevIx, Plan.Axis(1).AxisIx})
                   Assert.Equal("Control Device", f.DGV(1, 0).Value)
                   Assert.False(f.CmbFGridT.Visible)
                   Bind(f, 1, 0)
                   Assert.Equal(-1S, Plan.Axis(1).DevIx)
                   Assert.Equal("None", f.DGV(1, 0).Value)
                   ' A tab round trip rebuilds the grid from the plan, so the Control Device
                   ' binding undone above stays "None".
                   f.SSTab1.SelectedIndex = 0 : f.SSTab1.SelectedIndex = 1
                   Assert.Equal({"Axis1", "None"}, {f.DGV(0, 0).Value, f.DGV(1, 0).Value})
               End Sub)
    End Sub

    <Fact> Public Sub InstrumentListAddsDeletesAndRenumbers()
        RunSta(Sub()
                   Dim f As MainForm = Begin()
                   AddDevice(f, 2, 1, 6, "READ?")
                   ' Pick 1 adds device 4 (GPIB@6) and pick 0 adds device 2 (GPIB@5), which is why
                   ' @6 is listed first as #1.
                   For Each pick As Integer In {1, 0}
                       OnOpen(Of FrmMeasList)(Sub(d)
                                                  d.ListMeas.SelectedIndex = pick
                                                  Click(d.OKButton)
                                              End Sub)
                       Click(f.CmdAdd)
                   Next
                   Dim m5 As String = "Measuring Instrument - GPIB@5", m6 As String = "Measuring Instrument - GPIB@6"
                   Assert.Equal({m6 & " #1", m5 & " #2"}, f.ListMeasDev.Items.Cast(Of String))
                   Assert.Equal({2S, 4S, 2S}, {Plan.MTsCount, Plan.MT(0).DevIx, Plan.MT(1).DevIx})
                   f.ListMeasDev.SelectedIndex = 0
                   ' Deleting the first entry renumbers the remaining one to #1 and leaves device
                   ' 2 as MT(0).
                   Click(f.CmdDelete)
                   Assert.Equal({m5 & " #1"}, f.ListMeasDev.Items.Cast(Of String))
                   Assert.Equal({1S, 2S}, {Plan.MTsCount, Plan.MT(0).DevIx})
                   ' Default lists every instrument in device order, 2 then 4.
                   Click(f.CmdDefault)
                   Assert.Equal({m5 & " #1", m6 & " #2"}, f.ListMeasDev.Items.Cast(Of String))
                   Assert.Equal({2S, 2S, 4S}, {Plan.MTsCount, Plan.MT(0).DevIx, Plan.MT(1).DevIx})
                   f.SSTab1.SelectedIndex = 0 : f.SSTab1.SelectedIndex = 1
                   Assert.Equal(2, f.ListMeasDev.Items.Count)
               End Sub)
    End Sub

    <Fact> Public Sub OutputChoiceSetsThePlanFiles()
        RunSta(Sub()
                   Dim f As MainForm = Begin()
                   ' Option 2 is a new book, option 1 a text file defaulting to SGdata.txt, and
                   ' option 0 no output, which also disables the reference button.
                   f.OptSave(2).Checked = True
                   Assert.Equal({"New book", "New book", ""}, {f.TxtSaveFile.Text, Plan.ExcelFileName, Plan.CsvFileName})
                   Dim res As String = Book("")
                   SaveTo(f, 2, res)
                   Assert.Equal(res, Plan.ExcelFileName)
                   f.OptSave(1).Checked = True
                   Assert.EndsWith("\SGdata.txt", Plan.CsvFileName)
                   Assert.Equal("", Plan.ExcelFileName)
                   Dim txt As String = TempFile(".txt")
                   SaveTo(f, 1, txt)
                   Assert.Equal({txt, txt}, {Plan.CsvFileName, f.TxtSaveFile.Text})
                   f.OptSave(0).Checked = True
                   Assert.Equal({"", "", ""}, {Plan.CsvFileName, Plan.ExcelFileName, f.TxtSaveFile.Text})
                   Assert.False(f.CmdSaveFileRef.Enabled)
               End Sub)
    End Sub

    <Fact> Public Sub RunOptionsAndStepTypeSetThePlanUntilReset()
        RunSta(Sub()
                   Dim f As MainForm = Begin()
                   Choose(f, Book("Instruction"))
                   f.ChkMultiSheet.CheckState = CheckState.Checked
                   f.ChkReturnStartPos.CheckState = CheckState.Unchecked
                   ' With return-to-start unchecked, the clear-start-position option is disabled.
                   Assert.False(Plan.ReturnToStartPosition Or f.OptClearStartPos(0).Enabled)
                   f.ChkReturnStartPos.CheckState = CheckState.Checked
                   f.OptClearStartPos(0).Checked = True
                   f.ChkDispErrMsg.CheckState = CheckState.Unchecked
                   f.ChkInstStartMsg.CheckState = CheckState.Checked
                   f.TxtComment.Text = "lot 7"
                   Assert.True(Plan.MultiSheet And Plan.ReturnToStartPosition And Plan.ClearStartPosFlg And PlanInstStartMsgFlg And Not PlanDispErrFlg)
                   Assert.Equal("lot 7", Plan.Comment)
                   f.OptSave(1).Checked = True
                   f.CmbMeasType.SelectedIndex = 1
                   Assert.Equal(2S, Plan.type)
                   CallOn(f, "ReadyExcelMeasTab")
                   Assert.Equal({"Not specified", "Marking"}, f.CmbMeasType.Items.Cast(Of String))
                   ' Choosing marking steps shows the mark-device frame and moves output from the
                   ' text file to option 0, with option 1 disabled.
                   Assert.True(f.FrameMarkDev.Visible And f.OptSave(0).Checked)
                   Assert.False(f.ChkMultiSheet.Visible Or f.OptSave(1).Enabled)
                   CallOn(f, "LblMarkDev_Click", f.LblMarkDev, EventArgs.Empty)
                   Assert.True(f.CmbMarkDev.Visible)
                   f.CmbMarkDev.SelectedIndex = 1
                   f.TxtMark.Text = "M1" : f.TxtNoMark.Text = "-"
                   ' Plan.MarkDevice holds the device number, 3 for the control unit.
                   Assert.Equal({"3", "Control Device", "M1", "-"}, {CStr(Plan.MarkDevice), f.LblMarkDev.Text, Plan.MarkString, Plan.NoMarkString})
                   ' A Cancel answer to the clear prompt leaves the plan untouched; the empty
                   ' answer then lets it reset to the defaults checked below.
                   MsgAnswer = "Cancel"
                   Click(f.CmdExcelClear)
                   Assert.Equal(2S, Plan.type)
                   MsgAnswer = ""
                   Click(f.CmdExcelClear)
                   Assert.Equal({1S, -1S, 0S}, {Plan.type, Plan.MarkDevice, Plan.AxesCount})
                   Assert.True(Plan.ReturnToStartPosition And PlanDispErrFlg And f.ChkDispErrMsg.Checked)
                   Assert.False(Plan.MultiSheet Or Plan.ClearStartPosFlg Or f.FrameMarkDev.Visible)
                   Assert.Equal({"", "", "", "None"}, {Plan.InstructionFileName, f.TxtInstFile.Text, f.TxtComment.Text, f.LblMarkDev.Text})
               End Sub)
    End Sub

    <Fact> Public Sub DeviceSettingsFromTheExcelTab()
        RunSta(Sub()
                   Dim f As MainForm = Begin()
                   ' Entry 1 of the device list is the measuring instrument, whose dialog shows
                   ' the READ? stored by Begin.
                   f.CmbDevList.SelectedIndex = 1
                   OnOpen(Of DeviceKeisokuDialog)(Sub(k)
                                                      Assert.Equal("READ?", k.TextWrt.Text)
                                                      k.TextWrt.Text = "MEAS?"
                                                      Click(k.OKButton)
                                                  End Sub)
                   Click(f.CmdDevSet)
                   Assert.Equal("MEAS?", EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(2)))
               End Sub)
    End Sub

    <Fact> Public Sub NormalRunWritesResultsAndMovesTheStage()
        RunSta(Sub()
                   Dim f As MainForm = Begin()
                   ' The middle row uses H and R in place of coordinates, and the other two rows
                   ' move the stage.
                   Dim inst As String = Book("Instruction", {100, 50, ""}, {"H", "R", "W1#1"}, {200, 150, "#1"})
                   Choose(f, inst)
                   Click(f.CmdDefault)
                   Dim res As String = Book("")
                   SaveTo(f, 2, res)
                   f.ChkReturnStartPos.CheckState = CheckState.Unchecked
                   Run()
                   Assert.Empty(MsgTexts)
                   Assert.True(f.Visible)
                   ' With return-to-start off, the stage stays at the last row's coordinates.
                   Assert.Equal({200.0, 150.0}, {Stage.Pos(1), Stage.Pos(2)})
                   Dim r As String() = Rows(res, "Sheet2")
                   Assert.Equal(4, r.Length)
                   ' Results go to a new sheet after the blank Sheet1: one header row plus one row
                   ' per instruction row.
                   Assert.Equal("Axis1|Axis2|Measuring Instrument:Data1|", r(0))
                   Assert.Matches("^100\|50\|[0-9.]+\|$", r(1))
                   Assert.Matches("^H\|R\|[0-9.]+\|$", r(2))
                   Assert.Matches("^200\|150\|[0-9.]+\|$", r(3))
                   ' The fifth used row of the Title sheet holds the instruction book's path in
                   ' its second column.
                   Assert.Equal(inst, Rows(res, "Title")(4).Split("|"c)(1))
                   ' A result book named as the instruction book, in another folder, is refused and neither book changes.
                   Dim same As String = IO.Path.Combine(IO.Directory.CreateDirectory(TempFile("")).FullName, IO.Path.GetFileName(inst))
                   IO.File.Copy(Book(""), same)
                   SaveTo(f, 2, same)
                   Run()
                   Assert.StartsWith(Global.SYMERA.My.Resources.str1090, MsgTexts.Single())
                   For Each p As String In {inst, same}
                       Using wb As New XLWorkbook(p)
                           Assert.Equal(1, wb.Worksheets.Count)
                       End Using
                   Next
               End Sub)
    End Sub

    <Fact> Public Sub InstructionCellsFollowTheirRules()
        RunSta(Sub()
                   Dim f As MainForm = Begin()
                   ' Column 2 is bound to the control unit below, and the row after STOP is never
                   ' run.
                   Choose(f, Book("Instruction", {100, "OUT 1", ""}, {100, "", "X"}, {"R", "", "#2"}, {12345678901, "", ""},
                                  {70, "", "#1"}, {"STOP", "", ""}, {90, "", ""}))
                   Bind(f, 1, 3)
                   Click(f.CmdDefault)
                   Dim txt As String = TempFile(".txt")
                   SaveTo(f, 1, txt)
                   f.OptClearStartPos(0).Checked = True
                   ' The stage starts at 30, but clearing the start position makes the run finish
                   ' at 0, not at 30.
                   Stage.Pos(1) = 30
                   ' The single warning is answered Ignore, and the run carries on past it.
                   MsgAnswer = "Ignore"
                   Run()
                   Assert.StartsWith(Global.SYMERA.My.Resources.str1107, MsgTexts.Single())
                   Dim lines As String() = IO.File.ReadAllLines(txt)
                   ' The data block is the lines after the header ending ",Data", up to the first
                   ' blank line.
                   Dim data As String() = lines.SkipWhile(Function(l) Not l.EndsWith(",Data")).Skip(1).TakeWhile(Function(l) l <> "").ToArray()
                   ' Only the first, fourth and fifth instruction rows give data lines.
                   Assert.Equal(3, data.Length)
                   Assert.Matches("^100,OUT 1,[0-9.]+$", data(0))
                   Assert.Matches("^12345678901,,[0-9.]+$", data(1))
                   Assert.Matches("^70,,[0-9.]+$", data(2))
                   Assert.Equal(0.0, Stage.Pos(1))
               End Sub)
    End Sub

    <Fact> Public Sub StepRunWritesRowsMarksAndReturns()
        RunSta(Sub()
                   Dim f As MainForm = Begin()
                   Choose(f, Book("Instruction", {100, 50, ""}, {200, 50, "#1"}, {300, 100, ""}))
                   Click(f.CmdDefault)
                   f.CmbMeasType.SelectedIndex = 1
                   CallOn(f, "LblMarkDev_Click", f.LblMarkDev, EventArgs.Empty)
                   f.CmbMarkDev.SelectedIndex = 1
                   f.TxtMark.Text = "M1" : f.TxtNoMark.Text = "-"
                   Dim res As String = Book("")
                   SaveTo(f, 2, res)
                   Stage.Pos(1) = 30
                   Dim seen As New List(Of Double)
                   Dim answer As Action(Of FrmMeasuringStep) = Nothing
                   answer = Sub(d)
                                ' The step dialog can open before it is ready; until Exit is
                                ' enabled, the handler re-arms itself for the next opening and
                                ' returns.
                                If Not d.CmdExit.Enabled Then OnOpen(answer) : Exit Sub
                                ' Positions trace as Next 100, Next 200, Prev 100, Top 100, Next
                                ' 200, Next 300, then Now and Mark stay at 300, and Origin returns
                                ' to the start position 30.
                                For Each b As Button In {d.CmdNext, d.CmdNext, d.CmdPrev, d.CmdTop, d.CmdNext, d.CmdNext, d.CmdNow, d.CmdMark, d.CmdOrigin}
                                    Click(b)
                                    seen.Add(Stage.Pos(1))
                                Next
                                Assert.False(d.CmdNext.Enabled)
                                Click(d.CmdExit)
                            End Sub
                   OnOpen(answer)
                   Run()
                   Assert.Empty(MsgTexts)
                   Assert.Equal({100.0, 200, 100, 100, 200, 300, 300, 300, 30}, seen)
                   Dim r As String() = Rows(res, "Sheet2")
                   Assert.Equal("Axis1|Axis2|Measuring Instrument:Data1|Mark", r(0))
                   Assert.Matches("^100\|50\|[0-9.]+\|-$", r(1))
                   Assert.Matches("^200\|50\|[0-9.]+\|-$", r(2))
                   ' Mark was clicked only on the third row, so it alone gets M1 and the others
                   ' get the no-mark string "-".
                   Assert.Matches("^300\|100\|[0-9.]+\|M1$", r(3))
                   Assert.Equal(4, r.Length)
               End Sub)
    End Sub

    <Fact> Public Sub IncompletePlansAreRefused()
        RunSta(Sub()
                   Dim f As MainForm = Begin()
                   Dim texts As New List(Of String)
                   ' Run is tried before each step, so each refusal belongs to the plan as it
                   ' stood: no instruction book, column 2 unbound, column 2 bound to a second
                   ' Axis2, then default instruments with an empty instruction sheet.
                   Dim steps As Action() = {Sub()
                                                                Choose(f, Book("Instruction"))
                                                                Bind(f, 1, 0)
                                                            End Sub, Sub() Bind(f, 1, 2), Sub() Click(f.CmdDefault)}
                   For Each s As Action In steps
                       Run()
                       texts.AddRange(MsgTexts)
                       s()
                   Next
                   Run()
                   texts.AddRange(MsgTexts)
                   Choose(f, Book(""))
                   ' Choose produces the fifth message itself, for a book without an Instruction
                   ' sheet, and leaves the grid cell empty.
                   texts.Add(MsgTexts.Last())
                   Assert.Equal({Global.SYMERA.My.Resources.str1057, Global.SYMERA.My.Resources.str1099, Global.SYMERA.My.Resources.str1100}, texts.Take(3))
                   Assert.EndsWith("There are no contents of instructions.", texts(3))
                   Assert.StartsWith("The [Instruction] sheet is not in", texts(4))
                   Assert.Equal(5, texts.Count)
                   Assert.Equal("", f.DGV(0, 0).Value)
               End Sub)
    End Sub

    <Fact> Public Sub MeasurementColumnGrammar()
        InitPlan()
        Plan.MTsCount = 2
        Dim parse = Function(Cell As String) As String
                        ' The table has 66 slots; slot 0 is skipped and the filled ones are
                        ' joined.
                        Dim tbl(65) As String
                        ' The arguments go in an array so the module function can fill tbl in
                        ' place through the reflective call.
                        Dim args As Object() = {Cell, tbl}
                        Dim ok As Boolean = CallOn(GetType(StdExcelModule), "SetKeisokuT", args)
                        Return ok & ":" & String.Join(",", tbl.Skip(1).Where(Function(t) t <> ""))
                    End Function
        ' With two instruments: "w2#1" gives W2 and #1, so lower-case w is accepted; "W5" adds
        ' both instruments; "" gives both instruments alone; "abc" is accepted but fills nothing.
        Assert.Equal({"True:W2,#1", "True:W5,#1,#2", "True:#1,#2", "True:"}, {parse("w2#1"), parse("W5"), parse(""), parse("abc")})
        For Each bad As String In {"W1.5", "W0", "#", "W12345", "W1 #1"}
            Assert.StartsWith("False", parse(bad))
        Next
    End Sub
End Class
