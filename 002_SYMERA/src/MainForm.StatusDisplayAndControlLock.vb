' Keeps the main form's status display and control enabling in step with the device table in
' StdModule.DeviceList and with the measurement mode. Set_ProcStatus appends one row per device to
' ListViewUse, showing its interface, port, run state and interval. DspDevCnt counts the table's
' devices by kind and by interface into text boxes. Stop_Operation turns the setup controls on or
' off together around a run. Timer1_Tick flips the shared Msg_Flg so LabelMsg blinks.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	'**********************************************************************************
	'   モジュール名        : Form MainForm
	'
	'   機能                : センサー計測制御ソフトのメインフォーム
	'
	'   適用範囲            :
	'
	'   作成                : 97/11/02
	'
	'**********************************************************************************

#Region "Windows フォーム デザイナで生成されたコード "
#End Region

	''' <summary>
	''' Each call adds a new row through the form field ListU and then fills sub-item columns 1 to 4
	''' in order, so every column index exists before the next one is written. Calling twice for the
	''' same device gives two rows.
	''' </summary>
	Private Sub Set_ProcStatus(ByRef SetNo As Short, ByRef ExPos As Short, ByRef Interval As Short) 'ADD 98/08/10 低速化

		'引数　　　　　：SetNo： セットするデバイスのDevTable(Inst)上の番号
		'                ExPos： Start(1)  or End (3) または 実行中（2）
		'機能          ：実行中のデバイスを実行中リストに追加する
		'変更          ： Mark(SetNo)を直接参照してたのをDeviceListのProperty経由にする
		'戻り値        ：なし


		'実行中処理の登録
		With StdModule.DeviceList
			' A SetNo of 0 adds no row at all.
			If SetNo <> 0 Then

				' The icon index is the device kind minus one, so kind 1 uses image 0 and kind 3
				' uses image 2.
				If .Dev_kind(SetNo) = 1 Then
					ListU = ListViewUse.Items.Add(.Dev_Name(SetNo), 0)
				ElseIf StdModule.DeviceList.Dev_kind(SetNo) = 2 Then
					ListU = ListViewUse.Items.Add(.Dev_Name(SetNo), 1)
				ElseIf StdModule.DeviceList.Dev_kind(SetNo) = 3 Then
					ListU = ListViewUse.Items.Add(.Dev_Name(SetNo), 2)
				End If

				If .Dev_IF(SetNo) = 1 Then
					' A newly added ListViewItem holds only its own text as sub-item 0, so Count
					' is 1 and the Insert branch runs. For example, Dev_IF 2 with Dev_No 5 inserts
					' "GPIB" and then "Address5".
					If ListU.SubItems.Count > 1 Then
						ListU.SubItems.Item(1).Text = "RS232C"
					Else
						ListU.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, "RS232C"))
					End If
					If ListU.SubItems.Count > 2 Then
						ListU.SubItems.Item(2).Text = "COM" & CStr(.Dev_No(SetNo))
					Else
						ListU.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, "COM" & CStr(.Dev_No(SetNo))))
					End If
				ElseIf .Dev_IF(SetNo) = 2 Then
					If ListU.SubItems.Count > 1 Then
						ListU.SubItems.Item(1).Text = "GPIB"
					Else
						ListU.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, "GPIB"))
					End If
					If ListU.SubItems.Count > 2 Then
						ListU.SubItems.Item(2).Text = "Address" & CStr(.Dev_No(SetNo))
					Else
						ListU.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, "Address" & CStr(.Dev_No(SetNo))))
					End If
				ElseIf .Dev_IF(SetNo) = 3 Then
					If ListU.SubItems.Count > 1 Then
						ListU.SubItems.Item(1).Text = "USB"
					Else
						ListU.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, "USB"))
					End If
					If ListU.SubItems.Count > 2 Then
						ListU.SubItems.Item(2).Text = "ID" & CStr(.Dev_No(SetNo))
					Else
						ListU.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, "ID" & CStr(.Dev_No(SetNo))))
					End If
				Else
					If ListU.SubItems.Count > 1 Then
						ListU.SubItems.Item(1).Text = "Unknown"
					Else
						ListU.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, "Unknown"))
					End If
					If ListU.SubItems.Count > 2 Then
						ListU.SubItems.Item(2).Text = "Unknown"
					Else
						ListU.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, "Unknown"))
					End If
				End If
				' Column 3 shows the run state. ExPos 1 gives start and 3 gives end. Any other
				' value, including 2, gives the measuring text. Langage True uses the Japanese
				' literals, and otherwise the text comes from resources.
				If ExPos = 1 Then
					If StdModule.Langage = True Then
						If ListU.SubItems.Count > 3 Then
							ListU.SubItems.Item(3).Text = "開始"
						Else
							ListU.SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, "開始"))
						End If
					Else
						If ListU.SubItems.Count > 3 Then
							ListU.SubItems.Item(3).Text = My.Resources.str179
						Else
							ListU.SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, My.Resources.str179))
						End If
					End If
				ElseIf ExPos = 3 Then
					If StdModule.Langage = True Then
						If ListU.SubItems.Count > 3 Then
							ListU.SubItems.Item(3).Text = "終了"
						Else
							ListU.SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, "終了"))
						End If
					Else
						If ListU.SubItems.Count > 3 Then
							ListU.SubItems.Item(3).Text = My.Resources.str180
						Else
							ListU.SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, My.Resources.str180))
						End If
					End If
				Else
					If StdModule.Langage = True Then
						If ListU.SubItems.Count > 3 Then
							ListU.SubItems.Item(3).Text = "計測"
						Else
							ListU.SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, "計測"))
						End If
					Else
						If ListU.SubItems.Count > 3 Then
							ListU.SubItems.Item(3).Text = My.Resources.str181
						Else
							ListU.SubItems.Insert(3, New ListViewItem.ListViewSubItem(Nothing, My.Resources.str181))
						End If
					End If
					' OLE colours are ordered BGR, so &HFF0000 sets the blue byte.
					ListU.ForeColor = ColorTranslator.FromOle(&HFF0000) '実行中のみ文字を青にする
				End If

				' Column 4 shows the Interval argument as plain decimal text.
				If ListU.SubItems.Count > 4 Then
					ListU.SubItems.Item(4).Text = CStr(Interval)
				Else
					ListU.SubItems.Insert(4, New ListViewItem.ListViewSubItem(Nothing, CStr(Interval)))
				End If

			End If
		End With
	End Sub

	''' <summary>
	''' The count box is shown and editable only when Mes_Mode is 1. Any other mode shows "---" and
	''' disables it.
	''' </summary>
	Private Sub Set_MesCnt()

		If StdModule.Mes_Mode = 1 Then
			TextCnt.Text = CStr(StdModule.Mes_Cnt)
			TextCnt.Enabled = True
		Else
			TextCnt.Text = "---"
			TextCnt.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Each tick shows or hides the label from the current flag and then inverts it, so one blink
	''' cycle takes two ticks.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

		If Msg_Flg = True Then
			LabelMsg.Visible = True
		Else
			LabelMsg.Visible = False
		End If

		Msg_Flg = Not Msg_Flg
	End Sub

	''' <summary>
	''' Mode drives every setup control except CommandStage, which follows StageMode on its own, so
	''' the stage button can stay usable while the rest are locked.
	''' </summary>
	Private Sub Stop_Operation(ByRef Mode As Boolean, ByRef StageMode As Boolean)
		'処理中の見かけ上のアクティブ化を行う。
		'Modeに応じて
		' 計測、制御設定、実行、停止   計測および制御処理に関するアクティブ化を行う。
		' 環境設定、ヘルプ、終了       主に設定項目*のアクティブ化を行う。

		'SSTab1                 制御・計測=>true: 計測および制御項目のOBJすべて Enabled 使用制御に関わるフォーム上の項目のアクティブ化のON、OFF（ステージ制御以外）
		'AddCommand             使用制御=>true: 計測制御を行う上での使用制御に関わるすべての項目 Enabled
		'DelCommand             〃    〃  〃
		'ClearCommand           〃    〃  〃
		'CommandEnv             Mode=true: 設定項目*のフォーム上のアクティブ化をONする
		'CommandStage           StageMode=true:
		'CommandRefFile
		'OptionForm
		'Mnu_Env                グローバル Visible
		'Mnu_File               グローバル Visible

		SSTab1.TabPages.Item(0).Enabled = Mode
		AddCommand.Enabled = Mode
		DelCommand.Enabled = Mode
		ClearCommand.Enabled = Mode
		CommandEnv.Enabled = Mode

		CommandStage.Enabled = StageMode

		CommandRefFile.Enabled = Mode
		ComboFunc.Enabled = Mode
		' This overrides the enabled state Set_MesCnt chose from Mes_Mode.
		TextCnt.Enabled = Mode

		Dim i As Short
		For i = 0 To 2
			OptionForm.Item(i).Enabled = Mode
		Next

		Mnu_Env.Visible = Mode
		Mnu_File.Visible = Mode
		' This check comes after CommandRefFile was set from Mode, so checking the first option
		' always leaves that button disabled, even when Mode is True.
		If OptionForm.Item(0).Checked = True Then
			CommandRefFile.Enabled = False
		End If
	End Sub

	''' <summary>
	''' The device-kind counts include every listed device, while the enabled counts and the
	''' interface counts include only devices whose Dev_State is 1.
	''' </summary>
	Public Sub DspDevCnt()
		'接続デバイス数表示

		'0717---
		'ＣＯＭに関する表示バグ修正
		'全てのデバイスを検索する

		Dim DevCntGPIB As Short '仮のデバイス数カウント
		Dim DevCntRS232C As Short
		Dim DevCntUSB As Short

		Dim FirstBank As Short
		Dim DevCntKeisoku As Short
		Dim DevCntKeisokuuse As Short
		Dim DevCntMark As Short
		Dim DevCntMarkuse As Short
		Dim DevCntSeigyo As Short
		Dim DevCntSeigyouse As Short

		FirstBank = 1 '最初は標準デバイスの次のデバイスから
		' The default DeviceList property is read as a Boolean, and the scan stops at the first
		' slot where it is False. Slot 0 is never counted.
		Do While StdModule.DeviceList(FirstBank)
			If StdModule.DeviceList.Dev_kind(FirstBank) = 1 Then
				DevCntMark += 1
				If StdModule.DeviceList.Dev_State(FirstBank) = 1 Then
					DevCntMarkuse += 1
				End If
			ElseIf StdModule.DeviceList.Dev_kind(FirstBank) = 2 Then
				DevCntKeisoku += 1
				If StdModule.DeviceList.Dev_State(FirstBank) = 1 Then
					DevCntKeisokuuse += 1
				End If
			ElseIf StdModule.DeviceList.Dev_kind(FirstBank) = 3 Then
				DevCntSeigyo += 1
				If StdModule.DeviceList.Dev_State(FirstBank) = 1 Then
					DevCntSeigyouse += 1
				End If
			End If
			' Interface totals count active devices only. For example, an inactive kind-2 device
			' on RS232C raises DevCntKeisoku but not DevCntRS232C.
			If StdModule.DeviceList.Dev_State(FirstBank) = 1 Then

				If StdModule.DeviceList.Dev_IF(FirstBank) = 1 Then
					DevCntRS232C += 1
				ElseIf StdModule.DeviceList.Dev_IF(FirstBank) = 2 Then
					DevCntGPIB += 1
				ElseIf StdModule.DeviceList.Dev_IF(FirstBank) = 3 Then
					DevCntUSB += 1
				End If
			End If

			FirstBank += 1

			' This caps the scan at slot 32, even when every slot still reports True.
			If FirstBank > 32 Then
				Exit Do
			End If
		Loop
		TextCntMark.Text = CStr(DevCntMark)
		TextCntEnableMark.Text = CStr(DevCntMarkuse)
		TextCntKeisoku.Text = CStr(DevCntKeisoku)
		TextCntEnableKeisoku.Text = CStr(DevCntKeisokuuse)
		TextCntSeigyo.Text = CStr(DevCntSeigyo)
		TextCntEnableSeigyo.Text = CStr(DevCntSeigyouse)
		TextCntRS232C.Text = CStr(DevCntRS232C)
		TextCntGPIB.Text = CStr(DevCntGPIB)
		TextCntUSB.Text = CStr(DevCntUSB)
		'0717---
	End Sub
	'---------------------------------------------------------------------------------
End Class
