' Sets up the graphic axis control window when it loads and releases its drawing surfaces when it
' closes. Load reads the device entry chosen by ListNum and builds one controller object per axis
' slot. It also builds an all-axis object that receives the slot objects through SetAllAxisTbl,
' and every configured slot shares one communication object. Load then checks that the controller
' is ready, fills the speed list, disables buttons for axes or device types that lack them, and
' centres the drawing areas on the current position. FormClosing clears this entry in SGForm and
' disposes the Graphics objects created during Load.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class GraphicAxisCtlForm
	Inherits System.Windows.Forms.Form
	
	''2006/02/09 Graphic
	'///////////////////////////////////////////////////////////
	'変数定義
	'///////////////////////////////////////////////////////////
	
	
#Region "Windows フォーム デザイナで生成されたコード "

#End Region

	'///////////////////////////////////////////////////////////
	' Form Load
	'///////////////////////////////////////////////////////////
	Private Sub GraphicAxisCtlForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Axis0Cnt and Axis1Cnt count how many slots land in group 1 and group 2. They change only
        ' when Mark_Type is 52 or 53, and they decide the group of the all-axis object further
        ' down.
        Dim Axis0Cnt As Short 'Axis0カウンタ
        Dim Axis1Cnt As Short 'Axis1カウンタ
        Dim WkAxisCnt As Short 'axis count Work
        Dim i As Short

        ' CtlNum selects the settings row for every GraphicAxisCtl and EnvController lookup below.
        ' It is read here, ahead of the axis check, because the area setup just below already
        ' needs it.
        CtlNum = DeviceList.Dev_Env(ListNum)

        ' Both Graphics objects are created before any early return in Load, so FormClosing can
        ' always dispose them.
        G_PctArea = PctArea.CreateGraphics
        G_PctAreaZ = PctAreaZ.CreateGraphics
        ' This is the horizontal centre of the Z strip in pixels; for example, a 40-pixel-wide
        ' strip gives 20. The Z transform below keeps the x scale at 1, so this value stays in
        ' pixels.
        X_forPctAreaZ = PctAreaZ.Width / 2

        '-----------------------------------------------------------------
        ' Area Set
        '-----------------------------------------------------------------
        For i = 0 To 2
            ' Indexes 0, 1 and 2 hold the visible span of X, Y and Z for this controller.
            CurArea(i) = GraphicAxisCtl.Area(CtlNum, i)
            ' CurAreaMove is a quarter of the visible span per axis; for example, an area of 100
            ' gives a step of 25.
            CurAreaMove(i) = CurArea(i) / 4
        Next i

        '20160118 Graph operate fuction
        G_PctArea.ScaleTransform(PctArea.Width / CurArea(0), PctArea.Height / CurArea(1))
        ' With the transform on the line above, drawing coordinates become area units. A
        ' 400-pixel-wide picture with an X area of 100 scales by 4, so one unit is 4 pixels. The Z
        ' strip is scaled vertically only.
        G_PctAreaZ.ScaleTransform(1, PctAreaZ.Height / CurArea(2))


        '-----------------------------------------------------------------
        ' initialize 
        '-----------------------------------------------------------------
        For i = 0 To 3
            ' Four slot objects are created, but AxisCnt is set to 3 further down, so only slots 0
            ' to 2 are initialised and assigned.
            AxisControll(i) = New AxisCtlClass()
        Next i

        AllAxisControll = New AxisCtlClass()

        ' Dsp_Err becomes True only on the two abort paths that follow: no axis configured, and
        ' controller not ready.
        Dsp_Err = False

        ' FormLoadFlg stays True until the end of Load, and the early returns leave it set.
        FormLoadFlg = True '2008/04/01 Form Load


        '-----------------------------------------------------------------
        ' Error Lavel
        '-----------------------------------------------------------------
        If Langage = False Then LabelErr.Text = My.Resources.str1024

        '-----------------------------------------------------------------
        ' Axis Check
        '-----------------------------------------------------------------
        If (GraphicAxisCtl.Axis(DeviceList.Dev_Env(ListNum), 0) = 0 And GraphicAxisCtl.Axis(DeviceList.Dev_Env(ListNum), 1) = 0 And GraphicAxisCtl.Axis(DeviceList.Dev_Env(ListNum), 2) = 0) Then
            ' This is reached when all three axis settings are 0. The form then stays with the
            ' error label shown, the area frame hidden and the axis frame disabled.
            If Langage = True Then
                MsgBox("操作軸が指定されていないため操作できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1115, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            Dsp_Err = True

            Acc_Flg = False
            LabelErr.Visible = True
            FrameAreaDisp.Visible = False
            FrameAxis.Enabled = False
            Exit Sub
        End If

        '-----------------------------------------------------------------
        ' constant
        '-----------------------------------------------------------------
        CtlNum = DeviceList.Dev_Env(ListNum)
        ' The interface kind and number choose the communication object through Get_IOobj below.
        CommIF = DeviceList.Dev_IF(ListNum)
        CommNo = DeviceList.Dev_No(ListNum)
        Mark_Type = DeviceList.Dev_Mark(ListNum)

        '-----------------------------------------------------------------
        ' axis count Set
        '20200819 Seal JOG axios change
        AxisCnt = 3

        '-----------------------------------------------------------------
        ' Communication Object
        '-----------------------------------------------------------------
        CommObj = Get_IOobj(CommIF, CommNo)
        ' IO_Read_Stop is cleared on the shared object before any slot is given it.
        CommObj.IO_Read_Stop = False

        '-----------------------------------------------------------------
        ' Error Lavel
        '-----------------------------------------------------------------
        If Langage = False Then LabelErr.Text = My.Resources.str1024


        '-----------------------------------------------------------------
        ' Axis Control Assign Loop
        '-----------------------------------------------------------------

        '20160621 for Multi Group Oprate
        Axis0Cnt = 0
        Axis1Cnt = 0
        ' OMEC_AllGrp stays 0 unless one group ends up with exactly two axes.
        OMEC_AllGrp = 0

        '20190402 for seal OMEC Jog function
        For WkAxisCnt = 0 To AxisCnt - 1
            '-----------------------------------------------------------------
            ' Class initialize
            '-----------------------------------------------------------------
            AxisControll(WkAxisCnt).Class_Initialize_Renamed()

            '-----------------------------------------------------------------
            ' assign
            '-----------------------------------------------------------------
            If GraphicAxisCtl.Axis(CtlNum, WkAxisCnt) = 0 Then
                ' A setting of 0 marks the slot unused. Later loops test for AxisNo 0 to skip the
                ' slot.
                AxisControll(WkAxisCnt).AxisNo = 0
            Else
                ' TextCurrentPosIndex ties the slot to the position text box of the same index.
                AxisControll(WkAxisCnt).TextCurrentPosIndex = WkAxisCnt
                If Mark_Type = 52 Or Mark_Type = 53 Then 'for seal OMEC (Mark_Type=52)

                    '20160622 for 2 Group Setting

                    If GraphicAxisCtl.Axis(CtlNum, WkAxisCnt) <= 2 Then 'for seal OMEC (Axis Setting 1,2,3,4)
                        ' Settings 1 and 2 map to group 1 and keep the same axis number.
                        AxisControll(WkAxisCnt).AxisNo = GraphicAxisCtl.Axis(CtlNum, WkAxisCnt)
                        AxisControll(WkAxisCnt).GrpNo = 1
                        Axis0Cnt = Axis0Cnt + 1 'Axis0カウンタをインクリメントする
                    Else
                        ' Settings above 2 move into group 2, shifted down by two; for example,
                        ' setting 4 becomes AxisNo 2 in group 2.
                        AxisControll(WkAxisCnt).AxisNo = GraphicAxisCtl.Axis(CtlNum, WkAxisCnt) - 2 'for seal OMEC (Axis Setting 1,2),
                        AxisControll(WkAxisCnt).GrpNo = 2
                        Axis1Cnt = Axis1Cnt + 1 'Axis1カウンタをインクリメントする
                    End If
                Else
                    AxisControll(WkAxisCnt).AxisNo = GraphicAxisCtl.Axis(CtlNum, WkAxisCnt)
                End If
                ' Every used slot shares the one communication object and points back to this form
                ' and to its device entry.
                AxisControll(WkAxisCnt).IOobj = CommObj
                AxisControll(WkAxisCnt).FormObj = Me
                AxisControll(WkAxisCnt).DevListNo = ListNum
            End If
        Next

        '-----------------------------------------------------------------
        ' for AllAxis Setting
        '-----------------------------------------------------------------

        '20160331 for EtherCAT Group Define
        AllAxisControll.Class_Initialize_Renamed()
        AllAxisControll.TextCurrentPosIndex = 0
        AllAxisControll.AxisNo = 1
        AllAxisControll.IOobj = CommObj
        AllAxisControll.FormObj = Me
        AllAxisControll.DevListNo = ListNum


        ' AxisNo was set to 1 a few lines up and is overwritten here, so the all-axis object ends
        ' with AxisNo 0.
        AllAxisControll.AxisNo = 0 '必ずAllAxis class

        '20160622 for 2 Group Setting
        If Axis0Cnt = 2 Then
            ' With three slots, at most one group can reach two axes, so at most one of these two
            ' blocks runs. If neither runs, GrpNo is not assigned here.
            AllAxisControll.GrpNo = 1 '1GroupのmODE
            OMEC_AllGrp = 1
        End If
        If Axis1Cnt = 2 Then
            AllAxisControll.GrpNo = 2 '2GroupのmODE
            OMEC_AllGrp = 2
        End If

        '-----------------------------------------------------------------
        ' Axis Control Assign Loop
        '-----------------------------------------------------------------

        If Mark_Type = 52 Or Mark_Type = 53 Then 'for seal OMEC (Mark_Type=52)
            ' For Mark_Type 52 or 53, only slots in the all-axis group are registered. Group 2
            ' slots go in at AxisNo + 2, which restores the setting number; for example, setting 4
            ' gives AxisNo 2 and then table index 4.
            For WkAxisCnt = 0 To AxisCnt - 1
                If AxisControll(WkAxisCnt).AxisNo <> 0 Then

                    '20160622 for 2 Group Setting
                    If AxisControll(WkAxisCnt).GrpNo = AllAxisControll.GrpNo Then
                        If AxisControll(WkAxisCnt).GrpNo = 1 Then
                            AllAxisControll.SetAllAxisTbl(AxisControll(WkAxisCnt).AxisNo, AxisControll(WkAxisCnt)) '2006/06/05
                        Else
                            AllAxisControll.SetAllAxisTbl(AxisControll(WkAxisCnt).AxisNo + 2, AxisControll(WkAxisCnt)) '2016/04/06 
                        End If
                    End If
                End If
            Next WkAxisCnt
        Else
            ' Other device types register every used slot under its own axis number.
            For WkAxisCnt = 0 To AxisCnt - 1
                If AxisControll(WkAxisCnt).AxisNo <> 0 Then
                    AllAxisControll.SetAllAxisTbl(AxisControll(WkAxisCnt).AxisNo, AxisControll(WkAxisCnt)) '2006/06/05
                End If
            Next WkAxisCnt
        End If
        '-----------------------------------------------------------------
        ' condition check
        '-----------------------------------------------------------------
        For WkAxisCnt = 0 To AxisCnt - 1
            ' Only the first used slot is checked. If it is ready, Exit For ends the loop, so the
            ' later slots are not checked.
            If AxisControll(WkAxisCnt).AxisNo <> 0 Then

                If (AxisControll(WkAxisCnt).Check_Ready() = False) Then
                    If Langage = True Then
                        MsgBox("ｺﾝﾄﾛｰﾗは動作中のため操作できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1017, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If

                    Dsp_Err = True

                    Acc_Flg = False
                    LabelErr.Visible = True
                    FrameAreaDisp.Visible = False
                    FrameAxis.Enabled = False

                    Exit Sub
                End If
                Exit For

            End If
        Next WkAxisCnt

        '-----------------------------------------------------------------
        ' Window title Set
        '-----------------------------------------------------------------
        For WkAxisCnt = 0 To AxisCnt - 1
            If AxisControll(WkAxisCnt).AxisNo <> 0 Then
                ' The position text is filled for used slots only. Unused boxes keep their
                ' existing text, which Val reads at the end of Load.
                TextCurrentPos.Item(WkAxisCnt).Text = AxisControll(WkAxisCnt).GetPosition
                ' This appends the axis unit in parentheses to the frame caption of the slot.
                FrameCtl.Item(WkAxisCnt).Text = FrameCtl.Item(WkAxisCnt).Text & "(" & EnvController.unit(CtlNum, AxisControll(WkAxisCnt).AxisNo) & ")"

                ' For the Mark_Type values listed here, the speed list is disabled instead of
                ' filled.
                If Mark_Type <> 12 And _
                Mark_Type <> 13 And _
                Mark_Type <> 14 And _
                Mark_Type <> 33 And _
                Mark_Type <> 31 And _
                Mark_Type <> 32 And _
                Mark_Type <> 34 And _
                Mark_Type <> 70 Then

                    ' The list is cleared and refilled for each used slot, so it ends up holding
                    ' the four speeds of the last used slot.
                    CmbSpeed.Items.Clear()

                    VB6.SetItemString(CmbSpeed, 0, EnvController.Speed1(CtlNum, AxisControll(WkAxisCnt).AxisNo))
                    VB6.SetItemString(CmbSpeed, 1, EnvController.Speed2(CtlNum, AxisControll(WkAxisCnt).AxisNo))
                    VB6.SetItemString(CmbSpeed, 2, EnvController.Speed3(CtlNum, AxisControll(WkAxisCnt).AxisNo))
                    VB6.SetItemString(CmbSpeed, 3, EnvController.Speed4(CtlNum, AxisControll(WkAxisCnt).AxisNo))
                    ' Index 3 selects Speed4, which matches the first argument passed to
                    ' Set_Speed4 below.
                    CmbSpeed.SelectedIndex = 3

                    ' When Check_OPT_Dev is False, the access check and speed setup run for each
                    ' used slot. Otherwise they run for slot 0 only.
                    If Check_OPT_Dev(Mark_Type) = False Then
                        '------------------------------------------------------
                        ' Check 2 Accsess
                        '------------------------------------------------------
                        If Check_2Acc() = False Then
                            ' This returns at once, so none of the later setup in Load runs.
                            Exit Sub 'Already Active
                        End If

                        '------------------------------------------------------
                        ' Set Speed 4
                        '------------------------------------------------------
                        If Set_Speed4(3, WkAxisCnt) = False Then
                            If Langage = True Then
                                MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If

                            ' A speed error hides the area frame and disables the axis frame, as
                            ' the abort paths above do, but Dsp_Err is left unchanged.
                            Acc_Flg = False
                            LabelErr.Visible = True
                            FrameAreaDisp.Visible = False
                            FrameAxis.Enabled = False

                            Exit Sub
                        End If

                        '------------------------------------------------------
                        ' Active finish
                        '------------------------------------------------------
                        Acc_Flg = False
                    Else
                        '------------------------------------------------------
                        ' for AXIS1 Only
                        '------------------------------------------------------
                        If WkAxisCnt = 0 Then
                            '------------------------------------------------------
                            ' Check 2 Accsess
                            '------------------------------------------------------
                            If Check_2Acc() = False Then Exit Sub 'Already Active

                            '------------------------------------------------------
                            ' Set Speed 4
                            '------------------------------------------------------
                            If Set_Speed4(3, WkAxisCnt) = False Then
                                ' This is the same error handling as the branch above, applied to
                                ' slot 0 only.
                                If Langage = True Then
                                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                                Else
                                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                                End If

                                Acc_Flg = False
                                LabelErr.Visible = True
                                FrameAreaDisp.Visible = False
                                FrameAxis.Enabled = False

                                Exit Sub
                            End If

                            '------------------------------------------------------
                            ' Active finish
                            '------------------------------------------------------
                            Acc_Flg = False
                        End If

                    End If
                Else
                    CmbSpeed.Enabled = False
                End If

            End If
        Next WkAxisCnt

        ' Acc_Flg is cleared here as well, which also covers paths where no speed setup ran.
        Acc_Flg = False
        ' SetmFRValue runs only after every slot is configured and the speed list is set.
        Call SetmFRValue() '2006/05/18
        '-----------------------------------------------------------------
        ' etc Set
        '-----------------------------------------------------------------

        ' operation disabled
        For i = 0 To 2 '2006/12/02
            ' Unused axis slots get their frame, position box, reset button and both origin
            ' buttons disabled.
            If GraphicAxisCtl.Axis(CtlNum, i) = 0 Then '2006/11/20
                FrameCtl.Item(i).Enabled = False
                TextCurrentPos.Item(i).Enabled = False
                CmdReset.Item(i).Enabled = False
                CmdROrg.Item(i).Enabled = False
                CmdReturnOrg.Item(i).Enabled = False
            End If
        Next i

        '20200819 Seal JOG axios change==================================Start
        'X
        If GraphicAxisCtl.Axis(CtlNum, 0) = 0 Then
            ' The X jog, move and left/right area buttons follow axis 0. The Y and Z blocks below
            ' follow axes 1 and 2.
            CmdXJOG.Item(0).Enabled = False
            CmdXJOG.Item(1).Enabled = False
            CmdXJOG.Item(2).Enabled = False
            CmdXJOG.Item(3).Enabled = False
            CmdXMove.Item(0).Enabled = False
            CmdXMove.Item(1).Enabled = False
            CmdAreaLeft.Enabled = False
            CmdAreaRight.Enabled = False
        End If
        'Y
        If GraphicAxisCtl.Axis(CtlNum, 1) = 0 Then
            CmdYJOG.Item(0).Enabled = False
            CmdYJOG.Item(1).Enabled = False
            CmdYJOG.Item(2).Enabled = False
            CmdYJOG.Item(3).Enabled = False
            CmdYMove.Item(0).Enabled = False
            CmdYMove.Item(1).Enabled = False
            CmdAreaUp.Enabled = False
            CmdAreaDown.Enabled = False
        End If
        'Z
        If GraphicAxisCtl.Axis(CtlNum, 2) = 0 Then
            CmdZJOG.Item(0).Enabled = False
            CmdZJOG.Item(1).Enabled = False
            CmdZMove.Item(0).Enabled = False
            CmdZMove.Item(1).Enabled = False
            CmdZStop.Item(0).Enabled = False
            CmdZStop.Item(1).Enabled = False
            PctAreaZ.Enabled = False
            CmdAreaZUp.Enabled = False
            CmdAreaZDown.Enabled = False
        End If

        'STOP btn
        If GraphicAxisCtl.Axis(CtlNum, 0) = 0 And GraphicAxisCtl.Axis(CtlNum, 1) = 0 Then
            ' The four stop buttons are disabled only when neither X nor Y is configured. Z has
            ' its own stop buttons above.
            CmdStop.Item(0).Enabled = False
            CmdStop.Item(1).Enabled = False
            CmdStop.Item(2).Enabled = False
            CmdStop.Item(3).Enabled = False
        End If

        'JOG = false speed = true Mode
        If Mark_Type = 52 Or Mark_Type = 53 Or Mark_Type = 50 Or Mark_Type = 51 Then 'for seal OMEC (Mark_Type=53)
            ' For Mark_Type 50 to 53, every jog button is disabled even on configured axes, which
            ' leaves only the move buttons for motion.
            CmdXJOG.Item(0).Enabled = False
            CmdXJOG.Item(1).Enabled = False
            CmdXJOG.Item(2).Enabled = False
            CmdXJOG.Item(3).Enabled = False
            CmdYJOG.Item(0).Enabled = False
            CmdYJOG.Item(1).Enabled = False
            CmdYJOG.Item(2).Enabled = False
            CmdYJOG.Item(3).Enabled = False
            CmdZJOG.Item(0).Enabled = False
            CmdZJOG.Item(1).Enabled = False
        End If

        'Move Mode
        If Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 12 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 33 Or Mark_Type = 34 Then
            ' These are the same Mark_Type values that disable the speed list above, except 70,
            ' which is handled next.
            CmdXMove.Item(0).Enabled = False
            CmdXMove.Item(1).Enabled = False
            CmdYMove.Item(0).Enabled = False
            CmdYMove.Item(1).Enabled = False
            CmdZMove.Item(0).Enabled = False
            CmdZMove.Item(1).Enabled = False
        End If

        '20160803 for EtherCAT PSO JOG full fuction
        If Mark_Type = 70 Then
            ' Mark_Type 70 loses every jog button and all three origin-return buttons but keeps
            ' its move buttons.
            CmdXJOG.Item(0).Enabled = False
            CmdXJOG.Item(1).Enabled = False
            CmdXJOG.Item(2).Enabled = False
            CmdXJOG.Item(3).Enabled = False
            CmdYJOG.Item(0).Enabled = False
            CmdYJOG.Item(1).Enabled = False
            CmdYJOG.Item(2).Enabled = False
            CmdYJOG.Item(3).Enabled = False
            CmdZJOG.Item(0).Enabled = False
            CmdZJOG.Item(1).Enabled = False
            'Move Mode
            CmdReturnOrg.Item(0).Enabled = False
            CmdReturnOrg.Item(1).Enabled = False
            CmdReturnOrg.Item(2).Enabled = False
        End If
        '20200819 Seal JOG axios change==================================End


        '20160803 for EtherCAT PSO JOG drawing fuction
        If GraphicAxisCtl.Axis(CtlNum, 0) = 0 And GraphicAxisCtl.Axis(CtlNum, 1) = 0 Then '20200818 Seal JOG axios change
            ' The XY picture gets a fixed colour and is disabled only when neither X nor Y is
            ' configured. Otherwise it takes the controller's configured background colour,
            ' converted from an OLE colour value.
            PctArea.Enabled = False
            PctArea.BackColor = ColorTranslator.FromOle(&HC0C0C0)
        Else
            PctArea.Enabled = True
            PctArea.BackColor = ColorTranslator.FromOle(GraphicAxisCtl.AreaBackColor(CtlNum))
        End If


        '20200819 Seal JOG axios change==================================Start
        If GraphicAxisCtl.Axis(CtlNum, 2) = 0 Then
            PctAreaZ.Enabled = False
            PctAreaZ.BackColor = ColorTranslator.FromOle(&HC0C0C0)
        Else
            '20160803 for EtherCAT Z axis drawing fuction
            PctAreaZ.Enabled = True
            ' The Z strip uses the same background setting as the XY picture.
            PctAreaZ.BackColor = ColorTranslator.FromOle(GraphicAxisCtl.AreaBackColor(CtlNum))
        End If
        '20200819 Seal JOG axios change==================================End

        '-----------------------------------------------------------------
        ' Cur Pos Set
        '-----------------------------------------------------------------
        CurX = Val(TextCurrentPos.Item(0).Text)
        ' Val returns 0 for text with no leading number, so an unused slot whose box holds no
        ' number reads as 0.
        CurY = Val(TextCurrentPos.Item(1).Text)
        CurZ = Val(TextCurrentPos.Item(2).Text)

        '-----------------------------------------------------------------
        ' Cur Offset Set
        '-----------------------------------------------------------------
        CurOffset(0) = CurX - CurArea(0) / 2
        ' The offset places the current position in the middle of the visible span. CurX 60 with
        ' an X area of 100 gives offset 10, so the view covers 10 to 110.
        CurOffset(1) = CurY - CurArea(1) / 2
        CurOffset(2) = CurZ - CurArea(2) / 2

        '-----------------------------------------------------------------
        ' Cur Pos Disp
        '-----------------------------------------------------------------
        DispCurArea()

        '-----------------------------------------------------------------
        ' Fom Load End
        '-----------------------------------------------------------------
        FormLoadFlg = False '2008/04/01 Form Load

        ReadyDGV1()

        If Langage = True Then
            Set_Fontvalue() 'Language Change Chinese Font Change   2011/05/26
        End If

        ' This call is reached only when no early return was taken above.
        Me.Show()

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////////////////
    '   From close
    '/////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub GraphicAxisCtlForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so this handler never blocks closing.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' This clears the flag for this device entry in SGForm, which is indexed by ListNum like
        ' the DeviceList lookups.
        SGForm(ListNum) = False
        eventArgs.Cancel = Cancel

        ' This disposes the Graphics objects created at the start of Load.
        G_PctArea.Dispose()
        G_PctAreaZ.Dispose()
    End Sub

    ''' <summary>
    ''' ListNum indexes DeviceList and SGForm, and it accepts only values from 1 to 32.
    ''' </summary>
    Public Property ListNum() As Short
        Get
            ListNum = d_ListNum
        End Get
        Set(ByVal Value As Short)
            ' Values outside 1 to 32 are ignored and the previous value is kept; for example,
            ' assigning 0 leaves ListNum unchanged.
            If Value >= 1 And Value <= 32 Then
                d_ListNum = Value
            End If
        End Set
    End Property
End Class
