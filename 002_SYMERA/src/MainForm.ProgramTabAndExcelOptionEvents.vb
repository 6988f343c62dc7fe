' Handles the main form's events for the program tab's device execution list, the measurement
' start and stop buttons, and the Excel measurement plan options. Adding a device writes its
' number and wait time into the 1-based ExeProc tables (and for kind 1 devices at position 2, into
' ExeMark); deleting and clearing are refused while Check_Form or Check_Term report the stage form
' or terminal in use. SelItem2 holds the 1-based selected row of ListViewUse, with 0 meaning no
' selection, and every list change resets it to 0. StartMes_Click either runs the Excel plan
' through StartMeas or drives the list through Exe_StartEnd, Exe_GetIniPos, Exe_Mesure and
' Exe_SetIniPos, sharing Exe_Stop with StopMes_Click so a stop request ends the repeat loop.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

    Private Sub AddCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AddCommand.Click
        ' The last used position and interval are loaded into the dialog and read back after it
        ' closes, so the next Add starts from the user's previous choice.
        My.Forms.DeviceUseDialog.ExePosition = Sv_ExePosition
        My.Forms.DeviceUseDialog.Interval = Sv_Interval
        My.Forms.DeviceUseDialog.ShowDialog()
        Sv_ExePosition = My.Forms.DeviceUseDialog.ExePosition
        Sv_Interval = My.Forms.DeviceUseDialog.Interval
        Dim ExePos As Short
        ' SelDevListNo is zero-based, so a selection index of -1 gives DevNo 0, which the check
        ' below treats as nothing to add.
        Dim DevNo As Short = My.Forms.DeviceUseDialog.SelDevListNo + 1
        ExePos = My.Forms.DeviceUseDialog.ExePosition
        With DeviceList
            If DevNo <> 0 Then
                Dim WaitTime As Short = My.Forms.DeviceUseDialog.Interval
                Set_ProcStatus(DevNo, ExePos, WaitTime)
                ' Both tables are written at slot Exe_Cnt + 1 before the count is raised, so they
                ' stay 1-based and Exe_Cnt always names the last filled slot; with Exe_Cnt = 2 the
                ' device goes to slot 3 and the count becomes 3.
                ExeProc(ExePos).Exe_Tbl(ExeProc(ExePos).Exe_Cnt + 1) = DevNo
                ExeProc(ExePos).Exe_Wait(ExeProc(ExePos).Exe_Cnt + 1) = My.Forms.DeviceUseDialog.Interval
                ExeProc(ExePos).Exe_Cnt = ExeProc(ExePos).Exe_Cnt + 1
                ' Only kind 1 devices added at position 2 are also recorded in the mark table,
                ' starting with status False; kind 1 is the kind CommandStage_Click requires
                ' before opening an axis form.
                If ExePos = 2 And DeviceList.Dev_kind(DevNo) = 1 Then
                    ExeMark.Mark_Tbl(ExeMark.Mark_Cnt + 1) = DevNo
                    ExeMark.Mark_Stat(ExeMark.Mark_Cnt + 1) = False
                    ExeMark.Mark_Cnt = ExeMark.Mark_Cnt + 1
                End If
            End If
        End With
        Init_Info()
        FrameInfo(3).Visible = True
        SelItem2 = 0
        ' The use list is re-sorted by column 3 as text, ascending or descending depending on
        ' Langage.
        listViewItemSorter.Column = 3
        listViewItemSorter.Mode = ListViewItemComparer.ComparerMode.String
        If Langage Then
            listViewItemSorter.Order = SortOrder.Ascending
        Else
            listViewItemSorter.Order = SortOrder.Descending
        End If
        ListViewUse.Sort()
    End Sub

    Private Sub DelCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DelCommand.Click
        ' Or evaluates both sides, which is harmless here because each side is a plain comparison.
        If SelItem2 = 0 Or ListViewUse.Items.Count = 0 Then Exit Sub
        If Langage Then
            If MsgBox("削除しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        Else
            If MsgBox(My.Resources.str1001, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        End If
        If Check_Form() Or Check_Term() Then
            If Langage Then
                MsgBox("ステージ操作画面またはターミナルが使用中のため削除できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1040, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        Else
            ' The device is removed from the data tables first, then from the view; the view index
            ' is zero-based, so SelItem2 = 3 removes Items(2).
            Del_DevListU(SelItem2)
            ListViewUse.Items.RemoveAt(SelItem2 - 1)
            Init_Info()
            FrameInfo(3).Visible = True
            SelItem2 = 0
        End If
    End Sub

    Private Sub ClearCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ClearCommand.Click
        If ListViewUse.Items.Count = 0 Then Exit Sub
        If Langage Then
            If MsgBox("初期化しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        Else
            If MsgBox(My.Resources.str1002, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        End If
        If Check_Form() Or Check_Term() Then
            If Langage Then
                MsgBox("ステージ操作画面またはターミナルが使用中のため初期化できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1047, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        Else
            Dim i As Short
            ' The loop bound is fixed when the loop starts, so removing index 0 once per original
            ' row empties the list even as Count shrinks.
            For i = 1 To ListViewUse.Items.Count
                ListViewUse.Items.RemoveAt(0)
            Next i
            Init_Info()
            FrameInfo(3).Visible = True
            SelItem2 = 0
            ' The execution and mark tables are reset only after the view has been emptied, so the
            ' two stay in step.
            Set_ExeProc(0, 0)
            Set_ExeMark(0, False)
        End If
    End Sub

    Private Sub CommandEnv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandEnv.Click
        If SelItem2 = 0 Or ListViewUse.Items.Count = 0 Then Exit Sub
        Dim DevNo As Short
        Dim i As Short
        ' Get_ExeList maps the selected row to its execution position (True) and its slot within
        ' that position (False); together they look up the device number in ExeProc.
        DevNo = ExeProc(Get_ExeList(SelItem2, True)).Exe_Tbl(Get_ExeList(SelItem2, False))
        Dsp_SetEnv(DevNo, True, Get_ExeList(SelItem2, True), Get_ExeList(SelItem2, False))
        ' For kind 1 devices, all four MarkCtl entries under the device's Dev_Env are pointed back
        ' at this device number.
        If DeviceList.Dev_kind(DevNo) = 1 Then
            For i = 0 To 3
                MarkCtl(DeviceList.Dev_Env(DevNo), i).DevListNo = DevNo
            Next i
        End If
        ' The view is rebuilt from the data rather than edited in place: every row is removed and
        ' Load_ProcData fills it again.
        Chg_ListViewUse()
        For i = 1 To ListViewUse.Items.Count
            ListViewUse.Items.RemoveAt(0)
        Next i
        Load_ProcData()
        Init_Info()
        FrameInfo(3).Visible = True
        SelItem2 = 0
        ListViewUse.Focus()
    End Sub

    Private Sub CommandStage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandStage.Click
        ' The axis form is created before the guard checks but is shown only when the device uses
        ' the non-graphic axis control.
        Dim AxisCtl As New AxisCtlForm
        Dim DevNo As Short
        If SelItem2 = 0 Or ListViewUse.Items.Count = 0 Then Exit Sub
        DevNo = ExeProc(Get_ExeList(SelItem2, True)).Exe_Tbl(Get_ExeList(SelItem2, False))
        If DeviceList.Dev_kind(DevNo) <> 1 Then
            If Langage Then
                MsgBox("選択された機器はコントローラではありません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1050, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        ElseIf DeviceList.Dev_State(DevNo) = 0 Or DeviceList.Dev_State(DevNo) = 2 Then
            If Langage Then
                MsgBox("通信が接続状態ではありません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1039, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        ElseIf Not SGForm(DevNo) And Not (DeviceList.Dev_Mark(DevNo) = 0) Then
            SGForm(DevNo) = True
            ' AxisCtlType for the device's environment chooses between a new AxisCtlForm and the
            ' shared GraphicAxisCtlForm instance.
            If Not GraphicAxisCtl.AxisCtlType(DeviceList.Dev_Env(DevNo)) Then
                AxisCtl.ListNum = DevNo
                AxisCtl.Show()
            Else
                My.Forms.GraphicAxisCtlForm.ListNum = DevNo
                My.Forms.GraphicAxisCtlForm.Show()
            End If
        End If
    End Sub

    Private Sub ComboFunc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboFunc.SelectedIndexChanged
        ' Index 0 selects mode 1 without mark link, 1 selects mode 1 with mark link, and 2 selects
        ' mode 2; any other index leaves both values unchanged, though Set_MesCnt still runs.
        Select Case ComboFunc.SelectedIndex
            Case 0
                Mes_Mode = 1
                Mes_MarkLink = False
            Case 1
                Mes_Mode = 1
                Mes_MarkLink = True
            Case 2
                Mes_Mode = 2
                Mes_MarkLink = False
        End Select
        Set_MesCnt()
    End Sub

    Private Sub TextCnt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextCnt.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ComboFunc.SelectedIndex = 0 Then
            ' OrElse keeps CDbl from running on non-numeric text; the range is 1 to 999 inclusive,
            ' so "0" or "1000" restores the previous Mes_Cnt and keeps focus, while "12.7" passes
            ' and CShort rounds it to 13.
            If Not IsNumeric(TextCnt.Text) OrElse CDbl(TextCnt.Text) < 1 OrElse CDbl(TextCnt.Text) > 999 Then
                If Langage Then
                    MsgBox("回数 = 1 ～ 999", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str156 & " = 1 -> 999", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                TextCnt.Text = CStr(Mes_Cnt)
                Cancel = True
            Else
                Cancel = False
                Mes_Cnt = CShort(TextCnt.Text)
            End If
        Else
            ' Any function other than index 0 ignores the text box and fixes the count at 1.
            Cancel = False
            Mes_Cnt = 1
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextFile_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextFile.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' The path is taken as typed, with no check, and validation never cancels.
        OutputFile = TextFile.Text
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub StartMes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StartMes.Click
        Dim SvMultiSheet As Boolean
        Dim i As Short
        Dim Cnt As Short

        ' Nothing below runs unless Check_Protect_InStart allows it.
        If Not Check_Protect_InStart() Then Exit Sub

        ' On the Excel plan path, plan type 2 runs with MultiSheet forced off and the user's
        ' setting restored afterwards; this path always exits here, whether or not CheckExcelMeas
        ' passed.
        If ComboFuncMain.SelectedIndex = 1 Then
            If CheckExcelMeas() Then
                If Plan.type = 2 Then
                    SvMultiSheet = Plan.MultiSheet
                    Plan.MultiSheet = False
                End If
                HighSpeedFlg = False
                StartMeas()
                HighSpeedFlg = False
                If Plan.type = 2 Then
                    Plan.MultiSheet = SvMultiSheet
                End If
            End If
            Exit Sub
        End If

        If ListViewUse.Items.Count = 0 Then
            If Langage Then
                MsgBox("計測する機器が登録されていません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1051, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        If Not Check_Exe_Comm() Then
            If Langage Then
                MsgBox("通信できない機器が存在します。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1052, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        If Not CheckPitchBai() Then Exit Sub

        ' Exe_Stop is cleared before the run so only a StopMes click during this run can end the
        ' loop early.
        Exe_Stop = False
        StopMes.Enabled = True
        StartMes.Enabled = False
        Timer_Flg = True
        HighSpeedFlg = False
        Timer1.Enabled = True
        If Mes_Mode = 1 Then
            Stop_Operation(False, False)
        Else
            Stop_Operation(False, True)
        End If
        LabelMesTitle.Visible = True
        LabelMesCnt.Visible = True
        DspMesCnt = 0
        LabelMesCnt.Text = CStr(DspMesCnt)

        ' And binds tighter than Or, so this reads Mes_Mode = 1 Or (Mes_Mode = 2 And Not
        ' Manual_Mes_Flg): mode 1 opens the file on every start, while mode 2 opens it only on the
        ' first start until StopMes clears the flag.
        If Mes_Mode = 1 Or Mes_Mode = 2 And Not Manual_Mes_Flg Then
            If Not Open_File() Then GoTo ErrHandler
            Set_Start_Data(0)
            If Mes_Mode = 2 Then
                Manual_Mes_Flg = True
            End If
        End If

        ' Mode 1 repeats Mes_Cnt times, bracketed by Exe_StartEnd(1) and Exe_StartEnd(3); mode 2
        ' takes one measurement per Start press.
        If Mes_Mode = 1 Then
            Cnt = Mes_Cnt
            If Not Exe_StartEnd(1) Then GoTo ErrHandler
        Else
            Cnt = 1
        End If

        If Not Exe_GetIniPos(2) Then GoTo ErrHandler

        ' The initial position is restored between passes but not after the last, so Cnt = 3 runs
        ' measure, reset, measure, reset, measure; Exe_Stop is checked after each pass.
        For i = 1 To Cnt
            Set_Start_Data(0)
            If Not Exe_Mesure(2) Then GoTo ErrHandler
            If i <> Cnt Then
                If Not Exe_SetIniPos(2) Then GoTo ErrHandler
            End If
            If Exe_Stop Then Exit For
        Next i

        Set_Start_Data(0)
        If Mes_Mode = 1 Then
            If Not Exe_StartEnd(3) Then GoTo ErrHandler
        End If

        Timer1.Enabled = False
        LabelMsg.Visible = False
        LabelMesTitle.Visible = False
        LabelMesCnt.Visible = False
        ' In mode 2 the file stays open and both buttons stay enabled, so later Start presses add
        ' to the same file until StopMes closes it.
        If Mes_Mode = 1 Then
            Stop_Operation(True, True)
        Else
            Stop_Operation(False, True)
        End If

        If Mes_Mode = 1 Then
            If Not Close_File() Then GoTo ErrHandler
            Start_MarkList(False)
            If Langage Then
                MsgBox("計測が終了しました。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1053, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.Title)
            End If
        End If

        If Mes_Mode = 1 Then
            StopMes.Enabled = False
            StartMes.Enabled = True
        ElseIf Mes_Mode = 2 Then
            StopMes.Enabled = True
            StartMes.Enabled = True
        End If
        HighSpeedFlg = False
        Exit Sub

' Every failed step jumps here; the Excel objects are released only for output format 2, and the
' controls are put back in their idle state.
ErrHandler:
        If Langage Then
            MsgBox("計測処理でエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.str1054, MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        Start_MarkList(False)
        If OutputFormat = 2 Then
            Exl_ObjNothing()
        End If
        StopMes.Enabled = False
        StartMes.Enabled = True
        Timer1.Enabled = False
        LabelMsg.Visible = False
        LabelMesTitle.Visible = False
        LabelMesCnt.Visible = False
        Stop_Operation(True, True)
        HighSpeedFlg = False
    End Sub

    Private Sub StopMes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopMes.Click
        ' Setting Exe_Stop makes the StartMes loop exit after its current pass.
        Exe_Stop = True
        Timer1.Enabled = False
        LabelMsg.Visible = False
        LabelMesTitle.Visible = False
        LabelMesCnt.Visible = False
        Stop_Operation(True, True)
        ' Only mode 2 keeps a file open across presses, so only mode 2 closes it here and clears
        ' Manual_Mes_Flg so the next Start opens a new file.
        If Mes_Mode = 2 Then
            Manual_Mes_Flg = False
            StopMes.Enabled = False
            StartMes.Enabled = True
            Close_File()
            Start_MarkList(False)
            If Langage Then
                MsgBox("計測が終了しました。", MsgBoxStyle.Information, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1053, MsgBoxStyle.Information, My.Application.Info.Title)
            End If
        End If
    End Sub

    Private Sub CmdExcelClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExcelClear.Click
        If Langage Then
            If MsgBox("初期化しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        Else
            If MsgBox(My.Resources.str1002, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        End If
        ' The plan is reset before the tab is redrawn from it.
        InitPlan()
        ReadyExcelMeasTab()
    End Sub

    Private Sub ChkMultiSheet_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkMultiSheet.CheckStateChanged
        ' Any state other than Unchecked, including Indeterminate, turns the option on.
        If ChkMultiSheet.CheckState = CheckState.Unchecked Then
            Plan.MultiSheet = False
        Else
            Plan.MultiSheet = True
        End If
    End Sub

    Private Sub ChkReturnStartPos_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkReturnStartPos.CheckStateChanged
        ' The clear-start-position choices apply only when returning to the start position, so
        ' they are enabled and disabled with it.
        If ChkReturnStartPos.CheckState = CheckState.Unchecked Then
            Plan.ReturnToStartPosition = False
            LblClearStartPos.Enabled = False
            OptClearStartPos(0).Enabled = False
            OptClearStartPos(1).Enabled = False
        Else
            Plan.ReturnToStartPosition = True
            LblClearStartPos.Enabled = True
            OptClearStartPos(0).Enabled = True
            OptClearStartPos(1).Enabled = True
        End If
    End Sub

    Private Sub ChkDispErrMsg_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkDispErrMsg.CheckStateChanged
        If ChkDispErrMsg.CheckState = CheckState.Unchecked Then
            PlanDispErrFlg = False
        Else
            PlanDispErrFlg = True
        End If
    End Sub

    Private Sub CmbFGridT_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbFGridT.SelectedIndexChanged
        ' Entry 0 of the combo means no axis, so all three indexes of the current grid column are
        ' set to -1.
        If CmbFGridT.SelectedIndex = 0 Then
            Plan.Axis(DGV.CurrentCell.ColumnIndex).DevIx = -1
            Plan.Axis(DGV.CurrentCell.ColumnIndex).EnvIx = -1
            Plan.Axis(DGV.CurrentCell.ColumnIndex).AxisIx = -1
            DGV.CurrentCell.Value = CmbFGridT.Text
            CmbFGridT.Visible = False
        Else
            ' The combo's entries are shifted by one because of the "none" entry, so combo index 3
            ' maps to UsableDevT(2).
            Dim ix As Short = CmbFGridT.SelectedIndex - 1
            If UsableDevT(ix).AxisIx = -1 Then
                Plan.Axis(DGV.CurrentCell.ColumnIndex) = UsableDevT(ix)
            Else
                Plan.Axis(DGV.CurrentCell.ColumnIndex) = UsableDevT(ix)
            End If
            DGV.CurrentCell.Value = CmbFGridT.Text
            CmbFGridT.Visible = False
        End If
    End Sub

    Private Sub CmbFGridT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbFGridT.Leave
        CmbFGridT.Visible = False
    End Sub

    Private Sub CmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAdd.Click
        My.Forms.FrmMeasList.ShowDialog()
        ' After the dialog the last list entry is selected; an empty list gives -1, which clears
        ' the selection.
        ListMeasDev.SelectedIndex = ListMeasDev.Items.Count - 1
        SetPlanMT()
        Dim i As Short
        Dim Pos As Short
        Dim Item As String
        For i = 0 To ListMeasDev.Items.Count - 1
            ' Any existing " #n" suffix is cut off at its last occurrence and the items are
            ' renumbered from 1, so "name #2" at index 0 becomes "name #1".
            Pos = InStrRev(VB6.GetItemString(ListMeasDev, i), " #")
            If Pos = 0 Then
                Item = VB6.GetItemString(ListMeasDev, i)
            Else
                Item = Mid(VB6.GetItemString(ListMeasDev, i), 1, Pos - 1)
            End If
            Item = Item & " #" & CStr(i + 1)
            VB6.SetItemString(ListMeasDev, i, Item)
        Next i
    End Sub

    Private Sub CmdDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDefault.Click
        ' The list is rebuilt from scratch using every usable measuring device, each marked as
        ' used and recorded in ListMeasDevT in display order.
        ListMeasDev.Items.Clear()
        LMDTix = 0
        Dim i As Short
        Dim DevNo As Short
        Dim Item As String
        For i = 0 To UMTcnt - 1
            ListMeasDevT(LMDTix) = UsableMeasT(i).Idx
            UsableMeasT(i).UsedFlg = True
            LMDTix = LMDTix + 1
            DevNo = UsableMeasT(i).Idx
            Item = DeviceList.Dev_Name(DevNo) & " - "
            ' Interfaces 1, 2 and 3 append COM, GPIB@ or USB@ and the device number; any other
            ' interface leaves the label ending in " - ".
            Select Case DeviceList.Dev_IF(DevNo)
                Case 1
                    Item = Item & "COM" & CStr(DeviceList.Dev_No(DevNo))
                Case 2
                    Item = Item & "GPIB@" & CStr(DeviceList.Dev_No(DevNo))
                Case 3
                    Item = Item & "USB@" & CStr(DeviceList.Dev_No(DevNo))
            End Select
            Item = Item & " #" & CStr(i + 1)
            ListMeasDev.Items.Add(Item)
        Next i
        If ListMeasDev.Items.Count > 0 Then
            ListMeasDev.SelectedIndex = 0
        End If
        SetPlanMT()
        ' The delete button is only ever disabled here, when the rebuilt list is empty; a
        ' non-empty list leaves it as it was.
        If ListMeasDev.Items.Count = 0 Then
            CmdDelete.Enabled = False
        End If
    End Sub
End Class
