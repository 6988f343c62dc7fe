' The stage control windows and the device command layer, against the simulated
' controllers. Each test sets its controller up through the main window's dialogs, on its own GPIB
' address.
Imports System.Reflection
Imports SYMERA
Imports DeviceSim

''' <summary>
''' Each test drives the real windows and dialogs of the main form against a simulated controller.
''' Each test takes its own GPIB number, so a simulator left moving by one test does not reach the
''' next. Lists of expected values are compared element by element, so their order matches the order
''' of the controls or axes named.
''' </summary>
Public Class StageTests
    ' A fresh main window with empty device tables and one controller row, selected. Stage windows
    ' a failed test left open are dropped.
    Private Shared Function Begin() As MainForm
        ' ToArray copies the open-form list first, because disposing a form while enumerating
        ' Application.OpenForms would change the collection under the loop.
        For Each a As AxisCtlForm In Application.OpenForms.OfType(Of AxisCtlForm)().ToArray()
            a.Dispose()
        Next
        ' SGForm is cleared before Start, so a flag a failed test left set cannot make a new
        ' window look already open.
        Array.Clear(SGForm, 0, SGForm.Length)
        Dim f As MainForm = Start()
        ' The three device tables are reinitialised after the main window exists, so every test
        ' begins with only the row the add dialog creates next.
        DeviceList.Class_Initialize_Renamed()
        EnvController.Class_Initialize_Renamed()
        GraphicAxisCtl.Class_Initialize_Renamed()
        ' The answer for the add dialog is registered before the click that shows it. The first
        ' device option is checked and confirmed, which gives exactly one row in ListView1.
        OnOpen(Of DeviceAddDialog)(
            Sub(d)
                d.DeviceOption(0).Checked = True
                d.OKButton.PerformClick()
            End Sub)
        Click(f.CommandAdd)
        ' Row 0 is selected so that the CommandSet and CommandCtl clicks in later helpers act on
        ' it; DoEvents lets the selection events run first.
        f.ListView1.Items(0).Selected = True
        Application.DoEvents()
        Return f
    End Function

    ' The simulated controller at a GPIB address, brought to rest at 0.
    Private Shared Function Sim(ByVal Gpib As Integer) As SimDevice
        ' SimBus hands back the same simulator for the same address string, so a later Sim call on
        ' a number re-zeroes the controller an earlier step used.
        Sim = SimBus.Device("GPIB" & Gpib)
        Sim.Answer("H:W")
    End Function

    ' Sets row 1 up in DeviceSetDialog as list entry Model on GPIB address Gpib (GPIB is checked
    ' before the model, so it stays checked for the models that offer RS-232C only), answers the
    ' controller settings with Env when given, and runs the communication test, which opens the port.
    Private Shared Sub SetUp(ByVal f As MainForm, ByVal Model As Integer, ByVal Gpib As Integer, Optional ByVal Env As Action(Of DeviceControllerDialog) = Nothing)
        OnOpen(Of DeviceSetDialog)(
            Sub(d)
                ' IFOption(1) is the interface button that the GPIB address combo belongs to.
                d.IFOption(1).Checked = True
                d.ComboDev.SelectedIndex = Model
                d.ComboComm.SelectedIndex = Gpib
                ' The controller settings dialog is answered only when Env is given. Its handler
                ' is registered before CommandSet is clicked, and Env runs before OK, so the
                ' changes are accepted.
                If Env IsNot Nothing Then
                    OnOpen(Of DeviceControllerDialog)(
                        Sub(c)
                            Env(c)
                            Click(c.OKButton)
                        End Sub)
                    Click(d.CommandSet)
                End If
                ' The communication test dialog is answered by pressing Test and then OK. Its
                ' handler is registered before CommandTest, whose click opens it, so the test runs
                ' while the set dialog is still open.
                OnOpen(Of CommTestDialog)(
                    Sub(t)
                        Click(t.TestButton)
                        Click(t.OKButton)
                    End Sub)
                Click(d.CommandTest)
                Click(d.OKButton)
            End Sub)
        ' All the nested answers above are queued before this click, which opens DeviceSetDialog
        ' on the selected row.
        Click(f.CommandSet)
    End Sub

    ' SetUp with the graphic window chosen, on controller axes X, Y, Z (0 = none) picked in the
    ' graphic settings.
    Private Shared Sub SetUpGraphic(ByVal f As MainForm, ByVal Gpib As Integer, ByVal Axes() As Integer, Optional ByVal Model As Integer = 22)
        ' Model defaults to 22, the SHOT-302GS entry.
        SetUp(f, Model, Gpib,
            Sub(c)
                ' The graphic settings form is opened from inside the controller dialog through
                ' CmdGraphicSet. Its answer is registered before that click, so CmbAxis(0..2) take
                ' Axes(0..2) as X, Y and Z.
                OnOpen(Of GraphicAxisCtlSettingsForm)(
                    Sub(g)
                        For i As Integer = 0 To 2
                            g.CmbAxis(i).SelectedIndex = Axes(i)
                        Next
                        Click(g.CmdOK)
                    End Sub)
                Click(c.CmdGraphicSet)
                ' This radio button chooses the graphic window for 操作; the tests check the choice
                ' through GraphicAxisCtl.AxisCtlType.
                c._OptAxisCtlType_1.Checked = True
            End Sub)
    End Sub

    ' Opens the text stage window as 操作 does.
    Private Shared Function Open(ByVal f As MainForm) As AxisCtlForm
        Click(f.CommandCtl)
        ' Single fails the test if the click opened no text window or more than one.
        Return Application.OpenForms.OfType(Of AxisCtlForm)().Single()
    End Function

    ' Opens the graphic stage window as 操作 does (modal), runs Body once it is loaded and drawn
    ' (Load pumps messages while it talks to the controller) and leaves with 終了.
    Private Shared Sub Graphic(ByVal f As MainForm, ByVal Body As Action(Of GraphicAxisCtlForm))
        Dim err As Exception = Nothing
        Dim Answer As Action(Of GraphicAxisCtlForm) = Nothing
        ' Answer re-arms itself through OnOpen and returns while FormLoadFlg is still set or
        ' PctArea has no image yet. Body therefore runs only once loading has finished and the
        ' plot has been drawn.
        Answer = Sub(g)
                     If CBool(Field(g, "FormLoadFlg")) OrElse g.PctArea.Image Is Nothing Then
                         OnOpen(Answer)
                         Exit Sub
                     End If
                     ' An assertion failing inside Body is caught, so that CmdExit still closes
                     ' the modal window. Otherwise the CommandCtl click would never return.
                     Try
                         Body(g)
                     Catch ex As Exception
                         err = ex
                     End Try
                     Click(g.CmdExit)
                 End Sub
        OnOpen(Answer)
        Click(f.CommandCtl)
        ' The stored failure is rethrown only after the modal call has returned. It is wrapped
        ' with its message, and the inner exception keeps the original stack.
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
        ' Closing through 終了 must clear slot 1 of SGForm, the same flag the text window tests
        ' check.
        Assert.False(SGForm(1))
    End Sub

    ''' <summary>
    ''' Calls the named mouse handler directly with a left-button, single-click event at (0, 0),
    ''' then pumps messages so that work queued by the handler is done before the caller asserts.
    ''' </summary>
    Private Shared Sub Mouse(ByVal Form As Form, ByVal Handler As String, ByVal Btn As Control)
        CallOn(Form, Handler, Btn, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Application.DoEvents()
    End Sub

    ' Runs Jog and, shortly after the jog has started, StopIt, as the user presses 停止.
    Private Shared Sub JogThenStop(ByVal Jog As Action, ByVal StopIt As Action)
        ' A Windows Forms timer ticks on the UI thread, so it can fire while Jog is still blocked
        ' inside the control's message loop. The tick stops the timer first so that StopIt runs
        ' once; 150 ms gives the jog time to start.
        Dim tm As New Timer With {.Interval = 150}
        AddHandler tm.Tick, Sub()
                                tm.Stop()
                                StopIt()
                            End Sub
        tm.Start()
        Jog()
    End Sub

    ' Answers the file dialog Dlg with Path once it shows.
    Private Shared Sub AnswerFile(ByVal Dlg As FileDialog, ByVal Path As String)
        Dim Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' The file name box and the open/save button are read from FileDialog's non-public fields
        ' by reflection, because the dialog is modal and the test cannot reach them any other way.
        Dim box As ComboBox = GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(Dlg)
        Dim ok As Button = GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(Dlg)
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' The timer ticks every 50 ms until the button sits on a visible
                                ' form, which is the sign that the dialog is up. Only then does it
                                ' stop itself, type Path and confirm.
                                If ok.FindForm() Is Nothing OrElse Not ok.FindForm().Visible Then Exit Sub
                                tm.Stop()
                                box.Text = Path
                                ok.PerformClick()
                            End Sub
        tm.Start()
    End Sub

    ' Types Text into Box and leaves it: True when the form's Validating handler accepts it.
    Private Shared Function Enter(ByVal a As AxisCtlForm, ByVal Box As TextBox, ByVal Text As String, ByVal Handler As String) As Boolean
        ' A new CancelEventArgs starts with Cancel False. The handler sets it to refuse the text,
        ' so Not Cancel means the value was accepted.
        Dim e As New System.ComponentModel.CancelEventArgs()
        Box.Text = Text
        CallOn(a, Handler, Box, e)
        Return Not e.Cancel
    End Function

    ''' <summary>
    ''' Model 22 on GPIB 1; the simulator is answered so that it already stands at 250 pulses when
    ''' the window reads it.
    ''' </summary>
    <Fact> Public Sub TextWindowReadsPositionShowsAxesAndKeepsPulseOnClose()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Sim(1).Answer("M:1+P250")
                SetUp(f, 22, 1)
                Dim a As AxisCtlForm = Open(f)
                Assert.True(SGForm(1))
                ' The window shows the controller position, 250, and the default pulse, 1000, for
                ' axis 1.
                Assert.Equal({"250", "1000"}, {a.TextCurrentPos(0).Text, a.TextPulse(0).Text})
                a.Mnu_Dsp_All.PerformClick()
                ' Mnu_Dsp_All shows both frames of the two-axis model. The third frame stays
                ' hidden, and so does the Ax3 menu entry checked below.
                Assert.Equal({True, True, False}, {a.FrameAxis(0).Visible, a.FrameAxis(1).Visible, a.FrameAxis(2).Visible})
                a.Mnu_Dsp_Ax2.PerformClick()
                Assert.Equal({False, True}, {a.FrameAxis(0).Visible, a.FrameAxis(1).Visible})
                Assert.False(a.Mnu_Dsp_Ax3.Visible)
                ' The pulse is typed without validation, so that closing the window is what stores
                ' it.
                a.TextPulse(0).Text = "500"
                Click(a.EndButton)
                Assert.True(a.IsDisposed)
                Assert.False(SGForm(1))
                ' Closing writes 500 into DefaultPulse for axis 1 of the row's environment slot,
                ' and reopening the window reads it back.
                Assert.Equal(500.0, EnvController.DefaultPulse(DeviceList.Dev_Env(1), 1))
                a = Open(f)
                Assert.Equal("500", a.TextPulse(0).Text)
                Click(a.EndButton)
                Assert.Empty(MsgTexts)
            End Sub)
    End Sub

    ''' <summary>
    ''' The simulator is put into a jog before the window opens, so loading finds the controller
    ''' running.
    ''' </summary>
    <Fact> Public Sub BusyControllerLocksTheTextWindow()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Dim s As SimDevice = Sim(2)
                SetUp(f, 22, 2)
                s.Answer("J:1+")
                Dim a As AxisCtlForm = Open(f)
                Assert.Equal({"The controller cannot be operated while it is running."}, MsgTexts)
                Assert.True(a.LabelErr.Visible)
                ' While the controller is busy, the axis frame and the display menu are disabled
                ' and the error label is shown.
                Assert.False(a.FrameAxis(0).Enabled Or a.Mnu_Dsp.Enabled)
                a.TextPulse(0).Text = "777"
                Click(a.EndButton)
                ' A pulse typed into the locked window is not stored on close, so DefaultPulse
                ' keeps 1000.
                Assert.Equal(1000.0, EnvController.DefaultPulse(DeviceList.Dev_Env(1), 1))
                s.Answer("L:E")
            End Sub)
    End Sub

    <Fact> Public Sub SpeedChoiceIsAnsweredAndSharedWhereTheModelSharesIt()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Sim(3)
                SetUp(f, 22, 3)
                Dim a As AxisCtlForm = Open(f)
                ' The SHOT-302GS answers each speed command, and keeps a choice per axis.
                a.ComboSpeed(0).SelectedIndex = 0
                ' Axis 2 keeps speed index 3 after axis 1 changes to 0, which shows that each axis
                ' holds its own choice on this model.
                Assert.Equal(3, a.ComboSpeed(1).SelectedIndex)
                Assert.Empty(MsgTexts)
                ' With this string in the second speed entry of axis 1, choosing index 1 makes the
                ' controller reject the command, and the window shows the speed error.
                EnvController.Speed2(DeviceList.Dev_Env(1), 1) = "S0F100R10"
                a.ComboSpeed(0).SelectedIndex = 1
                Assert.Equal({"Speed setting error"}, MsgTexts)
                Click(a.EndButton)
                ' The CSG-602R takes one choice for all axes.
                SetUp(f, 2, 3)
                a = Open(f)
                ' The earlier speed error is still in MsgTexts, so it is cleared before the shared
                ' choice is checked.
                MsgTexts.Clear()
                a.ComboSpeed(0).SelectedIndex = 1
                Assert.Equal(1, a.ComboSpeed(1).SelectedIndex)
                Assert.Empty(MsgTexts)
                Click(a.EndButton)
            End Sub)
    End Sub

    <Fact> Public Sub FixedMoveGoesBothWaysByTheCheckedPulse()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Dim s As SimDevice = Sim(4)
                SetUp(f, 22, 4)
                Dim a As AxisCtlForm = Open(f)
                ' Validating accepts 300. One forward press then moves 300 pulses, and the window
                ' shows the same value the simulator holds.
                Assert.True(Enter(a, a.TextPulse(0), "300", "TextPulse_Validating"))
                Click(a.pFFButton(0))
                Assert.Equal({300.0, 300.0}, {s.Pos(1), Val(a.TextCurrentPos(0).Text)})
                ' A refused amount leaves the last good one in use.
                Assert.False(Enter(a, a.TextPulse(0), "10000000", "TextPulse_Validating"))
                Assert.Equal({"Input error. -9999999 -> 9999999"}, MsgTexts)
                Assert.False(Enter(a, a.TextPulse(0), "10,000,000", "TextPulse_Validating"))
                ' Two reverse presses still use the last accepted 300: 300 − 300 − 300 = −300.
                Click(a.pRRButton(0))
                Click(a.pRRButton(0))
                Assert.Equal({-300.0, -300.0}, {s.Pos(1), Val(a.TextCurrentPos(0).Text)})
                ' The default 1000 is restored before closing, because closing stores the pulse
                ' for the slot.
                a.TextPulse(0).Text = "1000"
                Click(a.EndButton)
            End Sub)
    End Sub

    <Fact> Public Sub HoldMoveJogAndStop()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Dim s As SimDevice = Sim(5)
                SetUp(f, 22, 5)
                Dim a As AxisCtlForm = Open(f)
                ' Held, the axis moves up to its limit (99999 pulses); releasing raises the stop flag.
                Mouse(a, "mFFButton_MouseDown", a.mFFButton(0))
                Assert.Equal({99999.0, 99999.0}, {s.Pos(1), Val(a.TextCurrentPos(0).Text)})
                Mouse(a, "mFFButton_MouseUp", a.mFFButton(0))
                ' The flag is read from the form's non-public AxisControll array; element 0 is
                ' axis 1.
                Assert.True(CType(Field(a, "AxisControll"), AxisCtlClass())(0).Move_Stop_Flg)
                Mouse(a, "mRRButton_MouseDown", a.mRRButton(0))
                Mouse(a, "mRRButton_MouseUp", a.mRRButton(0))
                ' After the reverse hold, the controller reads 0 again, the same 99999 pulses
                ' back.
                Assert.Equal(0.0, s.Pos(1))
                ' JOG runs the chosen way until 停止.
                a.JOGnOption(0).Checked = True
                JogThenStop(Sub() Click(a.JOGButton(0)), Sub() Click(a.StopButton(0)))
                Assert.Equal("R", s.Answer("!:"))
                Assert.True(s.Pos(1) < 0)
                ' After 停止, the window's position matches the simulator exactly, and the hold
                ' button is enabled again.
                Assert.Equal(s.Pos(1), Val(a.TextCurrentPos(0).Text))
                Assert.True(a.mFFButton(0).Enabled)
                Assert.Empty(MsgTexts)
                Click(a.EndButton)
            End Sub)
    End Sub

    <Fact> Public Sub OriginResetAndLogicalZero()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Dim s As SimDevice = Sim(6)
                SetUp(f, 22, 6)
                Dim a As AxisCtlForm = Open(f)
                ' Each forward press uses the default 1000 pulses. ReturnOriginButton and
                ' ResetButton both bring controller and window back to 0.
                Click(a.pFFButton(0))
                Click(a.ReturnOriginButton(0))
                Assert.Equal({0.0, 0.0}, {s.Pos(1), Val(a.TextCurrentPos(0).Text)})
                Click(a.pFFButton(0))
                Click(a.ResetButton(0))
                Assert.Equal({0.0, 0.0}, {s.Pos(1), Val(a.TextCurrentPos(0).Text)})
                Click(a.pFFButton(0))
                Click(a.pFFButton(0))
                ' Two presses from 0 give 2 × 1000 = 2000 before the logical zero.
                Assert.Equal(2000.0, s.Pos(1))
                Click(a.ZeroButton(0))
                Assert.Equal({0.0, 0.0}, {s.Pos(1), Val(a.TextCurrentPos(0).Text)})
                Assert.Empty(MsgTexts)
                Click(a.EndButton)
            End Sub)
    End Sub

    <Fact> Public Sub LevellingStageVoltStepAndTrackMode()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Sim(7)
                ' List entry 12 is the MARK-503 levelling stage. Its defaults, also checked in
                ' ControllerSlotsDefaultsAndRunOrder, give three axes with a default step of 10,
                ' so the voltage and step frames show instead of Frame5.
                SetUp(f, 12, 7)
                Dim a As AxisCtlForm = Open(f)
                Assert.True(a.FrameVolt(0).Visible And a.FrameStep(0).Visible)
                Assert.False(a.Frame5(0).Visible)
                Assert.Equal("10", a.TextStep(0).Text)
                Click(a.pFFButton(0))
                Click(a.CommandVolt(0))
                Assert.Equal("75.01", a.TextCurrentVolt(0).Text)
                ' Steps run from 1 to 12000, so 12001 is refused. That refusal is the only message
                ' the test expects at the end.
                Assert.False(Enter(a, a.TextStep(0), "12001", "TextStep_Validating"))
                Assert.True(Enter(a, a.TextStep(0), "20", "TextStep_Validating"))
                ' The accepted step is kept in the form's non-public StepVal field, which
                ' CommandStep then uses.
                Assert.Equal(20, CInt(Field(a, "StepVal")))
                Click(a.CommandStep(0))
                ' Checking close and then open switches the track mode both ways; neither switch
                ' may add a message.
                a.OptionClose(0).Checked = True
                a.OptionOpen(0).Checked = True
                Assert.Equal({"Input error. 1 -> 12000"}, MsgTexts)
                Click(a.EndButton)
            End Sub)
    End Sub

    ' The models with a branch of their own in the axis control (OMEC-2BF, OMEC-4BF in groups,
    ' FENDETRO-ID-02, GIP-101) are set up, opened in the stage window, moved and read back, and the
    ' window closes.
    <Fact> Public Sub ModelsOfTheirOwnBranchMoveAndReadBack()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Dim bad As New List(Of String)
                ' The GPIB number is 10 + (m Mod 20), since Mod binds tighter than +. 14 gives 24,
                ' 16 gives 26, 32 gives 22 and 34 gives 24 again. Sim re-zeroes GPIB24 before
                ' model 34 reuses it.
                For Each m As Integer In {14, 16, 32, 34}
                    Dim s As SimDevice = Sim(10 + m Mod 20)
                    SetUp(f, m, 10 + m Mod 20)
                    ' Messages are cleared for each model, so a failure names only that model's
                    ' messages.
                    MsgTexts.Clear()
                    Dim a As AxisCtlForm = Open(f)
                    Dim before As Double = Val(a.TextCurrentPos(0).Text)
                    Click(a.pFFButton(0))
                    Dim moved As Double = Val(a.TextCurrentPos(0).Text) - before
                    ' Failures are collected instead of asserted at once, so one run reports every
                    ' model that fails. A model counts as failing if its row state is not 1, the
                    ' controller did not move forward, the shown change differs from the pulse, or
                    ' any message appeared.
                    If DeviceList.Dev_State(1) <> 1 Or s.Pos(1) <= 0 Or moved <> Val(a.TextPulse(0).Text) Or MsgTexts.Count > 0 Then
                        bad.Add(DeviceList.Dev_Mark(1) & ": " & s.Pos(1) & " " & moved & " " & String.Join("|", MsgTexts))
                    End If
                    Click(a.EndButton)
                    If Not a.IsDisposed Then bad.Add(DeviceList.Dev_Mark(1) & " does not close")
                Next
                Assert.Empty(bad)
            End Sub)
    End Sub

    <Fact> Public Sub GraphicWindowMapsTheAxesAndDraws()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                ' Axes {1, 2, 0} map controller axes 1 and 2 to X and Y and leave Z unused, which
                ' is why the Z frame, jog and plot are disabled below.
                Sim(8).Answer("M:1+P250")
                SetUpGraphic(f, 8, {1, 2, 0})
                Assert.True(GraphicAxisCtl.AxisCtlType(DeviceList.Dev_Env(1)))
                Graphic(f, Sub(g)
                    Assert.True(SGForm(1))
                    Assert.Equal({"250", "0"}, {g.TextCurrentPos(0).Text, g.TextCurrentPos(1).Text})
                    Assert.Equal(250.0, CurX)
                    Assert.False(g.FrameCtl(2).Enabled Or g.CmdZJOG(0).Enabled Or g.PctAreaZ.Enabled)
                    Assert.True(g.CmdXJOG(0).Enabled And g.CmdYMove(0).Enabled)
                    Assert.Equal(3, g.CmbSpeed.SelectedIndex)
                    ' The memory grid has 11 columns: one beside the ten memories that the saved
                    ' file lists under [MemoryNum]10.
                    Assert.Equal(11, g.DGV1.ColumnCount)
                    ' The area is 10000 wide, centred on the position. For X, 250 − 5000 = −4750
                    ' and 250 + 5000 = 5250; Y and Z at 0 give ±5000.
                    Assert.Equal("Area   (-4750 , 5000 , 5000)～(5250 , -5000 , -5000)", g.LblArea.Text)
                End Sub)
                Assert.Empty(MsgTexts)
            End Sub)
    End Sub

    <Fact> Public Sub GraphicViewZoomsPansCentresAndReadsTheCursor()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Sim(9).Answer("M:1+P250")
                SetUpGraphic(f, 9, {1, 2, 0})
                Dim shown As GraphicAxisCtlForm = Nothing
                Graphic(f, Sub(g)
                    shown = g
                    Click(g.CmdAreaCenter)
                    ' Centring sets both offsets to −5000, which puts the 10000 area around 0.
                    Assert.Equal({-5000.0, -5000.0}, {CurOffset(0), CurOffset(1)})
                    Click(g.CmdAreaRight)
                    Click(g.CmdAreaUp)
                    ' Right and Up each move the view by a quarter of the area: −5000 + 2500 =
                    ' −2500. Left and Down undo it.
                    Assert.Equal({-2500.0, -2500.0}, {CurOffset(0), CurOffset(1)})
                    Click(g.CmdAreaLeft)
                    Click(g.CmdAreaDown)
                    Assert.Equal({-5000.0, -5000.0}, {CurOffset(0), CurOffset(1)})
                    ' x8 shows an eighth of the area around the current position.
                    g.OptZoom(3).Checked = True
                    ' 10000 / 8 = 1250. X offset = 250 − 625 = −375, and Y offset = 0 − 625 =
                    ' −625. The label below shows the same bounds.
                    Assert.Equal({1250.0, -375.0, -625.0}, {CurArea(0), CurOffset(0), CurOffset(1)})
                    Assert.Equal("Area   (-375 , 625 , 625)～(875 , -625 , -625)", g.LblArea.Text)
                    CallOn(g, "PctArea_MouseMove", g.PctArea, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0))
                    ' A mouse at the plot's top-left corner (0, 0) reads the left X bound and the
                    ' top Y bound.
                    Assert.Equal("Cursor (-375 , 625 , 0)", g.LblCursor.Text)
                End Sub)
                ' A mouse move as 終了 closes the window reads no disposed graphics.
                CallOn(shown, "PctArea_MouseMove", shown.PctArea, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0))
            End Sub)
    End Sub

    <Fact> Public Sub GraphicJogHoldMoveStopAndSpeed()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Dim s As SimDevice = Sim(11)
                SetUpGraphic(f, 11, {1, 2, 0})
                Graphic(f, Sub(g)
                    ' Held, an axis in pulses moves up to 99999 pulses, the way AxisDir gives.
                    Mouse(g, "CmdXMove_MouseDown", g.CmdXMove(0))
                    Mouse(g, "CmdXMove_MouseUp", g.CmdXMove(0))
                    Mouse(g, "CmdYMove_MouseDown", g.CmdYMove(1))
                    Mouse(g, "CmdYMove_MouseUp", g.CmdYMove(1))
                    ' Move index 0 on X goes forward and index 1 on Y goes back: +99999 on
                    ' controller axis 1 and −99999 on axis 2. The plot position follows.
                    Assert.Equal({99999.0, -99999.0}, {s.Pos(1), s.Pos(2)})
                    Assert.Equal({99999.0, -99999.0}, {CurX, CurY})
                    JogThenStop(Sub() Click(g.CmdXJOG(0)), Sub() Click(g.CmdStop(0)))
                    ' Jogging carries each axis past the 99999 a hold stops at, forward on X and
                    ' backward with CmdYJOG(2).
                    Assert.True(s.Pos(1) > 99999.0)
                    JogThenStop(Sub() Click(g.CmdYJOG(2)), Sub() Click(g.CmdStop(0)))
                    Assert.True(s.Pos(2) < -99999.0)
                    Assert.Equal({"R", s.Pos(1).ToString()}, {s.Answer("!:"), g.TextCurrentPos(0).Text})
                    ' The speed is changed while the window is open; the MsgTexts check after
                    ' closing covers it.
                    g.CmbSpeed.SelectedIndex = 0
                End Sub)
                Assert.Empty(MsgTexts)
            End Sub)
    End Sub

    <Fact> Public Sub GraphicOriginResetAndLogicalOrigin()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Dim s As SimDevice = Sim(12)
                ' The simulator starts at 400, so the plot's X offset before reset is 400 − 5000 =
                ' −4600.
                s.Answer("M:1+P400")
                SetUpGraphic(f, 12, {1, 2, 0})
                Graphic(f, Sub(g)
                    ' 初期化 shifts the plot by the old coordinate, then tells the controller.
                    Click(g.CmdReset(0))
                    ' Shifting by the old 400 gives −4600 − 400 = −5000, and X reads 0 both in the
                    ' plot and on the controller.
                    Assert.Equal({0.0, -5000.0}, {CurX, CurOffset(0)})
                    Assert.Equal({0.0, 0.0}, {s.Pos(1), Val(g.TextCurrentPos(0).Text)})
                    Mouse(g, "CmdXMove_MouseDown", g.CmdXMove(0))
                    Assert.True(CurX > 0)
                    ' After the X hold, CmdROrg(0) brings axis 1 back to 0. The Y hold is then
                    ' undone by CmdReturnOrg(1).
                    Click(g.CmdROrg(0))
                    Assert.Equal({0.0, 0.0}, {s.Pos(1), CurX})
                    Mouse(g, "CmdYMove_MouseDown", g.CmdYMove(0))
                    Click(g.CmdReturnOrg(1))
                    Assert.Equal({0.0, 0.0}, {s.Pos(2), CurY})
                End Sub)
                Assert.Empty(MsgTexts)
            End Sub)
    End Sub

    <Fact> Public Sub GraphicPositionMemoryMovesToTheColumn()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Dim s As SimDevice = Sim(13)
                ' Axes {2, 1, 0} make X controller axis 2 and Y axis 1, so grid rows 1 and 2 feed
                ' axes 2 and 1.
                SetUpGraphic(f, 13, {2, 1, 0})
                Graphic(f, Sub(g)
                    Mouse(g, "CmdXMove_MouseDown", g.CmdXMove(0))
                    Dim x As Double = CurX
                    Click(g.CmdMem)
                    ' DGV1(column, row): memorising fills column 1 with the held X and the Y and Z
                    ' of 0.
                    Assert.Equal({x, 0.0, 0.0}, {g.DGV1(1, 1).Value, g.DGV1(1, 2).Value, g.DGV1(1, 3).Value})
                    Click(g.CmdROrg(0))
                    Click(g.CmdMove)
                    ' After X returns to 0, moving to column 1 sends the stored X to controller
                    ' axis 2.
                    Assert.Equal({0.0, x}, {s.Pos(1), s.Pos(2)})
                    ' X is controller axis 2 here.
                    g.DGV1(2, 1).Value = "123"
                    g.DGV1(2, 2).Value = "-50"
                    g.DGV1.CurrentCell = g.DGV1(2, 1)
                    Click(g.CmdMove)
                    ' Column 2 holds X 123 and Y −50, which reach axis 2 and axis 1 in that
                    ' crossed order.
                    Assert.Equal({-50.0, 123.0}, {s.Pos(1), s.Pos(2)})
                    Assert.Equal({123.0, -50.0}, {CurX, CurY})
                    ' Column 3 is empty; moving to it must leave axis 2 where it was.
                    g.DGV1.CurrentCell = g.DGV1(3, 1)
                    Click(g.CmdMove)
                    Assert.Equal(123.0, s.Pos(2))
                End Sub)
                ' The OMEC-4BG moves X and Y of its second group (axes 3 and 4) together.
                SetUpGraphic(f, 13, {3, 4, 0}, 17)
                Graphic(f, Sub(g)
                    g.DGV1(1, 1).Value = "30"
                    g.DGV1(1, 2).Value = "-40"
                    Click(g.CmdMove)
                    Assert.Equal({-50.0, 123.0, 30.0, -40.0}, {s.Pos(1), s.Pos(2), s.Pos(3), s.Pos(4)})
                    Assert.Equal({30.0, -40.0}, {CurX, CurY})
                End Sub)
                Assert.Empty(MsgTexts)
            End Sub)
    End Sub

    <Fact> Public Sub GraphicPositionFileSavesAndLoads()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Sim(14)
                SetUpGraphic(f, 14, {1, 2, 0})
                ' A fixed temp path is deleted first, so the read below sees only this save.
                Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "StageTests.sgp")
                IO.File.Delete(path)
                Graphic(f, Sub(g)
                    g.DGV1(2, 1).Value = "5"
                    g.DGV1(2, 2).Value = "-6"
                    AnswerFile(g.CDlFileSave, path)
                    g.mnuFileSave.PerformClick()
                    ' The save writes the memory count line and then one line per column. The
                    ' empty column 1 gives "1,,,", and column 2 gives its X and Y with an empty Z.
                    Assert.Equal({"[MemoryNum]10", "1,,,", "2,5,-6,"}, IO.File.ReadAllLines(path).Take(3))
                    Assert.True(g.PctArea.Enabled)
                    IO.File.WriteAllLines(path, {"[MemoryNum]3", "3,7,8,9"})
                    AnswerFile(g.CDlFileOpen, path)
                    g.mnuFileLoad.PerformClick()
                    Assert.Equal(3S, GraphicAxisCtl.MemoryNum(DeviceList.Dev_Env(1)))
                    Assert.Equal(4, g.DGV1.ColumnCount)
                    Assert.Equal({"7", "8", "9"}, {g.DGV1(3, 1).Value, g.DGV1(3, 2).Value, g.DGV1(3, 3).Value})
                    ' A file without the [MemoryNum] line is refused.
                    IO.File.WriteAllLines(path, {"3,7,8,9"})
                    AnswerFile(g.CDlFileOpen, path)
                    g.mnuFileLoad.PerformClick()
                    Assert.StartsWith("Position File Read Error", MsgTexts.Single())
                End Sub)
                ' The file is deleted after the modal window has closed.
                IO.File.Delete(path)
            End Sub)
    End Sub

    <Fact> Public Sub AxisControlDrivesTheControllerThroughThePort()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                Dim s As SimDevice = Sim(15)
                SetUp(f, 22, 15)
                Dim env As Short = DeviceList.Dev_Env(1)
                ' MarkCtl(env, 0) drives controller axis 1 and MarkCtl(env, 1) axis 2;
                ' MarkCtl(env, 4) is used here only for MoveAllAxis.
                Dim x As AxisCtlClass = MarkCtl(env, 0)
                Assert.True(x.SetSpeed(100, 1000, 20))
                Assert.True(x.Move(500))
                Assert.Equal("500", x.GetPosition())
                Assert.True(MarkCtl(env, 4).MoveAllAxis(100, -200))
                ' Moves are relative: axis 1 goes 500 + 100 = 600 and axis 2 goes −200.
                Assert.Equal({600.0, -200.0}, {s.Pos(1), s.Pos(2)})
                ' Passing 600, the current position, brings axis 1 to 0.
                Assert.True(x.ReturnLogicalOrigin(600))
                Assert.Equal(0.0, s.Pos(1))
                Assert.True(MarkCtl(env, 1).ReturnOrigin())
                Assert.Equal(0.0, s.Pos(2))
                ' A jog is stopped by StopStage; the wait for ready gives up after CmdTimeOut.
                s.Answer("J:1+")
                Assert.False(x.Check_Ready())
                Assert.True(x.StopStage())
                Assert.True(x.Wait_Ready())
                ' With a timeout of 1, waiting on the jogging axis 2 fails. StopStage then stops
                ' it, and ResetPosition still succeeds afterwards.
                EnvController.CmdTimeOut(env) = 1
                s.Answer("J:2+")
                Assert.False(MarkCtl(env, 1).Wait_Ready())
                Assert.True(MarkCtl(env, 1).StopStage())
                Assert.True(x.ResetPosition())
                ' With the port closed every call fails and the position reads 0.
                GPobj(15).SGIOClose()
                Assert.False(x.Move(10))
                Assert.Equal("0", x.GetPosition())
            End Sub)
    End Sub

    ' The SHOT/MARK-102 switched to MINI-5P (Mark102, type 40) and the BS-302GS (BS302GS, in mm)
    ' against the simulated controller.
    <Fact> Public Sub CommandBuildersDriveTheSimulatedController()
        RunSta(Sub()
                Dim f As MainForm = Begin()
                ' Model 3 moves in pulses, 500 for 500. Model 24 takes 1.5 and moves 150000
                ' pulses, and GetPosition reads 1.5 back.
                For Each c In {New With {.Model = 3, .Value = 500.0, .Pulses = 500.0},
                               New With {.Model = 24, .Value = 1.5, .Pulses = 150000.0}}
                    ' Both models use GPIB16. Sim re-zeroes it at the start of each pass, so the
                    ' position checks start from 0.
                    Dim s As SimDevice = Sim(16)
                    ' Model 3 answers its controller dialog by setting CmbAnsMode to index 1,
                    ' which gives the mark type 40 checked next.
                    SetUp(f, c.Model, 16, If(c.Model = 3, Sub(d) d.CmbAnsMode.SelectedIndex = 1, Nothing))
                    Dim env As Short = DeviceList.Dev_Env(1)
                    Dim x As AxisCtlClass = MarkCtl(env, 0)
                    If c.Model = 3 Then Assert.Equal(40S, CShort(SGobj(env).MarkType))
                    If c.Model = 3 Then Assert.Equal("H:W++", SGobj(env).ReturnOrigin(0S))
                    Assert.True(x.SetSpeed(100, 1000, 20))
                    Assert.True(x.Move(c.Value))
                    Assert.Equal(c.Pulses, s.Pos(1))
                    Assert.Equal(c.Value.ToString(), x.GetPosition())
                    Assert.True(MarkCtl(env, 4).MoveAllAxis(c.Value, -c.Value))
                    ' MoveAllAxis is relative as well, so axis 1 ends at twice the single move and
                    ' axis 2 at its negative.
                    Assert.Equal({2 * c.Pulses, -c.Pulses}, {s.Pos(1), s.Pos(2)})
                    ' This jog is ended by raising Move_Stop_Flg instead of a button, and JogDrive
                    ' must still return True.
                    JogThenStop(Sub() Assert.True(x.JogDrive(True)), Sub() x.Move_Stop_Flg = True)
                    Assert.Equal("R", s.Answer("!:"))
                    Assert.True(s.Pos(1) > 2 * c.Pulses)
                    Assert.True(x.ReturnOrigin())
                    Assert.Equal(0.0, s.Pos(1))
                Next
                ' The BS-302GS is stopped by a stop raised while a move holds the access guard.
                SimBus.Device("GPIB16").Answer("J:1+")
                ' Acc_Flg is set through reflection, so Wait_Stop meets the stop flag while the
                ' guard is taken, as during a move.
                SetField(MarkCtl(DeviceList.Dev_Env(1), 0), "Acc_Flg", True)
                MarkCtl(DeviceList.Dev_Env(1), 0).Move_Stop_Flg = True
                Assert.True(MarkCtl(DeviceList.Dev_Env(1), 0).Wait_Stop())
                Assert.Equal("R", SimBus.Device("GPIB16").Answer("!:"))
            End Sub)
    End Sub

    <Fact> Public Sub ControllerSlotsDefaultsAndRunOrder()
        ' Uses the environment class directly, without any window or simulator.
        Dim e As New EnvControllerClass
        ' Get_Num hands out slots 1 to 32 in turn, and returns 0 once all 32 are taken.
        For n As Short = 1 To 32
            Assert.Equal(n, e.Get_Num())
        Next
        Assert.Equal(0S, e.Get_Num())
        ' Model defaults free the slot: BS-302GS in mm without answers, MARK-503 three levelling
        ' axes, CSG-602R two speed sets per preset.
        e.Set_Data(1, 62)
        Assert.False(e.Enable(1) Or e.AnsMode(1))
        Assert.Equal({"mm", "S0F100R100"}, {e.unit(1, 1), e.Speed1(1, 1)})
        Assert.Equal({100.0, 0.01}, {e.DefaultPulse(1, 1), e.PulseRate(1, 1)})
        e.Set_Data(2, 12)
        Assert.Equal(3S, e.AxisNum(2))
        Assert.True(e.AnsMode(2))
        Assert.Equal({10.0, 0.001}, {e.DefaultPulse(2, 1), e.PulseRate(2, 1)})
        ' After three Set_Data calls, Get_Num gives 1, the lowest slot freed.
        e.Set_Data(3, 3)
        Assert.Equal("1S50F100R10S50F100R10", e.Speed1(3, 2))
        Assert.Equal(1, e.Get_Num())
        ' The run order follows Turn: axis 2 first, then 3, then 1.
        e.Turn(2, 1) = 3
        e.Turn(2, 2) = 1
        e.Turn(2, 3) = 2
        Assert.Equal({2S, 3S, 1S}, {e.ExeTurn(2, 1), e.ExeTurn(2, 2), e.ExeTurn(2, 3)})
        ' Setting Turn(2, 0) to 1 gives the plain order 1, 2, 3, whatever the per-axis places
        ' hold.
        e.Turn(2, 0) = 1
        Assert.Equal({1S, 2S, 3S}, {e.ExeTurn(2, 1), e.ExeTurn(2, 2), e.ExeTurn(2, 3)})
    End Sub
End Class
