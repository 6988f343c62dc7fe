' Partial form class for the device controller dialog. The Load handler fills the controls from
' shared settings and from the graphic-axis settings for the current environment (EnvNum). The OK
' handler first validates and then stores the grid of the active device type, selected by
' d_GridType, before writing the interval, the recording mode and the axis-control type. d_Answer
' starts False on load and becomes True only at the end of a fully successful OK, just before the
' form closes. The graphic button hands the grid's per-axis columns and the GraphicAxisCtl values
' for EnvNum to a modal settings form, and copies the values back only if that form reports Answer
' = True.
Option Strict Off
Option Explicit On
Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form
	
	'装置コントローラのコマンド関連設定
	
	'UPGRADE_NOTE: Color は Visual Basic 6.0 に含まれない型を定義します。 このコードを正常に実行するには、ユーザーのコードの Color を定義に置き換えてください:
	'UPGRADE_NOTE: Color は Visual Basic 6.0 に含まれない型を定義します。 このコードを正常に実行するには、ユーザーのコードの Color を定義に置き換えてください:
	'UPGRADE_NOTE: Color は Visual Basic 6.0 に含まれない型を定義します。 このコードを正常に実行するには、ユーザーのコードの Color を定義に置き換えてください:
	
	Private Sub CmdGraphicSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGraphicSet.Click
		' In VB.NET both i and ID are Short here; i walks grid columns or the three axis slots,
		' and ID is the axis index derived from the column.
		Dim i, ID As Short
		Dim frmGrAxisSet As Object
		' Declared As Object, so with Option Strict Off every member used below (Axis, Connect,
		' Answer, ...) is resolved by late binding at run time. A name that does not exist fails
		' only when that line runs. A fresh form is built on each click, so no state carries over
		' between clicks.
		frmGrAxisSet = New GraphicAxisCtlSettingsForm
		' Three slots (0 to 2) are copied for the current environment EnvNum. The same three are
		' written back after the dialog closes, so both loops must keep the same bounds.
		For i = 0 To 2
			frmGrAxisSet.Axis(i) = GraphicAxisCtl.Axis(EnvNum, i)
			frmGrAxisSet.Area(i) = GraphicAxisCtl.Area(EnvNum, i)
			frmGrAxisSet.AxisDir(i) = GraphicAxisCtl.AxisDir(EnvNum, i)
		Next i
		frmGrAxisSet.Grid = GraphicAxisCtl.Grid(EnvNum)
		frmGrAxisSet.GridInterval = GraphicAxisCtl.GridInterval(EnvNum)
		frmGrAxisSet.Snap = GraphicAxisCtl.Snap(EnvNum)
		frmGrAxisSet.MemoryNum = GraphicAxisCtl.MemoryNum(EnvNum)
		frmGrAxisSet.GridColor = GraphicAxisCtl.GridColor(EnvNum)
		frmGrAxisSet.GridJikuColor = GraphicAxisCtl.GridJikuColor(EnvNum)
		frmGrAxisSet.AreaBackColor = GraphicAxisCtl.AreaBackColor(EnvNum)
		
		
		' Picks the grid that matches the device type and copies one axis per grid column. If
		' d_GridType matches none of these cases, Connect, AxisName and unit are never set on the
		' settings form.
		Select Case d_GridType
			Case 1
				'UPGRADE_WARNING: オブジェクト FGridMINI.Rows の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				With FGridMINI
					' Column 0 and column 1 are skipped; each later column is one axis, numbered
					' from 1. For example, with ColumnCount = 5, columns 2, 3 and 4 become axes 1,
					' 2 and 3. If ColumnCount is 2 or less, the loop does not run.
					For i = 2 To .ColumnCount - 1
						ID = i - 1
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
							' An axis counts as connected when the cell at (i, 1) equals either
							' the literal "使用する" or resource str564. Any other value, including an
							' empty cell, gives False.
							frmGrAxisSet.Connect(ID) = True
						Else
							frmGrAxisSet.Connect(ID) = False
						End If
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.AxisName(ID) = .Item(i, 2).Value
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.unit(ID) = .Item(i, 4).Value
					Next i
				End With
			' Types 2 and 6 both read FGridCSG.
			Case 2, 6
				'UPGRADE_WARNING: オブジェクト FGridCSG.Rows の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				With FGridCSG
					For i = 2 To .ColumnCount - 1
						ID = i - 1
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
							frmGrAxisSet.Connect(ID) = True
						Else
							frmGrAxisSet.Connect(ID) = False
						End If
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.AxisName(ID) = .Item(i, 2).Value
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.unit(ID) = .Item(i, 4).Value
					Next i
				End With
			Case 3
				'UPGRADE_WARNING: オブジェクト FGrid102.Rows の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				With FGrid102
					For i = 2 To .ColumnCount - 1
						ID = i - 1
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
							frmGrAxisSet.Connect(ID) = True
						Else
							frmGrAxisSet.Connect(ID) = False
						End If
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.AxisName(ID) = .Item(i, 2).Value
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.unit(ID) = .Item(i, 4).Value
					Next i
				End With
			Case 4
				'UPGRADE_WARNING: オブジェクト FGrid2XX.Rows の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				With FGrid2XX
					For i = 2 To .ColumnCount - 1
						ID = i - 1
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
							frmGrAxisSet.Connect(ID) = True
						Else
							frmGrAxisSet.Connect(ID) = False
						End If
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.AxisName(ID) = .Item(i, 2).Value
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.unit(ID) = .Item(i, 4).Value
					Next i
				End With
			' For type 5 the unit is read from cell (i, 5). Every other case reads it from cell
			' (i, 4).
			Case 5
				'UPGRADE_WARNING: オブジェクト FGridMS.Rows の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				With FGridMS
					For i = 2 To .ColumnCount - 1
						ID = i - 1
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
							frmGrAxisSet.Connect(ID) = True
						Else
							frmGrAxisSet.Connect(ID) = False
						End If
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.AxisName(ID) = .Item(i, 2).Value
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.unit(ID) = .Item(i, 5).Value
					Next i
				End With
			' Type 7 reads FGrid2XX, the same grid that type 4 uses.
			Case 7
				'UPGRADE_WARNING: オブジェクト FGrid2XX.Rows の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				With FGrid2XX
					For i = 2 To .ColumnCount - 1
						ID = i - 1
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
							frmGrAxisSet.Connect(ID) = True
						Else
							frmGrAxisSet.Connect(ID) = False
						End If
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.AxisName(ID) = .Item(i, 2).Value
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.unit(ID) = .Item(i, 4).Value
					Next i
				End With
			Case 8
				'UPGRADE_WARNING: オブジェクト FGridOMEC.Rows の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				With FGridOMEC
					For i = 2 To .ColumnCount - 1
						ID = i - 1
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
							frmGrAxisSet.Connect(ID) = True
						Else
							frmGrAxisSet.Connect(ID) = False
						End If
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.AxisName(ID) = .Item(i, 2).Value
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.unit(ID) = .Item(i, 4).Value
					Next i
				End With
			Case 9
				'UPGRADE_WARNING: オブジェクト FGridPKA.Rows の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				With FGridPKA
					For i = 2 To .ColumnCount - 1
						ID = i - 1
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
							frmGrAxisSet.Connect(ID) = True
						Else
							frmGrAxisSet.Connect(ID) = False
						End If
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.AxisName(ID) = .Item(i, 2).Value
						'UPGRADE_WARNING: オブジェクト .Rows().Value の既定のプロパティを解決できませんでした。 詳細についてはクリックしてください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						frmGrAxisSet.unit(ID) = .Item(i, 4).Value
					Next i
				End With
		End Select
		' ShowDialog is modal, so execution resumes only after the settings form closes. The
		' copy-back below runs only if that form set Answer to True; otherwise GraphicAxisCtl is
		' left unchanged.
		frmGrAxisSet.ShowDialog()
		If frmGrAxisSet.Answer = True Then
			For i = 0 To 2
				GraphicAxisCtl.Axis(EnvNum, i) = frmGrAxisSet.Axis(i)
				GraphicAxisCtl.Area(EnvNum, i) = frmGrAxisSet.Area(i)
				GraphicAxisCtl.AxisDir(EnvNum, i) = frmGrAxisSet.AxisDir(i)
			Next i
			GraphicAxisCtl.Grid(EnvNum) = frmGrAxisSet.Grid
			GraphicAxisCtl.GridInterval(EnvNum) = frmGrAxisSet.GridInterval
			GraphicAxisCtl.Snap(EnvNum) = frmGrAxisSet.Snap
			GraphicAxisCtl.MemoryNum(EnvNum) = frmGrAxisSet.MemoryNum
			GraphicAxisCtl.GridColor(EnvNum) = frmGrAxisSet.GridColor
			GraphicAxisCtl.GridJikuColor(EnvNum) = frmGrAxisSet.GridJikuColor
			GraphicAxisCtl.AreaBackColor(EnvNum) = frmGrAxisSet.AreaBackColor
		End If
		'UPGRADE_NOTE: オブジェクト frmGrAxisSet を破棄しました。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"' をクリックしてください。
		frmGrAxisSet.Dispose()
		frmGrAxisSet = Nothing
		
	End Sub
	
	Private Sub DeviceControllerDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		'フォーム表記の変更
		KOYUU_COL = System.Drawing.Color.LightYellow
		' These three colours are stored in fields when the form loads, before the grids are
		' defined and displayed.
		SOUSA_COL = System.Drawing.Color.PaleGreen
		KEISOKU_COL = System.Drawing.Color.Lavender
		
		' Cleared on every load, so closing the dialog in any way other than a successful OK
		' leaves d_Answer False for the caller.
		d_Answer = False
		' SetGridType runs before the caption and grid setup calls, which come after it in this
		' order.
		SetGridType()
		
		ReadyFormCaption()
		
		With Me
			'グリッド定義
			ReadyFGrid()
			'グリッド表示
			DispFGrid()
			
			' Each Ready... call fills one combo box or field; the text boxes below show the
			' current shared values converted with CStr.
			ReadyCmbAnsMode()
			ReadyCmbTriggerIO()
			ReadyMSHosei()
			ReadyCmbHokan()
			.TextStopTimeOut.Text = CStr(StopTimeOut)
			.TextCmdTimeOut.Text = CStr(CmdTimeOut)
			
			.TextInterval.Text = CStr(Interval)
			' The interval frame is shown or hidden by Interval_Enable, but TextInterval is filled
			' in either case, and OK parses it either way.
			.FrameInterval.Visible = Interval_Enable
		End With
		
		' AxisCtlType True selects option 1 and False selects option 0. OKButton_Click uses the
		' same mapping, so opening the dialog and pressing OK keeps the stored value.
		If GraphicAxisCtl.AxisCtlType(EnvNum) = True Then
			_OptAxisCtlType_1.Checked = True
		Else
			_OptAxisCtlType_0.Checked = True
		End If
		
		
		' Set_Fontvalue is called only when Langage is True; the same flag picks the Japanese
		' message text in OKButton_Click.
		If Langage = True Then
			Set_Fontvalue()
		End If
		
	End Sub
	
	
	''' <summary>
	''' Every step must pass before the next one runs. The order is per-type check, then
	''' CheckInputAll, then per-type store, then interval and recording mode, then the graphic-axis
	''' check. The Set... calls and the Interval/Hokan writes happen before CheckGraphicAxis, so
	''' they remain stored even if that last check keeps the dialog open.
	''' </summary>
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		'チェック
		Dim OK As Boolean
		
		' OK is a Boolean that starts False. If d_GridType matches no case here, the handler exits
		' at the next check without storing anything.
		Select Case d_GridType
			Case 1
				OK = CheckInputMINI()
			Case 2
				OK = CheckInputCSG()
			Case 6
				' Type 6 is checked with CheckInput5P, but in the store step below it shares
				' SetInputCSG with type 2.
				OK = CheckInput5P()
			Case 3
				OK = CheckInput102()
			Case 4
				' For type 4, Check_Bio_Dev(MarkType) chooses between the two validators, but
				' storing always uses SetInput2XX.
				If Check_Bio_Dev(MarkType) = True Then
					OK = CheckInputBio()
				Else
					OK = CheckInput2XX()
				End If
			Case 5
				OK = CheckInputMS()
			Case 7
				OK = CheckInputPAT()
			Case 8
				OK = CheckInputOMEC()
			Case 9
				OK = CheckInputPKA()
		End Select
		If OK = False Then
			Exit Sub
		End If
		
		If CheckInputAll = False Then
			Exit Sub
		End If
		
		Select Case d_GridType
			Case 1
				OK = SetInputMINI()
			Case 2, 6
				OK = SetInputCSG()
			Case 3
				OK = SetInput102()
			Case 4
				OK = SetInput2XX
			Case 5
				OK = SetInputMS
			Case 7
				OK = SetInputPAT
			Case 8
				OK = SetInputOMEC
			Case 9
				OK = SetInputPKA
		End Select
		If OK = False Then
			Exit Sub
		End If
		
		'インターバル
		Interval = CShort(TextInterval.Text)
		
		
		' Only index 0 sets Hokan True. Any other index, including -1 when nothing is selected,
		' sets it False.
		If CmbHokan.SelectedIndex = 0 Then
			'全データ記録
			Hokan = True
		Else
			'有効なデータ記録
			Hokan = False
		End If
		
		' When this check fails, the dialog stays open and d_Answer stays False. The screen type is
		' shared with the other windows, so it is stored only once the check passes.
		If CheckGraphicAxis() = False Then
			' Both branches show the same critical OK-only message, in Japanese when Langage is
			' True and in English otherwise, titled with the application title.
			If Langage = True Then
				MsgBox("「使用しない」と指定した軸が、グラフィック設定で操作軸に指定されています。確認してください。", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
			Else
				MsgBox("The axis specified 'not use' is specified as the operation axis by graphic axis control settings. Please check.", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
			End If
		Else
			'軸系
			If _OptAxisCtlType_0.Checked = True Then
				' AxisCtlType and Item for EnvNum are always set to the same value: False for
				' option 0 and True otherwise.
				GraphicAxisCtl.AxisCtlType(EnvNum) = False
				GraphicAxisCtl.Item(EnvNum) = False
			Else
				GraphicAxisCtl.AxisCtlType(EnvNum) = True
				GraphicAxisCtl.Item(EnvNum) = True
			End If
			' d_Answer is set before Close so that code reading it after the dialog returns sees
			' True.
			d_Answer = True
			Me.Close()
		End If
		
	End Sub
	
	
	Private Sub TextStopTimeOut_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TextStopTimeOut.KeyPress
		'キーボード入力制限
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Keys.Back (8) and Keys.D0 to Keys.D9 (48 to 57) match the character codes of Backspace
		' and '0' to '9', so only those keys pass. For example, '7' (55) is kept, while '-' (45)
		' or '.' (46) is rejected, so only non-negative whole numbers can be typed.
		Select Case KeyAscii
			Case System.Windows.Forms.Keys.Back
			Case System.Windows.Forms.Keys.D0 To System.Windows.Forms.Keys.D9
			Case Else
				KeyAscii = 0
		End Select
		' A rejected key is replaced with Chr(0), and Handled = True stops the text box from
		' inserting anything for it.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
