' Fills the Excel instruction measurement tab from the shared DeviceList, EnvController and Plan
' state, and writes the chosen measurement devices back into Plan. It also connection-tests every
' registered device and checks controller pitch settings. AutoTest sets each device's Dev_State to
' 1 or 0, and ReadyExcelMeasTab offers only devices whose Dev_State is 1. ReadyExcelMeasTab loads
' ListMeasDevT from Plan.MT, and SetPlanMT copies it back, so the two must stay in step with the
' ListMeasDev items. CheckPitchBai stops at the first axis whose pitch is not a whole multiple of
' its pulse rate.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Windows.Forms

Imports Microsoft.VisualBasic.Compatibility.VB6
Imports NationalInstruments.NI4882
Imports System.Threading

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds every device combo, list and option on the tab from the device list and Plan. Any
    ''' runtime error jumps to ErrorHandler, which restores the cursors and shows the routine name
    ''' with Err.Number and Err.Description.
    ''' </summary>
    Private Sub ReadyExcelMeasTab()
        On Error GoTo ErrorHandler
        Dim i As Short
        Dim j As Short
        Dim EnvC1 As Short
        Dim EnvC2 As Short
        Dim DevC As Short

        ' Both exit paths reset these wait cursors: the normal end of the routine and
        ' ErrorHandler.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        FrameExcel.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Zero marks an empty slot. Device indices run from 1 to 32, so 0 never matches a real
        ' device.
        For i = 0 To 31
            UsableDevList(i) = 0
        Next i
        EnvC1 = 0
        ' Packs usable registered devices from slot 0 in device order. For example, if devices 3
        ' and 7 have Dev_State 1, then UsableDevList(0)=3, UsableDevList(1)=7 and every other slot
        ' stays 0.
        For DevC = 1 To 32
            If DeviceList.Entry(DevC) = True Then
                If DeviceList.Dev_State(DevC) = 1 Then
                    UsableDevList(EnvC1) = DevC
                    EnvC1 = EnvC1 + 1
                End If
            End If
        Next DevC
        CmbDevList.Items.Clear()
        For EnvC1 = 0 To 31
            If UsableDevList(EnvC1) <> 0 Then
                CmbDevList.Items.Add(DeviceList.Dev_Name(UsableDevList(EnvC1)))
            End If
        Next EnvC1
        ' With no usable device, CmdDevSet is disabled and nothing is selected; otherwise the
        ' first name is selected.
        If CmbDevList.Items.Count = 0 Then
            CmdDevSet.Enabled = False
        Else
            CmdDevSet.Enabled = True
            CmbDevList.SelectedIndex = 0
        End If

        ' CmbMarkTbl is filled from index 1 because CmbMarkDev item 0 is the leading "none" entry.
        ' This keeps each table index equal to its combo item index; for example, the second
        ' usable DEV_SEIGYO device is both CmbMarkTbl(2) and item 2.
        For i = 0 To 32
            CmbMarkTbl(i).DevIx = -1
            CmbMarkTbl(i).EnvIx = -1
        Next i
        EnvC1 = 1
        For DevC = 1 To 32
            If DeviceList.Entry(DevC) Then
                If DeviceList.Dev_kind(DevC) = DEV_SEIGYO Then
                    If DeviceList.Dev_State(DevC) = 1 Then
                        CmbMarkTbl(EnvC1).DevIx = DevC
                        CmbMarkTbl(EnvC1).EnvIx = DeviceList.Dev_Env(DevC)
                        EnvC1 = EnvC1 + 1
                    End If
                End If
            End If
        Next DevC
        CmbMarkDev.Items.Clear()
        If Langage = True Then
            CmbMarkDev.Items.Add("なし")
        Else
            CmbMarkDev.Items.Add(My.Resources.str151)
        End If
        For EnvC1 = 1 To 32
            If CmbMarkTbl(EnvC1).DevIx <> -1 Then
                CmbMarkDev.Items.Add(DeviceList.Dev_Name(CmbMarkTbl(EnvC1).DevIx))
            End If
        Next EnvC1

        ' UsableDevT first lists every connected axis (1 to 4) of each usable DEV_CONT device. The
        ' next loop continues from the same EnvC1 and appends each usable DEV_SEIGYO device with
        ' AxisIx -1. For example, one controller with axes 1 and 3 connected plus one DEV_SEIGYO
        ' device gives three entries.
        EnvC1 = 0
        For DevC = 1 To 32
            If DeviceList.Entry(DevC) Then
                If DeviceList.Dev_kind(DevC) = DEV_CONT Then
                    If DeviceList.Dev_State(DevC) = 1 Then
                        For EnvC2 = 1 To 4
                            If EnvController.Connect(DeviceList.Dev_Env(DevC), EnvC2) Then
                                UsableDevT(EnvC1).DevIx = DevC
                                UsableDevT(EnvC1).EnvIx = DeviceList.Dev_Env(DevC)
                                UsableDevT(EnvC1).AxisIx = EnvC2
                                EnvC1 = EnvC1 + 1
                            End If
                        Next EnvC2
                    End If
                End If
            End If
        Next DevC
        For DevC = 1 To 32
            If DeviceList.Entry(DevC) Then
                If DeviceList.Dev_kind(DevC) = DEV_SEIGYO Then
                    If DeviceList.Dev_State(DevC) = 1 Then
                        UsableDevT(EnvC1).DevIx = DevC
                        UsableDevT(EnvC1).EnvIx = DeviceList.Dev_Env(DevC)
                        UsableDevT(EnvC1).AxisIx = -1
                        EnvC1 = EnvC1 + 1
                    End If
                End If
            End If
        Next DevC
        ' CmbFGridT item k+1 matches UsableDevT(k) because item 0 is the "none" entry. An entry
        ' with AxisIx -1 is shown by device name rather than axis name.
        UsableDevTNum = EnvC1
        CmbFGridT.Items.Clear()
        If Langage = True Then
            CmbFGridT.Items.Add("なし")
        Else
            CmbFGridT.Items.Add(My.Resources.str151)
        End If
        For EnvC1 = 0 To UsableDevTNum - 1
            If UsableDevT(EnvC1).AxisIx <> -1 Then
                CmbFGridT.Items.Add(EnvController.AxisName(UsableDevT(EnvC1).EnvIx, UsableDevT(EnvC1).AxisIx))
            Else
                CmbFGridT.Items.Add(DeviceList.Dev_Name(UsableDevT(EnvC1).DevIx))
            End If
        Next EnvC1

        ' With no instruction file, the grid is reset to one empty row of two columns, with a
        ' header width that depends on the language. Otherwise the grid is rebuilt only when the
        ' file name shown differs from Plan, so reopening the tab for the same file keeps the grid
        ' as it is.
        If Plan.InstructionFileName = "" Then
            Plan.AxesCount = 0
            DGV.ColumnCount = 2
            DGV.RowCount = 1
            If Langage = True Then
                DGV.RowHeadersWidth = 90 + 10
            Else
                DGV.RowHeadersWidth = 180 + 20
            End If
            DGV.Columns(0).Width = 100
            DGV.Columns(1).Width = 100
            DGV.Item(0, 0).Value = ""
            DGV.Item(1, 0).Value = ""
        Else
            If TxtInstFile.Text <> Plan.InstructionFileName Then
                ReadyFGridT()
            End If
        End If

        ' FileDialogFlg is held False while Plan values are loaded into the save and comment
        ' controls, and is set True again once the comment text is in place.
        FileDialogFlg = False
        Select Case Plan.type
            Case TYPE_OK_NG
                FrameMarkDev.Visible = False
            Case TYPE_MARKING
                FrameMarkDev.Visible = True
        End Select
        TxtInstFile.Text = Plan.InstructionFileName
        If Plan.MultiSheet = True Then
            ChkMultiSheet.CheckState = CheckState.Checked
        Else
            ChkMultiSheet.CheckState = CheckState.Unchecked
        End If
        If Plan.ReturnToStartPosition = True Then
            ChkReturnStartPos.CheckState = CheckState.Checked
            LblClearStartPos.Enabled = True
            OptClearStartPos(0).Enabled = True
            OptClearStartPos(1).Enabled = True
        Else
            ChkReturnStartPos.CheckState = CheckState.Unchecked
            LblClearStartPos.Enabled = False
            OptClearStartPos(0).Enabled = False
            OptClearStartPos(1).Enabled = False
        End If

        If PlanDispErrFlg = True Then
            ChkDispErrMsg.CheckState = CheckState.Checked
        Else
            ChkDispErrMsg.CheckState = CheckState.Unchecked
        End If

        If PlanInstStartMsgFlg = True Then
            ChkInstStartMsg.CheckState = CheckState.Checked
        Else
            ChkInstStartMsg.CheckState = CheckState.Unchecked
        End If

        ' An Excel file name takes priority over a CSV name. If both are empty, the no-save option
        ' is chosen and the path box is cleared.
        If Plan.ExcelFileName <> "" Then
            OptSave(SAVE_EXCEL_FILE).Checked = True
            TxtSaveFile.Text = Plan.ExcelFileName
        ElseIf Plan.CsvFileName <> "" Then
            OptSave(SAVE_CSV_FILE).Checked = True
            TxtSaveFile.Text = Plan.CsvFileName
        Else
            OptSave(NO_SAVE_FILE).Checked = True
            TxtSaveFile.Text = ""
        End If
        TxtComment.Text = Plan.Comment
        FileDialogFlg = True

        ' Option 0 is chosen when ClearStartPosFlg is True and option 1 otherwise, so exactly one
        ' option is checked.
        If Plan.ClearStartPosFlg = True Then
            OptClearStartPos(0).Checked = True
        Else
            OptClearStartPos(1).Checked = True
        End If
        ' MarkDevice -1 means no marking device. Any other value is used directly as a DeviceList
        ' index.
        If Plan.MarkDevice = -1 Then
            If Langage = True Then
                LblMarkDev.Text = "なし"
            Else
                LblMarkDev.Text = My.Resources.str151
            End If
        Else
            LblMarkDev.Text = DeviceList.Dev_Name(Plan.MarkDevice)
        End If
        CmbMarkDev.Visible = False
        TxtMark.Text = Plan.MarkString
        TxtNoMark.Text = Plan.NoMarkString
        ListMeasDev.Items.Clear()
        Dim AddData As String
        ' Each Plan.MT entry becomes ListMeasDevT(i) plus a list line of the form "name -
        ' interface number #n", where n is 1-based. For example, a GPIB device numbered 5 as the
        ' second entry shows "name - GPIB@5 #2"; COM lines carry no "@".
        For i = 0 To (Plan.MTsCount - 1)
            ListMeasDevT(i) = Plan.MT(i).DevIx
            AddData = DeviceList.Dev_Name(Plan.MT(i).DevIx) + " - "
            Select Case DeviceList.Dev_IF(Plan.MT(i).DevIx)
                Case COM
                    AddData = AddData + "COM" & CStr(DeviceList.Dev_No(Plan.MT(i).DevIx))
                Case GPIB
                    AddData = AddData + "GPIB@" & CStr(DeviceList.Dev_No(Plan.MT(i).DevIx))
                Case USB
                    AddData = AddData + "USB@" & CStr(DeviceList.Dev_No(Plan.MT(i).DevIx))
            End Select
            AddData = AddData + " #" & CStr(i + 1)
            ListMeasDev.Items.Add(AddData)
        Next i
        LMDTix = ListMeasDev.Items.Count
        If ListMeasDev.Items.Count = 0 Then
            CmdDelete.Enabled = False
        Else
            ListMeasDev.SelectedIndex = 0
            CmdDelete.Enabled = True
        End If

        ' UsableMeasT collects the usable DEV_KEISOKU devices, with UsedFlg cleared until the
        ' matching step below.
        UMTcnt = 0
        For i = 1 To 32
            If DeviceList.Entry(i) Then
                If DeviceList.Dev_kind(i) = DEV_KEISOKU Then
                    If DeviceList.Dev_State(i) = 1 Then
                        UsableMeasT(UMTcnt).Idx = i
                        UsableMeasT(UMTcnt).UsedFlg = False
                        UMTcnt = UMTcnt + 1
                    End If
                End If
            End If
        Next i
        CmbMeasType.Items.Clear()
        If Langage = True Then
            CmbMeasType.Items.Add("指定なし")
            Select Case Plan.type
                Case TYPE_OK_NG
                    CmbMeasType.Items.Add("OK/NG")
                Case TYPE_MARKING
                    CmbMeasType.Items.Add("マーキング")
            End Select
        Else
            CmbMeasType.Items.Add(My.Resources.str1064)
            Select Case Plan.type
                Case TYPE_OK_NG
                    CmbMeasType.Items.Add(My.Resources.str881)
                Case TYPE_MARKING
                    CmbMeasType.Items.Add(My.Resources.str1065)
            End Select
        End If
        ' A device counts as used when its DeviceList index appears in ListMeasDevT for any list
        ' row. Exit For stops at the first match.
        For i = 0 To (UMTcnt - 1)
            For j = 0 To ListMeasDev.Items.Count - 1
                If UsableMeasT(i).Idx = ListMeasDevT(j) Then
                    UsableMeasT(i).UsedFlg = True
                    Exit For
                End If
            Next j
        Next i

        ' Splits the instruction path at the last backslash into a folder, which keeps the
        ' trailing backslash, and a file name. For example, "C:\a\b.xls" gives "C:\a\" and
        ' "b.xls". A path without a backslash falls back to the application folder and an empty
        ' file name.
        If Plan.InstructionFileName = "" Then
            InstCurPath = My.Application.Info.DirectoryPath + "\"
            InstFile = ""
        Else
            j = InStrRev(Plan.InstructionFileName, "\")
            If j = 0 Then
                InstCurPath = My.Application.Info.DirectoryPath + "\"
                InstFile = ""
            Else
                InstCurPath = Strings.Left(Plan.InstructionFileName, j)
                InstFile = Mid(Plan.InstructionFileName, j + 1)
            End If
        End If
        ' Item 1 is the single type-specific entry added above. A marking plan selects it; every
        ' other plan selects the unspecified entry at 0.
        If Plan.type = TYPE_MARKING Then
            CmbMeasType.SelectedIndex = 1
        Else
            CmbMeasType.SelectedIndex = 0
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
        FrameExcel.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Cursor = System.Windows.Forms.Cursors.Default
        FrameExcel.Cursor = System.Windows.Forms.Cursors.Default
        If Langage = True Then
            MsgBox("Excel指示計測タブの表示でエラーが発生しました。" & vbCrLf & vbCrLf & "(" & "ReadyExcelMeasTab" & " " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.str1062 + vbCrLf + vbCrLf + "(" & "ReadyExcelMeasTab" & " " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
    End Sub

    ''' <summary>
    ''' Copies the list back into Plan. MTsCount is taken from the visible list count, and each MT
    ''' entry gets its device index and that device's environment index. This relies on ListMeasDevT
    ''' holding one entry per list row in the same order.
    ''' </summary>
    Public Sub SetPlanMT()
        Dim PmtC As Short
        Plan.MTsCount = ListMeasDev.Items.Count
        For PmtC = 0 To Plan.MTsCount - 1
            Plan.MT(PmtC).DevIx = ListMeasDevT(PmtC)
            Plan.MT(PmtC).EnvIx = DeviceList.Dev_Env(ListMeasDevT(PmtC))
        Next PmtC
    End Sub

    ''' <summary>
    ''' When Auto_Test is off, no device is tested and both tab message flags are set True.
    ''' Otherwise each registered device is tested and its Dev_State updated, and the flags are
    ''' cleared only if every test passed.
    ''' </summary>
    Private Sub AutoTest()
        If Auto_Test = False Then
            MsgProgramTabClick = True
            MsgExcelTabClick = True
            Exit Sub
        End If
        Dim ConnectTestObj As New ConnectTestClass
        Dim i As Integer
        Dim Test_flg As Boolean
        Dim bln_flg As Boolean
        Dim TestStr As String
        Dim CheckMode As Short
        Dim CheckStr As String
        Dim ReadWait As Short
        Dim DevObjectTmp As Object = Nothing

        Test_flg = True
        TestStr = ""
        CheckStr = ""
        ' The I/O object is chosen by interface and indexed by Dev_No. When Dev_No is negative,
        ' DevObjectTmp stays Nothing because it is reset at the end of each pass, so the device
        ' counts as failed with Dev_State 0.
        For i = 1 To 32
            If DeviceList.Entry(i) Then
                If DeviceList.Dev_No(i) >= 0 Then 'Ｂ２９７「PCゲートユニットチェック範囲」
                    Select Case DeviceList.Dev_IF(i)
                        Case COM
                            DevObjectTmp = RSobj(DeviceList.Dev_No(i))
                        Case GPIB
                            DevObjectTmp = GPobj(DeviceList.Dev_No(i))
                        Case USB
                            DevObjectTmp = USBobj(DeviceList.Dev_No(i))
                    End Select
                End If
                ' The test string, check string and check mode come from the environment table for
                ' the device kind. Only DEV_KEISOKU devices supply a read wait; the other kinds
                ' use 0.
                Select Case (DeviceList.Dev_kind(i))
                    Case DEV_CONT
                        TestStr = EnvController.Test_Str(DeviceList.Dev_Env(i))
                        CheckMode = EnvController.Check_Mode(DeviceList.Dev_Env(i))
                        CheckStr = EnvController.Check_Str(DeviceList.Dev_Env(i))
                        ReadWait = 0
                    Case DEV_KEISOKU
                        TestStr = EnvKeisoku.Test_Str(DeviceList.Dev_Env(i))
                        CheckMode = EnvKeisoku.Check_Mode(DeviceList.Dev_Env(i))
                        CheckStr = EnvKeisoku.Check_Str(DeviceList.Dev_Env(i))
                        ReadWait = EnvKeisoku.Read_Wait(DeviceList.Dev_Env(i))
                    Case DEV_SEIGYO
                        TestStr = EnvSeigyo.Test_Str(DeviceList.Dev_Env(i))
                        CheckMode = EnvSeigyo.Check_Mode(DeviceList.Dev_Env(i))
                        CheckStr = EnvSeigyo.Check_Str(DeviceList.Dev_Env(i))
                        ReadWait = 0
                End Select
                ConnectTestObj.Check_Mode = CheckMode
                If DevObjectTmp IsNot Nothing Then

                    If DeviceList.Dev_IF(i) = USB Then
                        ' The USB driver is connected once through USBobj(0), and the result is
                        ' kept in USB_Success_Flg, so later USB devices skip this after a success.
                        ' A failed driver connect counts as a failed test.
                        If USB_Success_Flg = False Then
                            USB_Success_Flg = USBobj(0).Driver_Connect(MainForm_hWnd)
                        End If
                        If USB_Success_Flg = True Then
                            Dim ss_time As Single

                            ' Waits two seconds by Timer before the USB test, calling DoEvents on
                            ' each pass so the form keeps processing messages.
                            ss_time = DateAndTime.Timer    'タイマを再起動
                            Do While DateAndTime.Timer < ss_time + 2
                                System.Windows.Forms.Application.DoEvents()
                            Loop

                            bln_flg = ConnectTestObj.Connect_Test(DeviceList.Dev_IF(i), DevObjectTmp, TestStr, CheckStr, ReadWait)
                        Else
                            bln_flg = False
                        End If
                    Else
                        bln_flg = ConnectTestObj.Connect_Test(DeviceList.Dev_IF(i), DevObjectTmp, TestStr, CheckStr, ReadWait)
                    End If

                    ' Dev_State follows whether the port is open after the test, not bln_flg, so a
                    ' device can be state 1 even though its check string did not match.
                    If DevObjectTmp.IO_Open_State = True Then
                        DeviceList.Dev_State(i) = 1
                    Else
                        DeviceList.Dev_State(i) = 0
                    End If
                Else
                    bln_flg = False
                    DeviceList.Dev_State(i) = 0
                End If
                If bln_flg = False Then
                    Test_flg = False
                End If
                DevObjectTmp = Nothing
            End If
        Next i

        ConnectTestObj = Nothing

        ' Test_flg is still True only if every tested device returned True.
        If Test_flg Then
            MsgProgramTabClick = False
            MsgExcelTabClick = False
        Else
            MsgProgramTabClick = True
            MsgExcelTabClick = True
        End If
    End Sub
    '
    '機器構成変更でピッチチェック
    '
    Private Function CheckPitchBai() As Boolean
        ' Returns True unless some connected axis on a DEV_CONT device used by ExeProc has a pitch
        ' that is not a whole multiple of its pulse rate. In that case it shows one warning naming
        ' the device and axis, then returns False.
        Dim Ret_Flg As Boolean
        Dim Pchk_Flg As Boolean
        Dim ExeDevTbl As Short
        Dim Pix As Short
        Dim DevC As Short
        Dim EnvC As Short
        Dim AxC As Short
        Dim SubD As Object
        Dim SubD1 As Object
        Dim SubD2 As Object
        Dim SubD3 As Double
        Dim aa As String
        Dim EntFlg(32) As Boolean
        Ret_Flg = True
        ' EntFlg removes duplicates, so a controller listed in more than one of the three ExeProc
        ' tables is checked only once. Index 0 is never used.
        For DevC = 1 To 32
            EntFlg(DevC) = False
        Next DevC 'データが重複したのを見る
        For EnvC = 1 To 3
            For ExeDevTbl = 1 To ExeProc(EnvC).Exe_Cnt
                Pix = ExeProc(EnvC).Exe_Tbl(ExeDevTbl)
                If DeviceList.Entry(Pix) = True Then
                    If DeviceList.Dev_kind(Pix) = DEV_CONT Then
                        EntFlg(Pix) = True
                    End If
                End If
            Next ExeDevTbl
        Next EnvC
        For DevC = 1 To 32
            If EntFlg(DevC) = True Then 'データがあれば実行
                EnvC = DeviceList.Dev_Env(DevC) '３２件に対応
                With (EnvController)
                    For AxC = 1 To .AxisNum(EnvC)
                        If .Connect(EnvC, AxC) = True Then
                            Pchk_Flg = False
                            '
                            Select Case .ControllerType(EnvC)
                                ' Controller types in the first group are checked by unit alone.
                                ' Those in the second group are checked only when LsLev is True,
                                ' and they also accept "nm". Any other controller type is never
                                ' checked.
                                Case 1, 2, 3, 4, 5, 6, 7, 9, 24
                                    If .unit(EnvC, AxC) = "μｍ" Or .unit(EnvC, AxC) = My.Resources.str195 Or .unit(EnvC, AxC) = "度" Or .unit(EnvC, AxC) = My.Resources.str590 Then
                                        Pchk_Flg = True
                                    End If
                                Case 10, 11, 12, 13, 14, 31, 32, 33, 34, 60, 61
                                    If .LsLev(EnvC, AxC) = True Then
                                        If .unit(EnvC, AxC) = "μｍ" Or .unit(EnvC, AxC) = My.Resources.str195 Or .unit(EnvC, AxC) = "度" Or .unit(EnvC, AxC) = My.Resources.str590 Or .unit(EnvC, AxC) = "nm" Then
                                            Pchk_Flg = True
                                        End If
                                    End If
                            End Select
                            If Pchk_Flg = True Then
                                ' The division is done in Decimal so exact multiples give a whole
                                ' number. For example, pitch 10 with pulse rate 0.5 gives 20 and
                                ' passes, while pitch 1 with pulse rate 0.3 gives 3.333… and
                                ' fails. The "E-" test catches quotients small enough that CStr
                                ' writes them in exponent form.
                                SubD1 = CDec(.Pitch(EnvC, AxC))
                                SubD2 = CDec(.PulseRate(EnvC, AxC))
                                SubD = SubD1 / SubD2
                                SubD3 = CDbl(SubD)
                                aa = CStr(SubD3)
                                If (InStr(aa, ".")) <> 0 Then
                                    If Langage = True Then
                                        MsgBox("移動ﾋﾟｯﾁ：1ﾊﾟﾙｽ移動量の倍数" & vbCrLf & "(" & DeviceList.Dev_Name(DevC) & " " & .AxisName(EnvC, AxC) & ")", vbExclamation, My.Application.Info.Title)
                                    Else
                                        MsgBox(My.Resources.str1063 + vbCrLf + "(" & DeviceList.Dev_Name(DevC) & " " & .AxisName(EnvC, AxC) & ")", vbExclamation, My.Application.Info.Title)
                                    End If
                                    Ret_Flg = False
                                    ' The GoTo leaves both loops and the With block at the first
                                    ' failing axis, so only one message is shown.
                                    GoTo CheckPitchBai_end
                                ElseIf (InStr(UCase(aa), "E-")) <> 0 Then
                                    If Langage = True Then
                                        MsgBox("移動ﾋﾟｯﾁ：1ﾊﾟﾙｽ移動量の倍数" & vbCrLf & "(" & DeviceList.Dev_Name(DevC) & " " & .AxisName(EnvC, AxC) & ")", vbExclamation, My.Application.Info.Title)
                                    Else
                                        MsgBox(My.Resources.str1063 + vbCrLf + "(" & DeviceList.Dev_Name(DevC) & " " & .AxisName(EnvC, AxC) & ")", vbExclamation, My.Application.Info.Title)
                                    End If
                                    Ret_Flg = False
                                    GoTo CheckPitchBai_end
                                End If
                            End If
                        End If
                    Next
                End With
            End If
        Next DevC

CheckPitchBai_end:
        CheckPitchBai = Ret_Flg
    End Function

End Class
