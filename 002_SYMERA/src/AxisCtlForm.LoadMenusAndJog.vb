' Runs a per-device axis control window. Load reads the device entry chosen by ListNum and fills
' the shared fields CtlNum, Mark_Type and AxisCnt; it binds one AxisControll object per used axis
' to the common CommObj, then fills each axis panel according to Mark_Type. The click, jog and
' mouse handlers afterwards act on the axis that GetIndex picks from the control arrays. Load_Flg
' blocks the speed combo handler while Load fills the combos. Every handler that passes Check_2Acc
' clears Acc_Flg again on each exit path. Dsp_Err decides whether closing writes the pulse boxes
' back to EnvController.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form

#Region "Setting Font"

    Private Sub Set_Fontvalue()

        ' A failure on any single control is skipped and the loop moves on to the next one.
        On Error Resume Next

        Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)

        ' Only the form's direct children are walked here, so controls nested inside frames are
        ' not reached by this loop.
        For Each oCtl As Control In Me.Controls
            oCtl.Font = VB6.FontChangeGdiCharSet(oCtl.Font, 128)
        Next

    End Sub
#End Region

#Region "End_of_Frm"

	''' <summary>
	''' The sender's array position gives the axis whose speed preset changed, and that index is
	''' passed to Set_Speed4.
	''' </summary>
	Private Sub ComboSpeed_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboSpeed.SelectedIndexChanged
		Dim Index As Short = ComboSpeed.GetIndex(eventSender)
		Dim j As Short

		'コントローラ生成処理中は処理しない
		If Load_Flg = True Then Exit Sub

		' For these Mark_Type values, one choice applies to all axes. Assigning a different index
		' to another combo raises this handler again for that axis, so each axis in turn gets its
		' own Set_Speed4 call. Combos that already hold the index raise nothing, so the chain
		' stops.
		If ((Mark_Type = 4) Or (Mark_Type = 3) Or (Mark_Type = 2) Or (Mark_Type = 1) Or (Mark_Type = 5 And (EnvController.AnsMode(CtlNum) = False)) Or (Mark_Type = 50) Or (Mark_Type = 51) Or (Mark_Type = 52) Or (Mark_Type = 53)) Then
			For j = 0 To AxisCnt - 1
				ComboSpeed(j).SelectedIndex = ComboSpeed(Index).SelectedIndex
			Next 
		End If

		' If Check_2Acc fails, the handler returns at once and leaves Acc_Flg as it is; only the
		' paths past this point clear it.
		If Check_2Acc = False Then Exit Sub

		If Set_Speed4(ComboSpeed(Index).SelectedIndex, Index) = False Then

			If Langage = True Then
				MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Acc_Flg = False
			Exit Sub

		End If

		Acc_Flg = False

	End Sub

	''' <summary>
	''' Step and voltage buttons act only for Mark_Type values 12, 13, 14 and 31 to 34. These are
	''' the same values Load uses to show FrameStep and FrameVolt.
	''' </summary>
	Private Sub CommandStep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandStep.Click
		Dim Index As Short = CommandStep.GetIndex(eventSender)

		If Mark_Type <> 12 And Mark_Type <> 13 And Mark_Type <> 14 And Mark_Type <> 33 And Mark_Type <> 31 And Mark_Type <> 32 And Mark_Type <> 34 Then Exit Sub

		If Check_2Acc = False Then Exit Sub

		' Sends the shared StepVal, which Load sets to 10, with the same fixed argument list that
		' Load uses for these device types.
		If AxisControll(Index).SetSpeed(StepVal, 1, 1, 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then

			If Langage = True Then
				MsgBox("ステップ数設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1016, MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Acc_Flg = False
			Exit Sub

		End If

		Acc_Flg = False

	End Sub

	Private Sub CommandVolt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandVolt.Click
		Dim Index As Short = CommandVolt.GetIndex(eventSender)
		Dim Curerr As String

		If Mark_Type <> 12 And Mark_Type <> 13 And Mark_Type <> 14 And Mark_Type <> 33 And Mark_Type <> 31 And Mark_Type <> 32 And Mark_Type <> 34 Then Exit Sub

		If Check_2Acc = False Then Exit Sub

		' Reads the axis voltage from the controller and shows the returned string in that axis's
		' box, with no conversion.
		Curerr = AxisControll(Index).GetVolt

		TextCurrentVolt(Index).Text = Curerr
		Acc_Flg = False

	End Sub

	Private Sub EndButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EndButton.Click

		Me.Close()

	End Sub
#End Region

	''' <summary>
	''' This is the device list entry the form serves. Load reads DeviceList and SGForm by it, so it
	''' is assigned before the form loads.
	''' </summary>
	Public Property ListNum() As Short
		Get
			ListNum = d_ListNum
		End Get
		Set(ByVal Value As Short)
			' Only values 1 to 32 are stored. Any other value is dropped without notice, so the
			' previous number stays; for example, setting 40 leaves the old value in place.
			If Value >= 1 And Value <= 32 Then d_ListNum = Value
		End Set
	End Property

    Private Sub AxisCtlForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and then written back unchanged, so closing is never blocked here.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim j As Short

        '2ドライブ以上の場合 デフォルトのパルスを記憶する

        If Dsp_Err = False Then
            For j = 0 To AxisCnt - 1
                EnvController.DefaultPulse(CtlNum, j + 1) = TextPulse(j).Text
            Next
        End If


        ' Clears this entry's slot in SGForm so the list entry reads as no longer having an open
        ' form.
        SGForm(ListNum) = False
        eventArgs.Cancel = Cancel

    End Sub
	''' <summary>
	''' Shows every used axis stacked in 138-unit rows. For example, AxisCnt = 3 puts the frames at
	''' 24, 162 and 300, sets the height to 228 + 276 = 504, and places EndButton and LabelErr at
	''' 438.
	''' </summary>
	Public Sub Mnu_Dsp_All_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_All.Click
		Dim j As Short
		Mnu_Dsp_All.Checked = True
		Mnu_Dsp_Ax1.Checked = False
		Mnu_Dsp_Ax2.Checked = False
		Mnu_Dsp_Ax3.Checked = False
		Mnu_Dsp_Ax4.Checked = False

		' All four frames are hidden first, so a frame left from an earlier single-axis view does
		' not stay on screen when AxisCnt is smaller.
		For j = 0 To 3
			FrameAxis(j).Visible = False
			FrameAxis(j).Enabled = False
		Next 
		For j = 0 To AxisCnt - 1
			FrameAxis(j).Visible = True
			FrameAxis(j).Enabled = True
			FrameAxis(j).Top = 138 * j + 24
		Next 

		Me.Height = 228 + 138 * (AxisCnt - 1)
		EndButton.Top = Me.Height - 66
		LabelErr.Top = Me.Height - 66
	End Sub
	''' <summary>
	''' Each single-axis view hides all frames, then shows only its own frame at the top position 24
	''' in a fixed 235-high window.
	''' </summary>
	Public Sub Mnu_Dsp_Ax1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax1.Click
		Dim j As Short
		Mnu_Dsp_All.Checked = False
		Mnu_Dsp_Ax1.Checked = True
		Mnu_Dsp_Ax2.Checked = False
		Mnu_Dsp_Ax3.Checked = False
		Mnu_Dsp_Ax4.Checked = False

		For j = 0 To 3
			FrameAxis(j).Visible = False
			FrameAxis(j).Enabled = False
		Next 

		Me.Height = 235
		EndButton.Top = 165
		LabelErr.Top = 165
		FrameAxis(0).Visible = True
		FrameAxis(0).Enabled = True
		FrameAxis(0).Top = 24
	End Sub
	''' <summary>
	''' Same layout as the first-axis view, using frame index 1.
	''' </summary>
	Public Sub Mnu_Dsp_Ax2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax2.Click
		Dim j As Short
		Mnu_Dsp_All.Checked = False
		Mnu_Dsp_Ax1.Checked = False
		Mnu_Dsp_Ax2.Checked = True
		Mnu_Dsp_Ax3.Checked = False
		Mnu_Dsp_Ax4.Checked = False

		For j = 0 To 3
			FrameAxis(j).Visible = False
			FrameAxis(j).Enabled = False
		Next 

		Me.Height = 235
		EndButton.Top = 165
		LabelErr.Top = 165
		FrameAxis(1).Visible = True
		FrameAxis(1).Enabled = True
		FrameAxis(1).Top = 24

	End Sub
	''' <summary>
	''' Same layout as the first-axis view, using frame index 2.
	''' </summary>
	Public Sub Mnu_Dsp_Ax3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax3.Click
		Dim j As Short
		Mnu_Dsp_All.Checked = False
		Mnu_Dsp_Ax1.Checked = False
		Mnu_Dsp_Ax2.Checked = False
		Mnu_Dsp_Ax3.Checked = True
		Mnu_Dsp_Ax4.Checked = False

		For j = 0 To 3
			FrameAxis(j).Visible = False
			FrameAxis(j).Enabled = False
		Next 

		Me.Height = 235
		EndButton.Top = 165
		LabelErr.Top = 165
		FrameAxis(2).Visible = True
		FrameAxis(2).Enabled = True
		FrameAxis(2).Top = 24
	End Sub
	''' <summary>
	''' Same layout as the first-axis view, using frame index 3.
	''' </summary>
	Public Sub Mnu_Dsp_Ax4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax4.Click
		Dim j As Short
		Mnu_Dsp_All.Checked = False
		Mnu_Dsp_Ax1.Checked = False
		Mnu_Dsp_Ax2.Checked = False
		Mnu_Dsp_Ax3.Checked = False
		Mnu_Dsp_Ax4.Checked = True

		For j = 0 To 3
			FrameAxis(j).Visible = False
			FrameAxis(j).Enabled = False
		Next 

		Me.Height = 235
		EndButton.Top = 165
		LabelErr.Top = 165
		FrameAxis(3).Visible = True
		FrameAxis(3).Enabled = True
		FrameAxis(3).Top = 24
	End Sub
    Private Sub AxisCtlForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short, j As Short

        Dsp_Err = False

        ' Stays True until the combos are filled, so ComboSpeed_SelectedIndexChanged ignores the
        ' index changes made below.
        Load_Flg = True

        Me.Height = 235

        CtlNum = DeviceList.Dev_Env(ListNum)
        CommIF = DeviceList.Dev_IF(ListNum)
        CommNo = DeviceList.Dev_No(ListNum)
        Mark_Type = DeviceList.Dev_Mark(ListNum)
        AxisCnt = EnvController.AxisNum(CtlNum)

        ' This single I/O object is later handed to every AxisControll, so all axes of the device
        ' share one channel.
        CommObj = Get_IOobj(CommIF, CommNo)

        CommObj.IO_Read_Stop = False

        ' With Langage False, the captions are replaced from resources; otherwise the designer
        ' texts stay.
        If Langage = False Then

            LabelErr.Text = My.Resources.str1024

            EndButton.Text = My.Resources.str118

            Mnu_Dsp.Text = My.Resources.str186

            Mnu_Dsp_All.Text = My.Resources.str187
            Mnu_Dsp_Ax1.Text = My.Resources.str188
            Mnu_Dsp_Ax2.Text = My.Resources.str189
            Mnu_Dsp_Ax3.Text = My.Resources.str190
            Mnu_Dsp_Ax4.Text = My.Resources.str191

            For i = 0 To 3

                LabelUnit(i).Text = EnvController.unit(CtlNum, i + 1)

                Frame2(i).Text = My.Resources.str192
                Frame3(i).Text = My.Resources.str193

                Frame6(i).Text = My.Resources.str197

                Frame7(i).Text = My.Resources.str198
                Frame5(i).Text = My.Resources.str196
                Frame4(i).Text = My.Resources.str199
                FrameStep(i).Text = My.Resources.str272
                FrameVolt(i).Text = My.Resources.str273

            Next
        End If

        ' Starts in the single first-axis view, whatever the axis count.
        Mnu_Dsp_Ax1_Click(Mnu_Dsp_Ax1, New System.EventArgs())

        For j = 0 To AxisCnt - 1
            Select Case j
                Case 0
                    Mnu_Dsp_Ax1.Text = EnvController.AxisName(CtlNum, j + 1)
                Case 1
                    Mnu_Dsp_Ax2.Text = EnvController.AxisName(CtlNum, j + 1)
                Case 2
                    Mnu_Dsp_Ax3.Text = EnvController.AxisName(CtlNum, j + 1)
                Case 3
                    Mnu_Dsp_Ax4.Text = EnvController.AxisName(CtlNum, j + 1)
            End Select
        Next

        Mnu_Dsp_Ax3.Visible = True
        Mnu_Dsp_Ax4.Visible = True


        ' Menu entries for axes beyond AxisCnt are hidden; counts other than 1 to 3 leave all four
        ' shown.
        If AxisCnt = 3 Then
            Mnu_Dsp_Ax4.Visible = False
        ElseIf AxisCnt = 2 Then
            Mnu_Dsp_Ax3.Visible = False
            Mnu_Dsp_Ax4.Visible = False
        ElseIf AxisCnt = 1 Then
            Mnu_Dsp_Ax2.Visible = False
            Mnu_Dsp_Ax3.Visible = False
            Mnu_Dsp_Ax4.Visible = False
        End If

        For j = 0 To 3
            AxisControll(j) = New AxisCtlClass
            ' Unused axes too: closing validates every pulse box (Mono), and the designer's 1000 is
            ' past the BS-302GS limit.
            TextPulse(j).Text = EnvController.DefaultPulse(CtlNum, j + 1)
        Next

        ' Only used axes are initialised and bound; objects for the other slots stay created but
        ' unconfigured.
        For j = 0 To AxisCnt - 1
            AxisControll(j).Class_Initialize_Renamed()

            AxisControll(j).TextCurrentPosIndex = j

            ' For these two types, axes are split into two groups of two: slots 0 and 1 become
            ' axes 1 and 2 of group 1, and slots 2 and 3 become axes 1 and 2 of group 2.
            If Mark_Type = 52 Or Mark_Type = 53 Then
                If j < 2 Then
                    AxisControll(j).AxisNo = j + 1
                    AxisControll(j).GrpNo = 1
                Else
                    AxisControll(j).AxisNo = j - 1
                    AxisControll(j).GrpNo = 2
                End If
            Else
                AxisControll(j).AxisNo = j + 1
            End If


            AxisControll(j).IOobj = CommObj
            AxisControll(j).FormObj = Me
            AxisControll(j).DevListNo = ListNum

        Next

        ' Only axis 0 is asked whether the controller is ready. On failure, Dsp_Err is set, all
        ' four frames and the menu are disabled, and Load returns before the form is shown or
        ' Load_Flg is cleared.
        If AxisControll(0).Check_Ready = False Then
            If Langage = True Then
                MsgBox("ｺﾝﾄﾛｰﾗは動作中のため操作できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1017, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            Dsp_Err = True

            Acc_Flg = False
            LabelErr.Visible = True

            For i = 0 To 3
                FrameAxis(i).Enabled = False
            Next
            Mnu_Dsp.Enabled = False
            Exit Sub
        End If

        For j = 0 To AxisCnt - 1

            TextAxisName(j).Text = EnvController.AxisName(CtlNum, j + 1)

            TextPulse(j).Text = EnvController.DefaultPulse(CtlNum, j + 1)

            'カレントポジション
            TextCurrentPos(j).Text = AxisControll(j).GetPosition()

            LabelUnit(j).Text = EnvController.unit(CtlNum, j + 1)
            Frame4(j).Text = My.Resources.str199 & "(" & EnvController.unit(CtlNum, j + 1) & ")"

            ' Type 70 gets position display only: speed, jog and return-to-origin controls are
            ' disabled, and the speed combo is left empty.
            If Mark_Type = 70 Then
                Frame5(j).Enabled = False
                TextSpeed(j).Text = "-"
                TextSpeed(j).Enabled = False
                Frame8(j).Enabled = False
                JOGpOption(j).Enabled = False
                JOGnOption(j).Enabled = False
                JOGButton(j).Enabled = False

                ComboSpeed(j).Items.Clear()
                ComboSpeed(j).Enabled = False
                ReturnOriginButton(j).Enabled = False
            ElseIf Mark_Type <> 12 And Mark_Type <> 13 And Mark_Type <> 14 And Mark_Type <> 33 And Mark_Type <> 31 And Mark_Type <> 32 And Mark_Type <> 34 Then 'レベリングステージでない場合
                ComboSpeed(j).Items.Clear()

                VB6.SetItemString((ComboSpeed(j)), 0, (EnvController.Speed1(CtlNum, j + 1)))
                VB6.SetItemString((ComboSpeed(j)), 1, (EnvController.Speed2(CtlNum, j + 1)))
                VB6.SetItemString((ComboSpeed(j)), 2, (EnvController.Speed3(CtlNum, j + 1)))
                VB6.SetItemString((ComboSpeed(j)), 3, (EnvController.Speed4(CtlNum, j + 1)))
                ' Index 3 selects the Speed4 preset, which is also the index passed to Set_Speed4
                ' below.
                ComboSpeed(j).SelectedIndex = 3
                If Mark_Type = 3 Or Mark_Type = 1 Or Mark_Type = 2 Then

                    ' The speed text is built from the stored values. For example, range 2,
                    ' minimum 100, maximum 1000 and rate 50 give "2S100F1000R50".
                    TextSpeed(j).Text = EnvController.Range(CtlNum, j + 1) & "S" & EnvController.MinSpeed(CtlNum, j + 1) & "F" & EnvController.MaxSpeed(CtlNum, j + 1) & "R" & EnvController.RateSpeed(CtlNum, j + 1)

                ElseIf Mark_Type = 4 Then
                    TextSpeed(j).Text = EnvController.MinSpeed(CtlNum, j + 1)

                ElseIf Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
                    TextSpeed(j).Text = EnvController.MinSpeed(CtlNum, j + 1)

                Else
                    TextSpeed(j).Text = "S" & EnvController.MinSpeed(CtlNum, j + 1) & "F" & EnvController.MaxSpeed(CtlNum, j + 1) & "R" & EnvController.RateSpeed(CtlNum, j + 1)

                End If

                ' For devices where Check_OPT_Dev is True, only axis 0 sends its speed. Frame8 is
                ' then hidden on all four axes, which is repeated harmlessly for each j.
                If Check_OPT_Dev(Mark_Type) = True Then
                    If j = 0 Then '光学系デバイスの時
                        If Check_2Acc = False Then Exit Sub
                        If Set_Speed4(3, j) = False Then

                            If Langage = True Then
                                MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If

                            Acc_Flg = False
                            LabelErr.Visible = True

                            For i = 0 To 3
                                FrameAxis(i).Enabled = False
                            Next
                            Mnu_Dsp.Enabled = False

                            Exit Sub

                        End If

                        Acc_Flg = False

                    End If

                    For i = 0 To 3
                        Frame8(i).Visible = False
                    Next

                Else
                    If Check_2Acc = False Then Exit Sub
                    ' On a speed failure, the whole window is disabled and Load returns, so later
                    ' axes are not set up.
                    If Set_Speed4(3, j) = False Then

                        If Langage = True Then
                            MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If

                        Acc_Flg = False
                        LabelErr.Visible = True

                        For i = 0 To 3
                            FrameAxis(i).Enabled = False
                        Next
                        Mnu_Dsp.Enabled = False

                        Exit Sub

                    End If

                    Acc_Flg = False

                End If

                Frame5(j).Visible = True
                Frame6(j).Visible = True

                FrameOpenClose(j).Visible = False
                FrameVolt(j).Visible = False
                FrameStep(j).Visible = False

            Else 'レベリングステージの場合
                Frame5(j).Visible = False
                Frame6(j).Visible = False
                FrameOpenClose(j).Visible = True
                FrameVolt(j).Visible = True
                TextCurrentVolt(j).Text = "0"
                FrameStep(j).Visible = True
                ' Every leveling axis resets the shared StepVal to 10, so all step boxes start
                ' equal.
                StepVal = 10
                TextStep(j).Text = StepVal

                If Check_2Acc = False Then Exit Sub

                If AxisControll(j).SetSpeed(StepVal, 1, 1, 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                    If Langage = True Then
                        MsgBox("ステップ数設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1016, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If

                    Acc_Flg = False
                    LabelErr.Visible = True

                    For i = 0 To 3
                        FrameAxis(i).Enabled = False
                    Next
                    Mnu_Dsp.Enabled = False

                    Exit Sub

                End If

                Acc_Flg = False

                ' When LsLev is True for this axis, the open/close selection cannot be used.
                If EnvController.LsLev(CtlNum, j + 1) = True Then
                    FrameOpenClose(j).Enabled = False
                    OptionOpen(j).Enabled = False
                    OptionClose(j).Enabled = False
                Else
                    FrameOpenClose(j).Enabled = True
                    OptionOpen(j).Enabled = True
                    OptionClose(j).Enabled = True

                End If

            End If

            ' Each axis starts jogging in the positive direction, matching JOGpOption. MovePulse
            ' takes the pulse box text through implicit conversion.
            JogDir(j) = True
            MovePulse(j) = TextPulse(j).Text

        Next

        Load_Flg = False
        Acc_Flg = False

        ' Runs after all axes are configured and the flags are cleared.
        Call SetmFRValue()

        If Langage = True Then
            ' The character set change is applied only when Langage is True, after all captions
            ' are in place.
            Call Set_Fontvalue()
        End If

        Me.Show()

    End Sub

	''' <summary>
	''' Jogs the clicked axis in the direction kept in JogDir.
	''' </summary>
	Private Sub JOGButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles JOGButton.Click
		Dim Index As Short = JOGButton.GetIndex(eventSender)

		If Check_2Acc = False Then Exit Sub

		' The relative-move buttons are disabled for the duration of JogDrive and enabled again
		' whether or not it succeeds.
		Call SetmFREnabled(False)

		If AxisControll(Index).JogDrive(JogDir(Index)) = False Then
			If Langage = True Then
				MsgBox("JOGエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1018, MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
		End If

		Acc_Flg = False
		Call SetmFREnabled(True)

	End Sub

    Private Sub JOGnOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles JOGnOption.CheckedChanged
        ' Checking one radio button unchecks its partner, which raises this event too. The Checked
        ' test lets only the newly selected option set JogDir.
        If eventSender.Checked Then
            Dim Index As Short = JOGnOption.GetIndex(eventSender)

            JogDir(Index) = False
        End If

    End Sub

    Private Sub JOGpOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles JOGpOption.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = JOGpOption.GetIndex(eventSender)

            JogDir(Index) = True
        End If

    End Sub

    Private Sub mFFButton_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles mFFButton.MouseDown
        ' Integer division maps MouseButtons to VB6 codes: Left (&H100000) gives 1, Right gives 2,
        ' Middle gives 4. In the same way, Shift, Control and Alt give 1, 2 and 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim Index As Short = mFFButton.GetIndex(eventSender)

        Dim Mp As Double

        ' Press-and-hold relative move: MouseDown starts a move of Mp, and MouseUp sets
        ' Move_Stop_Flg.
        If Check_2Acc = False Then Exit Sub

        'JOG以外
        If Check_OPT_Dev(Mark_Type) = False Then
            ' For devices where Check_OPT_Dev is False, the configured step is used as it stands.
            Mp = mFRValue(Index)
        Else
            ' A negative CurrentPosition keeps the plain step. Otherwise the step is reduced by
            ' the current position, so a value of 100 at position 30 moves by 70.
            If AxisControll(Index).CurrentPosition < 0 Then
                Mp = mFRValue(Index)
            Else
                'X,Y軸で原点リターンしている場合
                Mp = mFRValue(Index) - AxisControll(Index).CurrentPosition
            End If

        End If

        ' Clears the flag that MouseUp sets, so a flag left True by the previous release does not
        ' carry into this move.
        AxisControll(Index).Move_Stop_Flg = False

        If (AxisControll(Index).Move(Mp)) = False Then
            If Langage = True Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        Acc_Flg = False


    End Sub

    Private Sub mFFButton_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles mFFButton.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim Index As Short = mFFButton.GetIndex(eventSender)

        ' The release only raises the flag; it sends no separate stop command here.
        AxisControll(Index).Move_Stop_Flg = True

    End Sub

End Class
