' Event handlers and list helpers for the main form: building the ordered list of measuring
' devices, choosing the Excel instruction file and the marking device, and showing device and
' execution-list details. Edits made on screen are written straight into the shared PLAN
' structure. The ListMeasDevT array runs parallel to the ListMeasDev items, so the two must be
' shifted together. DeviceList and the ExeProc tables supply the data shown in ListView1,
' ListViewUse and the FrameInfo panels. Where the Langage flag is true, fixed Japanese text is
' used; otherwise the text comes from resource strings.
Option Strict Off
Option Explicit On
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

	'**********************************************************
	'実行リスト作成のオブジェクト
	'**********************************************************
	'**********************************************************
	'リストの並び替え
	'**********************************************************
    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click
        Dim i As Short
        Dim No As Short
        Dim Mark As Short
        Dim SaveS As String

        ' Only the selected entry is removed. Its device index in the parallel ListMeasDevT array
        ' is read first, so that device can be released before the array is shifted.
        No = ListMeasDev.SelectedIndex
        ' Clearing UsedFlg marks the device as free again in UsableMeasT, so it can be added back
        ' to the list later.
        For i = 0 To UBound(UsableMeasT)
            If ListMeasDevT(No) = UsableMeasT(i).Idx Then UsableMeasT(i).UsedFlg = False
        Next
        ' Each ListMeasDevT entry after the removed one moves down by one slot, keeping the array
        ' aligned with the list items once RemoveAt runs.
        For i = No To ListMeasDev.Items.Count - 2
            ListMeasDevT(i) = ListMeasDevT(i + 1)
        Next
        LMDTix = LMDTix - 1
        ListMeasDev.Items.RemoveAt(No)
        ' When the last item was removed, the selection moves to the new last item. If the list is
        ' now empty, Count - 1 is -1, which clears the selection.
        If No = ListMeasDev.Items.Count Then
            ListMeasDev.SelectedIndex = ListMeasDev.Items.Count - 1
        Else
            ListMeasDev.SelectedIndex = No
        End If
        If ListMeasDev.Items.Count = 0 Then CmdDelete.Enabled = False
        ' SetPlanMT runs after the list and array are consistent again, so it sees the order as it
        ' is after the deletion.
        SetPlanMT()

        '重複番号の付きなおし
        For i = 0 To ListMeasDev.Items.Count - 1
            ' InStrRev finds the last " #" in the item, so only the trailing sequence suffix is
            ' stripped and the rest of the name is kept.
            Mark = InStrRev(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(ListMeasDev, i), " #")
            If Mark = 0 Then
                SaveS = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(ListMeasDev, i)
            Else
                SaveS = Mid(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(ListMeasDev, i), 1, Mark - 1)
            End If
            ' The + binds tighter than &, so i + 1 is added before concatenation. For example,
            ' with "A #1", "B #2", "C #3", deleting B gives "A #1", "C #2".
            SaveS = SaveS & " #" & i + 1
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(ListMeasDev, i, SaveS)
        Next
    End Sub
    Private Sub CmdDevSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDevSet.Click
        Dim Dev_No As Short
        Dim i As Short
        ' The combo index is mapped to a device number through UsableDevList, because the combo
        ' shows only usable devices.
        Dev_No = UsableDevList(CmbDevList.SelectedIndex)
        Dsp_SetEnv(Dev_No, False, 0, 0)
        With DeviceList
            ' For devices of kind 1, all four MarkCtl entries (indices 0 to 3) of that device's
            ' environment are tied back to the chosen device number.
            If .Dev_kind(Dev_No) = 1 Then
                For i = 0 To 3
                    MarkCtl(.Dev_Env(Dev_No), i).DevListNo = Dev_No
                Next
            End If
        End With
    End Sub
    Private Sub CmdInstFileRef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdInstFileRef.Click
        Dim i As Short
        Dim Path_s As String

        ' The folder is taken as everything up to and including the last backslash of the previous
        ' path, and it becomes the dialog's starting directory.
        i = InStrRev(InstCurPath, "\")
        Path_s = Mid(InstCurPath, 1, i)
        With CDlOpen
            If Langage Then
                .Title = "Excel指示ファイルの選択"
                .Filter = "Excel指示ファイル (*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb|すべてのファイル (*.*)|*.*"
            Else
                .Title = My.Resources.str1057
                .Filter = "Excel insruction file (*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb|All file (*.*)|*.*"
            End If
            .FilterIndex = 1
            .FileName = InstFile
            .InitialDirectory = Path_s
            .CheckFileExists = True
            .CheckPathExists = True
            ' If the dialog is cancelled, the handler exits, and the stored file name, plan and
            ' axes stay as they were.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Else
                Exit Sub
            End If
        End With
        ' The chosen path is stored in four places: the remembered folder, the current file, the
        ' plan, and the read-only text box.
        InstCurPath = CDlOpen.FileName
        InstFile = CDlOpen.FileName
        PLAN.InstructionFileName = CDlOpen.FileName
        TxtInstFile.Text = CDlOpen.FileName

        '各軸毎、軸数ゼロ
        PLAN.AxesCount = 0
        '各軸毎、その他異常
        For i = 0 To UBound(PLAN.Axis)
            PLAN.Axis(i).DevIx = -1
            PLAN.Axis(i).AxisIx = -1
            PLAN.Axis(i).EnvIx = -1
        Next i

        ' A wait cursor is shown on the form and on FrameExcel while ReadyFGridT loads the file,
        ' and both are restored afterwards.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        FrameExcel.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'xls -> xlsx 変更
        ReadyFGridT()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        FrameExcel.Cursor = System.Windows.Forms.Cursors.Default
        ' Activate brings the form back to the front after the modal dialog has closed.
        Me.Activate()
    End Sub

    Private Sub ListMeasDev_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListMeasDev.SelectedIndexChanged
        ' Only enabling happens here. CmdDelete_Click disables the button when the list becomes
        ' empty.
        If ListMeasDev.Items.Count > 0 Then CmdDelete.Enabled = True
    End Sub
    Private Sub TxtComment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtComment.TextChanged
        PLAN.Comment = TxtComment.Text
    End Sub
    Private Sub TxtInstFile_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtInstFile.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            ' Delete, Backspace and Insert are suppressed, so the path box can be changed only
            ' through the file dialog.
            Case Keys.Delete, Keys.Back, Keys.Insert : eventArgs.SuppressKeyPress = True
        End Select
    End Sub
    Private Sub TxtInstFile_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtInstFile.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Every typed character is replaced by Chr(0) and marked handled. Together with the
        ' KeyDown handler, this keeps the user from typing into the box.
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub TxtMark_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtMark.TextChanged
        PLAN.MarkString = TxtMark.Text
    End Sub

    Private Sub TxtNoMark_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtNoMark.TextChanged
        PLAN.NoMarkString = TxtNoMark.Text
    End Sub
    Private Sub CmbMarkDev_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbMarkDev.SelectedIndexChanged

        ' Item 0 of the combo means no marking device and is stored as -1. Other items take the
        ' device index from the parallel CmbMarkTbl table.
        If CmbMarkDev.SelectedIndex = 0 Then
            PLAN.MarkDevice = -1
        Else
            PLAN.MarkDevice = CmbMarkTbl(CmbMarkDev.SelectedIndex).DevIx
        End If
        LblMarkDev.Text = CmbMarkDev.Text
        ' The combo is only a temporary editor laid over LblMarkDev. After a choice, the label
        ' shows the result and the combo is hidden again.
        CmbMarkDev.Visible = False
    End Sub
    Private Sub CmbMarkDev_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbMarkDev.Leave
        CmbMarkDev.Visible = False
    End Sub
    Private Sub CmbMeasType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbMeasType.SelectedIndexChanged

        ' Index 0 selects plan type 1 and shows the options that belong to it. Any other index
        ' selects type 2, which shows the marking device frame and hides those options.
        If CmbMeasType.SelectedIndex = 0 Then
            PLAN.type = 1
            FrameMarkDev.Visible = False
            ChkMultiSheet.Visible = True
            ChkReturnStartPos.Visible = True
            ChkDispErrMsg.Visible = True
            ChkInstStartMsg.Visible = True
            OptSave(1).Enabled = True
            LblClearStartPos.Visible = True
            OptClearStartPos(0).Visible = True
            OptClearStartPos(1).Visible = True
        Else
            PLAN.type = 2
            FrameMarkDev.Visible = True
            ChkMultiSheet.Visible = False
            ChkReturnStartPos.Visible = False
            ChkDispErrMsg.Visible = False
            ChkInstStartMsg.Visible = False
            OptSave(1).Enabled = False
            ' OptSave(1) is disabled for type 2, so a checked OptSave(1) is moved to OptSave(0)
            ' rather than left selected while disabled.
            If OptSave(1).Checked = True Then
                OptSave(0).Checked = True
            End If
            LblClearStartPos.Visible = False
            OptClearStartPos(0).Visible = False
            OptClearStartPos(1).Visible = False
        End If

    End Sub
    Private Sub LblMarkDev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblMarkDev.Click
        ' ラベルをクリックして呼び出し
        Dim i As Short

        ' The combo is placed exactly over the label, so it looks like the label turns into a
        ' drop-down.
        CmbMarkDev.Top = LblMarkDev.Top
        CmbMarkDev.Left = LblMarkDev.Left

        For i = 0 To CmbMarkDev.Items.Count - 1
            If LblMarkDev.Text = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(CmbMarkDev, i) Then
                Exit For
            End If
        Next
        ' When no item matches, the For loop ends with i equal to Count. The label and selection
        ' then fall back to item 0 (no device).
        If i >= CmbMarkDev.Items.Count Then
            LblMarkDev.Text = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(CmbMarkDev, 0)
            CmbMarkDev.SelectedIndex = 0
        Else
            CmbMarkDev.SelectedIndex = i
        End If
        ' Setting SelectedIndex can raise SelectedIndexChanged, which hides the combo, so the
        ' combo is made visible only after the index has been set.
        CmbMarkDev.Visible = True
        CmbMarkDev.Focus()
    End Sub
    '機器情報の設定
    Private Sub Set_MainStatus(ByRef SetNo As Short)
        With DeviceList
            ' SetNo is the 1-based device number, and its row in ListView1 is SetNo - 1. Sub-item
            ' 1 holds the interface, 2 the port or address, and 3 the state.
            ListView1.Items.Item(SetNo - 1).Text = DeviceList.Dev_Name((SetNo))

            ' Each sub-item is overwritten if it already exists and inserted otherwise, so the
            ' same call works for a new row and for an update. For example, Dev_IF = 2 with Dev_No
            ' = 5 gives "GPIB" and "Address5".
            If .Dev_IF((SetNo)) = 1 Then
                If ListView1.Items.Item(SetNo - 1).SubItems.Count > 1 Then
                    ListView1.Items.Item(SetNo - 1).SubItems.Item(1).Text = "RS232C"
                Else
                    ListView1.Items.Item(SetNo - 1).SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "RS232C"))
                End If
                If ListView1.Items.Item(SetNo - 1).SubItems.Count > 2 Then
                    ListView1.Items.Item(SetNo - 1).SubItems.Item(2).Text = "COM" & DeviceList.Dev_No((SetNo))
                Else
                    ListView1.Items.Item(SetNo - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "COM" & DeviceList.Dev_No((SetNo))))
                End If
            ElseIf .Dev_IF((SetNo)) = 2 Then
                If ListView1.Items.Item(SetNo - 1).SubItems.Count > 1 Then
                    ListView1.Items.Item(SetNo - 1).SubItems.Item(1).Text = "GPIB"
                Else
                    ListView1.Items.Item(SetNo - 1).SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "GPIB"))
                End If
                If ListView1.Items.Item(SetNo - 1).SubItems.Count > 2 Then
                    ListView1.Items.Item(SetNo - 1).SubItems.Item(2).Text = "Address" & DeviceList.Dev_No((SetNo))
                Else
                    ListView1.Items.Item(SetNo - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Address" & DeviceList.Dev_No((SetNo))))
                End If
            ElseIf .Dev_IF((SetNo)) = 3 Then
                If ListView1.Items.Item(SetNo - 1).SubItems.Count > 1 Then
                    ListView1.Items.Item(SetNo - 1).SubItems.Item(1).Text = "USB"
                Else
                    ListView1.Items.Item(SetNo - 1).SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "USB"))
                End If
                If ListView1.Items.Item(SetNo - 1).SubItems.Count > 2 Then
                    ListView1.Items.Item(SetNo - 1).SubItems.Item(2).Text = "ID" & DeviceList.Dev_No((SetNo))
                Else
                    ListView1.Items.Item(SetNo - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "ID" & DeviceList.Dev_No((SetNo))))
                End If
            Else
                If ListView1.Items.Item(SetNo - 1).SubItems.Count > 1 Then
                    ListView1.Items.Item(SetNo - 1).SubItems.Item(1).Text = "Unknown"
                Else
                    ListView1.Items.Item(SetNo - 1).SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
                End If
                If ListView1.Items.Item(SetNo - 1).SubItems.Count > 2 Then
                    ListView1.Items.Item(SetNo - 1).SubItems.Item(2).Text = "Unknown"
                Else
                    ListView1.Items.Item(SetNo - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
                End If
            End If
            ' A state of 1 is shown as connected and 2 as a communication error. Any other value
            ' is shown as "Disable".
            If .Dev_State((SetNo)) = 1 Then '接続中
                If Langage Then
                    If ListView1.Items.Item(SetNo - 1).SubItems.Count > 3 Then
                        ListView1.Items.Item(SetNo - 1).SubItems.Item(3).Text = "接続中"
                    Else
                        ListView1.Items.Item(SetNo - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "接続中"))
                    End If

                Else
                    If ListView1.Items.Item(SetNo - 1).SubItems.Count > 3 Then
                        ListView1.Items.Item(SetNo - 1).SubItems.Item(3).Text = My.Resources.str142
                    Else
                        ListView1.Items.Item(SetNo - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, My.Resources.str142))
                    End If


                End If

            ElseIf .Dev_State((SetNo)) = 2 Then '通信エラー
                If Langage Then
                    If ListView1.Items.Item(SetNo - 1).SubItems.Count > 3 Then
                        ListView1.Items.Item(SetNo - 1).SubItems.Item(3).Text = "通信エラー"
                    Else
                        ListView1.Items.Item(SetNo - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "通信エラー"))
                    End If
                Else
                    If ListView1.Items.Item(SetNo - 1).SubItems.Count > 3 Then
                        ListView1.Items.Item(SetNo - 1).SubItems.Item(3).Text = My.Resources.str143
                    Else
                        ListView1.Items.Item(SetNo - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, My.Resources.str143))
                    End If
                End If

            Else '使用しない
                If ListView1.Items.Item(SetNo - 1).SubItems.Count > 3 Then
                    ListView1.Items.Item(SetNo - 1).SubItems.Item(3).Text = "Disable"
                Else
                    ListView1.Items.Item(SetNo - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Disable"))
                End If
            End If

        End With

    End Sub
    '実行リストの設定
    Private Sub Chg_ListViewUse()
        Dim ElsIx, i As Short
        Dim MaxPoint As Double

        ' All info frames are hidden first, so only the frame for the selected device's kind is
        ' left visible at the end.
        Call Init_Info()

        MaxPoint = 1
        ' Get_ExeList with True gives the list number of the selected entry, and with False its
        ' position. The ExeProc table at that spot holds the device number.
        ElsIx = ExeProc(Get_ExeList(SelItem2, True)).Exe_Tbl(Get_ExeList(SelItem2, False))
        If DeviceList.Dev_kind(ElsIx) = 1 Then
            ' Axes 1 to 4 map to text boxes 0 to 3. Axes that are not connected show dashes.
            For i = 1 To 4
                If EnvController.Connect(DeviceList.Dev_Env(ElsIx), i) = True Then
                    ' For Dev_Mark 50 to 53, only the minimum speed is shown. Other devices show
                    ' "S" min, "F" max and "R" rate, for example S100F2000R50.
                    If DeviceList.Dev_Mark(ElsIx) = 50 Or DeviceList.Dev_Mark(ElsIx) = 51 Or DeviceList.Dev_Mark(ElsIx) = 52 Or DeviceList.Dev_Mark(ElsIx) = 53 Then
                        TextSpeed(i - 1).Text = EnvController.MinSpeed(DeviceList.Dev_Env(ElsIx), i)
                    Else
                        TextSpeed(i - 1).Text = "S" & EnvController.MinSpeed(DeviceList.Dev_Env(ElsIx), i) & "F" & EnvController.MaxSpeed(DeviceList.Dev_Env(ElsIx), i) & "R" & EnvController.RateSpeed(DeviceList.Dev_Env(ElsIx), i)
                    End If
                    TextMove(i - 1).Text = EnvController.Dist(DeviceList.Dev_Env(ElsIx), i)
                    TextPitch(i - 1).Text = EnvController.Pitch(DeviceList.Dev_Env(ElsIx), i)

                    ' Outside list 2, MaxPoint counts connected axes: it starts at 1, gains 1 per
                    ' connected axis and loses 1 at the end. With two connected axes, that gives 1
                    ' + 2 - 1 = 2.
                    If Get_ExeList(SelItem2, True) <> 2 Then
                        If EnvController.Connect(DeviceList.Dev_Env(ElsIx), i) = True Then
                            MaxPoint = MaxPoint + 1
                        End If
                    Else
                        ' In list 2, MaxPoint is the product of (ExePoint + 1) over axes with a
                        ' nonzero ExePoint. For example, ExePoints 3 and 4 give 4 × 5 = 20 points.
                        If EnvController.ExePoint(DeviceList.Dev_Env(ElsIx), i) <> 0 Then
                            MaxPoint = MaxPoint * (EnvController.ExePoint(DeviceList.Dev_Env(ElsIx), i) + 1)
                        End If
                    End If

                Else
                    TextSpeed(i - 1).Text = "---------------"
                    TextMove(i - 1).Text = "---------------"
                    TextPitch(i - 1).Text = "---------------"
                End If
            Next
            ' The trigger/IO frame is shown only for the listed Dev_Mark values. Each shape gets
            ' one color when its signal is active and another when it is not.
            If DeviceList.Dev_Mark(ElsIx) = 6 Or DeviceList.Dev_Mark(ElsIx) = 7 Or DeviceList.Dev_Mark(ElsIx) = 24 Or DeviceList.Dev_Mark(ElsIx) = 9 Or DeviceList.Dev_Mark(ElsIx) = 10 Or DeviceList.Dev_Mark(ElsIx) = 11 Or DeviceList.Dev_Mark(ElsIx) = 15 Or DeviceList.Dev_Mark(ElsIx) = 60 Or DeviceList.Dev_Mark(ElsIx) = 61 Then
                FrameTrgIO.Visible = True
                If EnvController.Trigger(DeviceList.Dev_Env(ElsIx)) = True Then
                    ShapeTrg.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
                Else
                    ShapeTrg.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
                End If
                If EnvController.IOsign(DeviceList.Dev_Env(ElsIx)) <> 0 Then
                    ShapeIO.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
                Else
                    ShapeIO.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
                End If
                TextIO.Text = CStr(EnvController.IOsign(DeviceList.Dev_Env(ElsIx)))
            Else
                FrameTrgIO.Visible = False
            End If
            ' This removes the starting 1, so the result is a count of axes rather than a product
            ' seed.
            If Get_ExeList(SelItem2, True) <> 2 Then
                MaxPoint = MaxPoint - 1
            End If
            TextMesNum.Text = CStr(MaxPoint)
        ElseIf DeviceList.Dev_kind(ElsIx) = 2 Then
            TextSokutei.Text = EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(ElsIx))
            TextReTryNum.Text = EnvKeisoku.Retry_Num(DeviceList.Dev_Env(ElsIx))
            TextReTryS.Text = EnvKeisoku.Retry_Interval(DeviceList.Dev_Env(ElsIx))
            TextDummy.Text = EnvKeisoku.Dummy_Num(DeviceList.Dev_Env(ElsIx))
            TextDataDiv.Text = EnvKeisoku.Data_Div(DeviceList.Dev_Env(ElsIx))
            If EnvKeisoku.Edit_Enable(DeviceList.Dev_Env(ElsIx)) Then
                If Langage Then
                    TextDataEdit.Text = "する"
                Else
                    TextDataEdit.Text = My.Resources.str140
                End If
            Else
                If Langage Then
                    TextDataEdit.Text = "しない"
                Else
                    TextDataEdit.Text = My.Resources.str141
                End If
            End If
            TextEditStart.Text = EnvKeisoku.Edit_Start(DeviceList.Dev_Env(ElsIx))
            TextEditLength.Text = EnvKeisoku.Edit_Length(DeviceList.Dev_Env(ElsIx))

        ElseIf DeviceList.Dev_kind(ElsIx) = 3 Then
            TextSeigyo.Text = EnvSeigyo.Wrt_Str(DeviceList.Dev_Env(ElsIx))
            TextKakunin.Text = EnvSeigyo.Red_Str(DeviceList.Dev_Env(ElsIx))
            TextTaiki.Text = EnvSeigyo.Wait_Time(DeviceList.Dev_Env(ElsIx))
        End If

        ' FrameInfo is indexed by Dev_kind - 1, so kinds 1 to 3 use frames 0 to 2. It is shown
        ' only for a device number of 1 or more.
        If ElsIx >= 1 Then
            FrameInfo(DeviceList.Dev_kind(ElsIx) - 1).Text = DeviceList.Dev_Name(ElsIx)
            FrameInfo(DeviceList.Dev_kind(ElsIx) - 1).Visible = True
        End If
    End Sub
    '選択された実行リストの削除
    Private Sub Del_DevListU(ByRef DelNum As Short)
        Dim ElsIx, ExeType, MarkIx As Short

        ' Both the list number and the position must be nonzero for an entry to be deleted.
        ' Otherwise an error box is shown.
        ElsIx = Get_ExeList(DelNum, True) : ExeType = Get_ExeList(DelNum, False)
        If ElsIx <> 0 And ExeType <> 0 Then
            ' Entries in list 2 may hold a marking link, which is released through Set_ExeMark
            ' before the entry itself is removed.
            If ElsIx = 2 Then
                MarkIx = Get_MarkList(DelNum)
                If MarkIx <> 0 Then
                    Call Set_ExeMark(MarkIx, False)
                End If
            End If
            Call Set_ExeProc(ElsIx, ExeType)
        Else
            If Langage Then
                MsgBox("削除できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1058, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
    End Sub
    '前回データ－情報部設定－
    Private Sub Load_MainData()
        Dim i As Short
        ' Device slots 1 to 32 are read in order, and reading stops at the first empty slot.
        ' Set_MainStatus addresses row i - 1, so rows must be added in slot order.
        For i = 1 To 32
            If DeviceList(i) = True Then
                If DeviceList.Dev_kind(i) = 2 Then
                    ' The second argument of Add is the image index. Kinds 1, 2 and 3 use images
                    ' 0, 1 and 2.
                    ListX = ListView1.Items.Add("計測器", 1)	'1小さなﾘｽﾄ処理へ
                ElseIf DeviceList.Dev_kind(i) = 1 Then
                    ListX = ListView1.Items.Add("ｺﾝﾄﾛｰﾗ", 0)
                ElseIf DeviceList.Dev_kind(i) = 3 Then
                    ListX = ListView1.Items.Add("制御器", 2)
                End If
                Set_MainStatus(i)
                Set_SGObj(i)
            Else
                Exit For
            End If
        Next i
    End Sub
    '前回データ－実行リスト部設定－
    Private Sub Load_ProcData()
        Dim i, j As Short
        ' Every entry of the three execution lists is added with its device number, list number
        ' and wait value.
        For j = 1 To 3
            For i = 1 To ExeProc(j).Exe_Cnt
                Call Set_ProcStatus(ExeProc(j).Exe_Tbl(i), j, ExeProc(j).Exe_Wait(i))
            Next i
        Next j
        ' Once all rows are in, the view is sorted as strings on column 3. The order is ascending
        ' when Langage is true and descending otherwise.
        listViewItemSorter.Column = 3
        listViewItemSorter.Mode = ListViewItemComparer.ComparerMode.String
        If Langage Then
            listViewItemSorter.Order = System.Windows.Forms.SortOrder.Ascending
        Else
            listViewItemSorter.Order = System.Windows.Forms.SortOrder.Descending
        End If
        ListViewUse.Sort()
    End Sub
    Private Sub Init_Info()
        '全てのデータフレームの非表示
        Dim InfoKind As Short
        ' Frames 0 to 3 are hidden, which is one more than the three device kinds Chg_ListViewUse
        ' shows.
        For InfoKind = 0 To 3
            FrameInfo(InfoKind).Visible = False
        Next
    End Sub

End Class
