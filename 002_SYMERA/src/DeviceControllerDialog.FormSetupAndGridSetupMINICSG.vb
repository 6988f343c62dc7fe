' Sets up the controller settings dialog from the value of MarkType: the window caption, the
' English labels used when Langage is False, which option combo boxes and frames are enabled and
' preselected, and which parameter grid is shown and how it is laid out. The Ready routines copy
' the form's stored settings (AnsMode, Trigger, IOsign, IOmode, MSHosei, Hokan) into the controls.
' Each True/False setting maps to combo index 0 for True and index 1 for False. SetGridType must
' run before ReadyFGrid, because ReadyFGrid picks the grid builder from the d_GridType value that
' SetGridType leaves behind. Two KeyPress handlers limit the numeric text boxes to the keys they
' accept.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナ生成コード "

#End Region

	'フリーズパネルのカラー設定
	'グリッド表示タイプ変数
    '直前のコンボボックス番号

	Private Sub TextCmdTimeOut_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TextCmdTimeOut.KeyPress
		' Only backspace (8) and the digits '0' to '9' (48 to 57) get through. Any other key is
		' turned into code 0, so typing "a" (97) becomes 0.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Select Case KeyAscii
			Case 8
				'バックスペースキー
			Case 48 To 57
				'0～9キー
			Case Else
				KeyAscii = 0
		End Select
		' Rejected keys are rewritten to Chr(0) and also marked Handled, so the text box inserts
		' nothing for them.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub TxtMSHosei_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtMSHosei.KeyPress
		' This filter works like the timeout filter but also accepts '.' (46), so a decimal value
		' such as 1.5 can be typed. Every other key is swallowed through KeyAscii = 0 and Handled.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Select Case KeyAscii
			Case 8
				'バックスペースキー
			Case 48 To 57, 46
				'0～9キー "."キー
			Case Else
				KeyAscii = 0
		End Select
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	'*********************************
	'*　フォームキャプション作成処理　*
	'*********************************
	Private Sub ReadyFormCaption()
		' Picks the model name for the caption from MarkType. The codes are not in order (24 sits
		' between 7 and 9). A code that matches no Case leaves the current Text as it is, but the
		' suffix below is still added to it.
		Select Case Me.MarkType
			Case 1
				Me.Text = "CSG-522R"
			Case 2
				Me.Text = "CSG-532R"
			Case 3
				Me.Text = "SHOT-602/GSC-02/CSG-602R"
			Case 4
				Me.Text = "MINI-5D"
			Case 5
				Me.Text = "SHOT/MARK-102"
			Case 6
				Me.Text = "SHOT/MARK-202"
			Case 7
				Me.Text = "SHOT/MARK-202AM"
			Case 24
				Me.Text = "MARK-204"
			Case 9
				Me.Text = "MARK-204AM"
			Case 10
				Me.Text = "SHOT/MARK-204MS"
			Case 11
				Me.Text = "MARK-204AMMS"
			Case 12
				Me.Text = "MARK-503"
				'2006/11/06 追加ここから'============================
			Case 13
                Me.Text = "MARK-501"
			Case 14
                Me.Text = "MARK-502"
                '------------------------------------------------------
			Case 15
				Me.Text = "PAT-001/GSC-01"
			Case 50
				Me.Text = "OMEC-2BF"
			Case 51
				Me.Text = "OMEC-2BG"
			Case 52
				Me.Text = "OMEC-4BF"
			Case 53
				Me.Text = "OMEC-4BG"
			Case 31
				Me.Text = "FINE-501"
			Case 32
				Me.Text = "FINE-502"
			Case 33
				Me.Text = "FINE-503"
            Case 34
                Me.Text = "FINE-01/01Gamma"
            Case 60
                Me.Text = "SHOT-302GS"
            Case 61
                Me.Text = "SHOT-304GS"
            Case 62
                Me.Text = "BS-302GS(0.01)"
            Case 63
                Me.Text = "BS-302GS(0.02)"
            Case 64
                Me.Text = "BS-302GS(0.05)"
            Case 65
                Me.Text = "BS-302GS(0.1)"
            Case 66
                Me.Text = "BS-304GS(0.01)"
            Case 67
                Me.Text = "BS-304GS(0.02)"
            Case 68
                Me.Text = "BS-304GS(0.05)"
            Case 69
                Me.Text = "BS-304GS(0.1)"
            Case 70
                Me.Text = "PKA-ID-02"
            Case 71
                Me.Text = "SHOT-702"
            Case 72
                Me.Text = "GIP-101"

		End Select

        ' Langage True means the Japanese UI, which gets a fixed Japanese suffix. Otherwise the
        ' suffix comes from the resource string.
        If Langage Then
            Me.Text = Me.Text & "の動作設定"
        Else
            Me.Text = Me.Text & " " & My.Resources.str538
        End If

		'2008/03/01 追加ここから'============================
		If Not Langage Then
			FrameTrigger.Text = My.Resources.str526
			SetItemString(CmbTrigger, 0, My.Resources.str527)
			SetItemString(CmbTrigger, 1, My.Resources.str528)

			FrameIOSign.Text = My.Resources.str529
			FrameIOMode.Text = My.Resources.str531
			SetItemString(CmbIOMode, 0, My.Resources.str532)
			SetItemString(CmbIOMode, 1, My.Resources.str533)
			Frame1.Text = My.Resources.str534
			Frame2.Text = My.Resources.str535
			FrameAnsMode.Text = My.Resources.str536
			FrameMSHosei.Text = My.Resources.str537
			FrameInterval.Text = My.Resources.str136
			OKButton.Text = My.Resources.str142
			CancelButton_Renamed.Text = My.Resources.str144

			FrameGraphic.Text = My.Resources.str597
			_OptAxisCtlType_0.Text = My.Resources.str598
			_OptAxisCtlType_1.Text = My.Resources.str599
			CmdGraphicSet.Text = My.Resources.str600

		End If
		'----------------------------------------------------
	End Sub

	'************************************
	'*　コンボボックスAnsMode作成処理　 *
	'************************************
	Private Sub ReadyCmbAnsMode()
		' Groups the models into those with no answer mode, where the list is emptied and
		' disabled, and those with a two-choice mode. A MarkType outside every Case leaves the
		' combo exactly as it was.
		Select Case Me.MarkType
			Case 1, 2, 3, 4, 15, 62, 70, 72
                CmbAnsMode.Items.Clear()
                CmbAnsMode.Enabled = False
                FrameAnsMode.Enabled = False
			Case 50, 51, 52, 53
                CmbAnsMode.Items.Clear()
                CmbAnsMode.Enabled = False
                FrameAnsMode.Enabled = False
            Case 63, 64, 65, 66, 67, 68, 69
                CmbAnsMode.Items.Clear()
                CmbAnsMode.Enabled = False
                FrameAnsMode.Enabled = False
			Case 5
				CmbAnsMode.Items.Clear()
				CmbAnsMode.Items.Add("Mark-102")
				CmbAnsMode.Items.Add("MINI-5P")
				CmbAnsMode.Enabled = True
				FrameAnsMode.Enabled = True
				' Only model 5 records the starting index in d_NowCmbAnsMode. For example, AnsMode
				' False stores 1, the same index that is selected just below.
				If AnsMode = True Then
					d_NowCmbAnsMode = 0
				Else
					d_NowCmbAnsMode = 1
				End If
				If AnsMode = True Then
					CmbAnsMode.SelectedIndex = 0
				Else
					CmbAnsMode.SelectedIndex = 1
				End If
			' The Case list continues on the next line (31, 32, 33, 71, 60, 61). For these models
			' "MAIN" is index 0 and stands for AnsMode True.
			Case 6, 7, 24, 9, 10, 11, 12, 13, 14, 34, _
				31, 32, 33, 71, 60, 61
				CmbAnsMode.Items.Clear()
				CmbAnsMode.Items.Add("MAIN")
				CmbAnsMode.Items.Add("SUB")
				CmbAnsMode.Enabled = True
				FrameAnsMode.Enabled = True
				If AnsMode = True Then
					CmbAnsMode.SelectedIndex = 0
				Else
					CmbAnsMode.SelectedIndex = 1
				End If
		End Select
	End Sub

	'*****************************************************
	'*　コンボボックストリガー、IOモード、IO入力極性作成　*
	'*****************************************************
	Private Sub ReadyCmbTriggerIO()
		Dim i As Short = 0

		' Rebuilds the IO sign list on each call, so the list always holds 16 entries.
		CmbIOSign.Items.Clear()

		If Langage Then
			CmbIOSign.Items.Add("0(しない)")
		Else
			CmbIOSign.Items.Add(My.Resources.str530)
		End If
		' Items 1 to 15 are the numbers themselves after the "0 (none)" entry at index 0. This is
		' what lets IOsign be used directly as the index: IOsign 7 selects the item "7". IOsign
		' must therefore be in the range 0 to 15, or setting SelectedIndex throws.
		For i = 1 To 15
			CmbIOSign.Items.Add(CStr(i))
		Next i

		Select Case Me.MarkType
			' These models support all three settings: trigger, IO sign and IO mode.
			Case 6, 7, 24, 9, 10, 11, 60, 61
				CmbTrigger.Enabled = True
				CmbIOSign.Enabled = True
				CmbIOMode.Enabled = True
				FrameTrigger.Enabled = True
				FrameIOSign.Enabled = True
				FrameIOMode.Enabled = True

				If Trigger = True Then
					CmbTrigger.SelectedIndex = 0
				Else
					CmbTrigger.SelectedIndex = 1
				End If

				CmbIOSign.SelectedIndex = IOsign
				If IOmode = True Then
					CmbIOMode.SelectedIndex = 0
				Else
					CmbIOMode.SelectedIndex = 1
				End If

			' These models have the IO input settings but no trigger, so the trigger combo is
			' disabled and left without a selection.
			Case 15, _
				 62, 63, 64, 65, _
				 66, 67, 68, 69, 71

				CmbTrigger.Enabled = False
				CmbIOSign.Enabled = True
				CmbIOMode.Enabled = True
				FrameTrigger.Enabled = False
				FrameIOSign.Enabled = True
				FrameIOMode.Enabled = True
				CmbIOSign.SelectedIndex = IOsign

				If IOmode = True Then
					CmbIOMode.SelectedIndex = 0
				Else
					CmbIOMode.SelectedIndex = 1
				End If

			' Model 72 disables everything, the same as Case Else.
			Case 72
				CmbTrigger.Enabled = False
				CmbIOSign.Enabled = False
				CmbIOMode.Enabled = False
				FrameTrigger.Enabled = False
				FrameIOSign.Enabled = False
				FrameIOMode.Enabled = False

			Case Else
				CmbTrigger.Enabled = False
				CmbIOSign.Enabled = False
				CmbIOMode.Enabled = False
				FrameTrigger.Enabled = False
				FrameIOSign.Enabled = False
				FrameIOMode.Enabled = False
		End Select

	End Sub

	'* *****************
	'*　Ｚ軸補正          *
	'******************
	Private Sub ReadyMSHosei()
		' The text box is filled from MSHosei even for models where the frame is hidden below, so
		' the stored value stays in the control either way.
		TxtMSHosei.Text = CStr(MSHosei)

		Select Case Me.MarkType
			' Only models 10, 11, 60 and 61 show the Z-axis correction frame.
			Case 10, 11, 60, 61
				FrameMSHosei.Visible = True
			Case Else
				FrameMSHosei.Visible = False
		End Select
	End Sub

	'************************************
	'*　コンボボックス保管作成処理　　　*
	'************************************
	Private Sub ReadyCmbHokan()
		' In the non-Japanese UI the item list is replaced with "Enable" and "Disable" in that
		' order, which matches the rule that index 0 means Hokan True. The Japanese UI keeps the
		' items it already has.
		If Not Langage Then
			FrameHokan.Text = "Move simultaneously"
			' FontChangeSize is given size 8 for the frame and for the graphic settings button.
			FrameHokan.Font = FontChangeSize(FrameHokan.Font, 8)
			CmdGraphicSet.Font = FontChangeSize(CmdGraphicSet.Font, 8)
			CmbHokan.Items.Clear()
			CmbHokan.Items.Add("Enable")
			CmbHokan.Items.Add("Disable")
		End If


		Select Case Me.MarkType
			' These models cannot use simultaneous movement, so the combo is disabled and no item
			' is selected.
			Case 15, 13, 31, 34, 72
				CmbHokan.Enabled = False
				FrameHokan.Enabled = False
			Case Else
				CmbHokan.Enabled = True
				FrameHokan.Enabled = True
				If Hokan = True Then
					CmbHokan.SelectedIndex = 0
				Else
					CmbHokan.SelectedIndex = 1
				End If
		End Select
	End Sub


	''' <summary>
	''' Turns MarkType into a grid layout number that ReadyFGrid uses. Model 5 depends on AnsMode:
	''' True gives 3, and False gives 6, which ReadyFGrid builds with the same CSG grid as models 1
	''' to 3. A MarkType that matches nothing leaves d_GridType at its previous value.
	''' </summary>
	Private Sub SetGridType()
		Select Case Me.MarkType
			Case 4
				d_GridType = 1
			Case 1, 2, 3
				d_GridType = 2
			Case 5
				If AnsMode = True Then
					d_GridType = 3
				Else
					d_GridType = 6
				End If
			Case 6, 7, 9, 24, 62, 63, _
				 64, 65, 66, 67, _
				 68, 69, 71
				d_GridType = 4
			Case 10, 11, 12, 13, 14, 31, 32, 33, 34, 60, 61
				d_GridType = 5
			Case 15, 72
				d_GridType = 7
			Case 50, 51, 52, 53
				d_GridType = 8
			Case 70
				d_GridType = 9
		End Select
	End Sub

	Private Sub ReadyFGrid()
		' Several layout numbers share a builder: 2 and 6 both use the CSG grid, and 4 and 7 both
		' use the 2XX grid. A d_GridType outside 1 to 9 builds no grid.
		Select Case d_GridType
			Case 1
				ReadyFGridMINI()
			Case 2, 6
				ReadyFGridCSG()
			Case 3
				ReadyFGrid102()
            Case 4, 7
				ReadyFGrid2XX()
			Case 5
				ReadyFGridMS()
			Case 8
				ReadyFGridOMEC()
			Case 9
				ReadyFGridPKA()
		End Select
	End Sub

#Region "MINI-5D"
	'********************
	'*　FGridMINIの準備 *
	'********************
	Private Sub ReadyFGridMINI()
		Dim RowIdx As Short
		Dim ColumIdx As Short

		' Hides the other grids so that only this one shows in the shared area at (3, 3).
		FGridMINI.Visible = True
		FGridCSG.Visible = False
		FGrid102.Visible = False
		FGrid2XX.Visible = False
		FGridMS.Visible = False
		FGridOMEC.Visible = False

		With Me.FGridMINI

			' Clears the cells using the grid's current size, before RowCount and ColumnCount are
			' reset below.
			For RowIdx = 0 To .RowCount - 1
				For ColumIdx = 0 To .ColumnCount - 1
					.Item(ColumIdx, RowIdx).Value = ""
				Next
			Next

			'位置とサイズ
			.Location = New Point(3, 3)
			.Size = New Size(379, 345)
			' The grid has four columns: column 0 is the group label, column 1 the parameter name,
			' and columns 2 and 3 one axis each. It has 14 rows: row 0 for the headers and rows 1
			' to 13 for parameters.
			.ColumnCount = 4
			.RowCount = 14

			'縦軸と横軸の幅
			.Columns(0).Width = 50
			.Columns(1).Width = 110
			For ColumIdx = 2 To .ColumnCount - 1
				.Columns(ColumIdx).Width = 100
			Next

			'行の高さ
			For RowIdx = 0 To .RowCount - 1
				.Rows(RowIdx).Height = 20
			Next

			'罫線，スクロールバー，行，列ヘッダなどの設定
			.RowHeadersVisible = False
			.ColumnHeadersVisible = False
			.AllowUserToAddRows = False
			.AllowUserToDeleteRows = False
			.AllowUserToOrderColumns = False
			.AllowUserToResizeRows = False
			.AllowUserToResizeColumns = False
			.MultiSelect = False

			'ヘッダーの設定
			If Langage Then
				' Item takes the column first, so these lines write the group labels into column 0
				' at rows 0, 2, 6 and 11. The loops assign BorderBottomNone cell objects to the
				' other rows in each group (1 to 3, 5 to 7 and 9 to 12).
				.Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
				'0列目のセルをマージ表示
				For ColumIdx = 1 To 3
					FGridMINI.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 2).Value = "固有"
				For ColumIdx = 5 To 7
					FGridMINI.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 6).Value = "操作用"
				For ColumIdx = 9 To 12
					FGridMINI.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 11).Value = "計測用"
			Else
				.Item(0, 0).Value = My.Resources.str539
				For ColumIdx = 1 To 3
					FGridMINI.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 2).Value = My.Resources.str540
				For ColumIdx = 5 To 7
					FGridMINI.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 6).Value = My.Resources.str541
				For ColumIdx = 9 To 12
					FGridMINI.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 11).Value = My.Resources.str542
			End If

			'背景色の設定
			For RowIdx = 0 To 1
				' Here the first index is again the column, so columns 0 and 1 are colored by
				' group: rows 1 to 4 KOYUU_COL, rows 5 to 8 SOUSA_COL and rows 9 to 13
				' KEISOKU_COL.
				For ColumIdx = 1 To 4
					.Item(RowIdx, ColumIdx).Style.BackColor = KOYUU_COL
				Next
				For ColumIdx = 5 To 8
					.Item(RowIdx, ColumIdx).Style.BackColor = SOUSA_COL
				Next
				For ColumIdx = 9 To 13
					.Item(RowIdx, ColumIdx).Style.BackColor = KEISOKU_COL
				Next
			Next

			'縦軸と，横軸の設定
			If Langage Then
				' Row 0 gets the axis headings. Column 2 becomes axis 1 and column 3 becomes axis
				' 2, because the number is ColumIdx - 1.
				For ColumIdx = 2 To .ColumnCount - 1
					.Item(ColumIdx, 0).Value = "第" & CStr(ColumIdx - 1) & "軸"
				Next
				' Column 1, rows 0 to 13, holds the parameter names. In order they are: axis,
				' stage connection, axis name, travel per pulse, unit, drive speeds 1 to 4, move
				' speed, pitch, distance, order and return after move.
				.Item(1, 0).Value = "軸"
				.Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
				.Item(1, 2).Value = "軸名称"
				.Item(1, 3).Value = "1ﾊﾟﾙｽ移動量(μｍ)"
				.Item(1, 4).Value = "単位"
				.Item(1, 5).Value = "駆動速度1"
				.Item(1, 6).Value = "駆動速度2"
				.Item(1, 7).Value = "駆動速度3"
				.Item(1, 8).Value = "駆動速度4"
				.Item(1, 9).Value = "移動速度"
				.Item(1, 10).Value = "移動ﾋﾟｯﾁ"
				.Item(1, 11).Value = "移動距離"
				.Item(1, 12).Value = "順番"
				.Item(1, 13).Value = "移動後の復帰"

			Else
				For ColumIdx = 2 To .ColumnCount - 1
					.Item(ColumIdx, 0).Value = My.Resources.str560 & CStr(ColumIdx - 1)
				Next
				.Item(1, 0).Value = My.Resources.str543
				.Item(1, 1).Value = My.Resources.str544
				.Item(1, 2).Value = My.Resources.str545
				.Item(1, 3).Value = My.Resources.str546
				.Item(1, 4).Value = My.Resources.str547
				' Drive speeds 1 to 4 reuse one resource string with a digit added to it. Row 9
				' uses the same string alone, the one row 495 builds without a digit.
				.Item(1, 5).Value = My.Resources.str562 & "1"
				.Item(1, 6).Value = My.Resources.str562 & "2"
				.Item(1, 7).Value = My.Resources.str562 & "3"
				.Item(1, 8).Value = My.Resources.str562 & "4"
				.Item(1, 9).Value = My.Resources.str562
				.Item(1, 10).Value = My.Resources.str556
				.Item(1, 11).Value = My.Resources.str557
				.Item(1, 12).Value = My.Resources.str558
				.Item(1, 13).Value = My.Resources.str559
			End If

			' Makes the header row and the two label columns read-only, so only the axis cells in
			' columns 2 and 3, rows 1 to 13, can be edited.
			.Rows(0).ReadOnly = True
			.Columns(0).ReadOnly = True
			.Columns(1).ReadOnly = True

		End With
	End Sub
#End Region

#Region "CSG-5XXR共通"
	'*******************
	'*　FGridCSGの準備 *
	'*******************
	Private Sub ReadyFGridCSG()
		Dim RowIdx As Short
		Dim ColumIdx As Short

		' Shows only the CSG grid. Layout numbers 2 and 6 both come here.
		FGridMINI.Visible = False
		FGridCSG.Visible = True
		FGrid102.Visible = False
		FGrid2XX.Visible = False
		FGridMS.Visible = False
		FGridOMEC.Visible = False

		With Me.FGridCSG

			For RowIdx = 0 To .RowCount - 1
				For ColumIdx = 0 To .ColumnCount - 1
					.Item(ColumIdx, RowIdx).Value = ""
				Next
			Next

			'位置とサイズ
			.Location = New Point(3, 3)
			.Size = New Size(379, 345)
			' The grid has the same four columns as the MINI grid but 19 rows, to make room for
			' the extra CSG parameters.
			.ColumnCount = 4
			.RowCount = 19

			'縦軸と横軸の幅
			.Columns(0).Width = 50
			.Columns(1).Width = 110
			For ColumIdx = 2 To .ColumnCount - 1
				.Columns(ColumIdx).Width = 100
			Next

			'行の高さ
			For RowIdx = 0 To .RowCount - 1
				.Rows(RowIdx).Height = 20
			Next

			'罫線，スクロールバー，行，列ヘッダなどの設定
			.RowHeadersVisible = False
			.ColumnHeadersVisible = False
			.AllowUserToAddRows = False
			.AllowUserToDeleteRows = False
			.AllowUserToOrderColumns = False
			.AllowUserToResizeRows = False
			.AllowUserToResizeColumns = False
			.MultiSelect = False

			'ヘッダーの設定
			If Langage Then
				' The group labels sit in column 0 at rows 0, 3, 7 and 12. The groups cover rows 1
				' to 5, 6 to 9 and 10 to 17.
				.Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
				'0列目のセルをマージ表示
				For ColumIdx = 1 To 5
					FGridCSG.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 3).Value = "固有"
				For ColumIdx = 6 To 9
					FGridCSG.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 7).Value = "操作用"
				For ColumIdx = 10 To 17
					FGridCSG.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 12).Value = "計測用"

			Else
				.Item(0, 0).Value = My.Resources.str539
				For ColumIdx = 1 To 5
					FGridCSG.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 3).Value = My.Resources.str540
				For ColumIdx = 6 To 9
					FGridCSG.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 7).Value = My.Resources.str541
				For ColumIdx = 10 To 17
					FGridCSG.Item(0, ColumIdx) = New BorderBottomNone
				Next
				.Item(0, 12).Value = My.Resources.str542
			End If

			'背景色の設定
			For RowIdx = 0 To 1
				' Colors columns 0 and 1 by group: rows 1 to 5 fixed, rows 6 to 9 operation and
				' rows 10 to 17 measurement.
				For ColumIdx = 1 To 5
					.Item(RowIdx, ColumIdx).Style.BackColor = KOYUU_COL
				Next
				For ColumIdx = 6 To 9
					.Item(RowIdx, ColumIdx).Style.BackColor = SOUSA_COL
				Next
				For ColumIdx = 10 To 17
					.Item(RowIdx, ColumIdx).Style.BackColor = KEISOKU_COL
				Next
			Next

			'縦軸と，横軸の設定
			If Langage Then
				For ColumIdx = 2 To .ColumnCount - 1
					.Item(ColumIdx, 0).Value = "第" & CStr(ColumIdx - 1) & "軸"
				Next
				.Item(1, 0).Value = "軸"
				.Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
				.Item(1, 2).Value = "軸名称"
				.Item(1, 3).Value = "1ﾊﾟﾙｽ移動量"
				.Item(1, 4).Value = "単位"
				' Unlike the MINI grid, this one adds a mechanical origin row and per-range speed,
				' min/max speed, acceleration time and range rows. Because of these, pitch,
				' distance, order and return move down to rows 14 to 17.
				.Item(1, 5).Value = "機械原点"
				.Item(1, 6).Value = "駆動速度1(ﾚﾝｼﾞSFR)"
				.Item(1, 7).Value = "駆動速度2(ﾚﾝｼﾞSFR)"
				.Item(1, 8).Value = "駆動速度3(ﾚﾝｼﾞSFR)"
				.Item(1, 9).Value = "駆動速度4(ﾚﾝｼﾞSFR)"
				.Item(1, 10).Value = "最小速度"
				.Item(1, 11).Value = "最大速度"
				.Item(1, 12).Value = "加速時間"
				.Item(1, 13).Value = "ﾚﾝｼﾞ"
				.Item(1, 14).Value = "移動ﾋﾟｯﾁ"
				.Item(1, 15).Value = "移動距離"
				.Item(1, 16).Value = "順番"
				.Item(1, 17).Value = "移動後の復帰"

			Else
				For ColumIdx = 2 To .ColumnCount - 1
					.Item(ColumIdx, 0).Value = My.Resources.str560 & CStr(ColumIdx - 1)
				Next
				.Item(1, 0).Value = My.Resources.str543
				.Item(1, 1).Value = My.Resources.str544
				.Item(1, 2).Value = My.Resources.str545
				.Item(1, 3).Value = My.Resources.str546
				.Item(1, 4).Value = My.Resources.str547
				.Item(1, 5).Value = My.Resources.str548
				.Item(1, 6).Value = My.Resources.str549
				.Item(1, 7).Value = My.Resources.str550
				.Item(1, 8).Value = My.Resources.str551
				.Item(1, 9).Value = My.Resources.str552
				.Item(1, 10).Value = My.Resources.str553
				.Item(1, 11).Value = My.Resources.str554
				.Item(1, 12).Value = My.Resources.str555
				.Item(1, 13).Value = My.Resources.str561
				.Item(1, 14).Value = My.Resources.str556
				.Item(1, 15).Value = My.Resources.str557
				.Item(1, 16).Value = My.Resources.str558
				.Item(1, 17).Value = My.Resources.str559
			End If

			' The same read-only rule as the MINI grid: only the axis columns can be edited.
			.Rows(0).ReadOnly = True
			.Columns(0).ReadOnly = True
			.Columns(1).ReadOnly = True

		End With
	End Sub
#End Region

End Class
