Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Splits "[item]value" into ItemStr, brackets kept, and ValStr, the rest. Only the first "["
	''' and the first "]" after it count, and text before "[" is dropped. Without both brackets both
	''' outputs stay empty. Example: "x[Speed]100" gives "[Speed]" and "100".
	''' </summary>
	Public Sub SeparateReadStr(ByRef WkStr As String, ByRef ItemStr As String, ByRef ValStr As String)
		
		Dim iRet1, iRet2 As Short
		
		ItemStr = ""
		ValStr = ""
		
		iRet1 = InStr(WkStr, "[")
		If iRet1 <> 0 Then
			' The search starts at the "[", so a "]" that comes before it is ignored.
			iRet2 = InStr(iRet1, WkStr, "]")
			If iRet2 <> 0 Then
				ItemStr = Mid(WkStr, iRet1, (iRet2 - iRet1) + 1)
				' The length Len - iRet2 reaches the end of the string, so a "]" as the last
				' character gives an empty ValStr. For "[A]12", iRet1 is 1 and iRet2 is 3, so
				' ItemStr is Mid(1,3) = "[A]" and ValStr is Mid(4,2) = "12".
				ValStr = Mid(WkStr, iRet2 + 1, Len(WkStr) - iRet2)
			End If
		End If
		
	End Sub
	
	'============================================================================
	'概要：MODULEの初期化
	'============================================================================
	Private Sub InitAllData()
		
		Dim iNo As Short
		
		' All eight RSobj, 1 to 8, are closed without checking whether they are open. Each gets
		' IO_Read_DoEvents set back to True.
		For iNo = 1 To 8
			RSobj(iNo).SGIOClose()
			RSobj(iNo).IO_Read_DoEvents = True
		Next 
		
		' GPobj 0 to 30 are closed only when open, but the DoEvents flag is reset on all 31. All
		' links are closed before the device memories below are cleared.
		For iNo = 0 To 30
			If GPobj(iNo).IO_Open_State = True Then
				GPobj(iNo).SGIOClose()
			End If
			GPobj(iNo).IO_Read_DoEvents = True
		Next 
		
		'測定装置ListViewの初期化
		Dim iRowCnt As Short
		
		iRowCnt = ListView1.Items.Count
		' The count is taken once and index 0 is removed on each pass, so the remaining rows shift
		' up and every row goes. An empty list skips the loop.
		For iNo = 1 To iRowCnt
			ListView1.Items.RemoveAt(0)
		Next 
		' No rows remain, so the selection index goes back to 0.
		SelItem = 0
		
		'デバイス管理メモリー初期化
		DeviceList.Class_Initialize_Renamed()
		
		'制御環境設定メモリー初期化
		EnvController.Class_Initialize_Renamed()
		
		'制御環境制御メモリー初期化
		EnvSeigyo.Class_Initialize_Renamed()
		
		'測定環境制御メモリーの初期化
		EnvKeisoku.Class_Initialize_Renamed()
		
		'軸制御メモリーの初期化
		GraphicAxisCtl.Class_Initialize_Renamed()
		
		'測定管理メモリの初期化
		Call Init_Data()
		
		'通信部の初期化
		Call Init_Comm_Data()
		
		'個々の制御処理定義用ListViewの初期化
		iRowCnt = ListViewUse.Items.Count
		' Same removal pattern as ListView1.
		For iNo = 1 To iRowCnt
			ListViewUse.Items.RemoveAt(0)
		Next 
		SelItem2 = 0
		
		'制御処理定義マーク作成
		Call Set_ExeProc(0, 0)
		Call Set_ExeMark(0, False)
		
		' 0 is the OptionForm index that DispAllData checks.
		OutputFormat = 0
		OutputFile = ""
		
		'自動測定メッセージ数の設定
		Mes_Mode = 1
		' DispAllData applies the same floors of Mes_Mode 1 and Mes_Cnt 1 to loaded values.
		Mes_Cnt = 1
		Mes_MarkLink = False
		Excel_Close = False
		Excel_CloseMsg = True
		Text_SEPARATOR = ","
		Text_SpaceNum = 15
		ExcelDisplayMode = 0
		Time_Write = False
		Return_Org = True
		Auto_Test = False
		Call InitPlan()
		
	End Sub
	
	''' <summary>
	''' Shows the loaded settings on the main window, correcting out-of-range message settings on
	''' the way.
	''' </summary>
	Private Sub DispAllData()
		
		Dim strWork As String
		
		strWork = OutputFile
		' KeisokuType must be a valid index of ComboFuncMain, because an out-of-range
		' SelectedIndex throws.
		ComboFuncMain.SelectedIndex = KeisokuType
		Call Load_MainData()
		Call DspDevCnt()
		Call Init_Info()
		FrameInfo(3).Visible = True
		' OutputFormat must index an existing button in OptionForm. InitAllData sets it to 0.
		OptionForm(OutputFormat).Checked = True
		' The OutputFile value from before the loads is put back, so anything the three calls
		' above left in it is dropped. Load_ProcData runs only after the text box is filled.
		OutputFile = strWork
		TextFile.Text = OutputFile
		Sv_Interval = 0
		Sv_ExePosition = 2
		Call Load_ProcData()
		
		' Any Mes_Mode other than 1 or 2 falls back to 1. Mode 1 selects item 0 or 1 depending on
		' Mes_MarkLink, and mode 2 selects item 2. These checks come after Load_ProcData, so they
		' also cover loaded values.
		If Not (Mes_Mode = 1) And Not (Mes_Mode = 2) Then Mes_Mode = 1
		If Mes_Mode = 1 Then
			If Mes_MarkLink = False Then
				ComboFunc.SelectedIndex = 0
			Else
				ComboFunc.SelectedIndex = 1
			End If
		ElseIf Mes_Mode = 2 Then 
			ComboFunc.SelectedIndex = 2
		End If
		' A count below 1, including zero or negative, becomes 1 before it is shown.
		If Mes_Cnt < 1 Then Mes_Cnt = 1
		Call Set_MesCnt()
		
		' The Excel tab is prepared only when it is the tab currently shown.
		If SSTab1.SelectedIndex = 2 Then Call ReadyExcelMeasTab()
		CommandEnd.Focus()
		
	End Sub
	
	''' <summary>
	''' Builds the controller object, its axis control objects and their I/O links for device list
	''' row SetNo.
	''' </summary>
	Private Sub Set_SGObj(ByRef SetNo As Short)
		
		Dim OPTNo As Short
		
		With DeviceList
			' Only DEV_KIND1 rows build a controller. For any other kind nothing is created or
			' changed.
			If .Dev_kind(SetNo) = DEV_KIND1 Then
				' Several marks share one class: SG1/SG2, MK2/MK3/FA1, MK4/MK9/MK10/MK11, PM1/PM2,
				' PM3/PM4, PM11/PM14, BS301 to BS304 and BS401 to BS404. The mark itself is stored
				' in MarkType after the chain.
				If .Dev_Mark(SetNo) = SG1 Or .Dev_Mark(SetNo) = SG2 Then
					SGobj(.Dev_Env(SetNo)) = New CSG500R
				ElseIf .Dev_Mark(SetNo) = SG3 Then 
					SGobj(.Dev_Env(SetNo)) = New CSG600R
				ElseIf .Dev_Mark(SetNo) = SG4 Then 
					SGobj(.Dev_Env(SetNo)) = New MINI5D
				ElseIf .Dev_Mark(SetNo) = MK1 Then 
					SGobj(.Dev_Env(SetNo)) = New Mark102
					'UPGRADE_WARNING: オブジェクト SGobj().MarkType の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト EnvController.AnsMode の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト SGobj() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					If EnvController.AnsMode(.Dev_Env(SetNo)) = False Then
						SGobj(.Dev_Env(SetNo)).MarkType = Mark303
					Else
						SGobj(.Dev_Env(SetNo)).MarkType = Mark101
					End If
				ElseIf .Dev_Mark(SetNo) = MK2 Or .Dev_Mark(SetNo) = MK3 Then 
					SGobj(.Dev_Env(SetNo)) = New Mark202
				ElseIf .Dev_Mark(SetNo) = MK4 Or .Dev_Mark(SetNo) = MK9 Or .Dev_Mark(SetNo) = MK10 Or .Dev_Mark(SetNo) = MK11 Then 
					SGobj(.Dev_Env(SetNo)) = New Mark204
				ElseIf .Dev_Mark(SetNo) = MK5 Then 
					SGobj(.Dev_Env(SetNo)) = New Mark503
				ElseIf .Dev_Mark(SetNo) = MK6 Then 
					SGobj(.Dev_Env(SetNo)) = New Mark501
				ElseIf .Dev_Mark(SetNo) = MK7 Then 
					SGobj(.Dev_Env(SetNo)) = New Mark502
				ElseIf .Dev_Mark(SetNo) = MK8 Then 
					SGobj(.Dev_Env(SetNo)) = New PAT001
				ElseIf .Dev_Mark(SetNo) = PM1 Then 
					SGobj(.Dev_Env(SetNo)) = New OMEC2
				ElseIf .Dev_Mark(SetNo) = PM2 Then 
					SGobj(.Dev_Env(SetNo)) = New OMEC2
				ElseIf .Dev_Mark(SetNo) = PM3 Then 
					SGobj(.Dev_Env(SetNo)) = New OMEC4
				ElseIf .Dev_Mark(SetNo) = PM4 Then 
					SGobj(.Dev_Env(SetNo)) = New OMEC4
					
					'追加 2004.6.8
				ElseIf .Dev_Mark(SetNo) = PM11 Then 
					SGobj(.Dev_Env(SetNo)) = New FINE501
				ElseIf .Dev_Mark(SetNo) = PM12 Then 
					SGobj(.Dev_Env(SetNo)) = New FINE502
				ElseIf .Dev_Mark(SetNo) = PM13 Then 
					SGobj(.Dev_Env(SetNo)) = New FINE503
				ElseIf .Dev_Mark(SetNo) = PM14 Then 
					SGobj(.Dev_Env(SetNo)) = New FINE501
					
				ElseIf .Dev_Mark(SetNo) = SS1 Then 
					SGobj(.Dev_Env(SetNo)) = New SHOT302GS
				ElseIf .Dev_Mark(SetNo) = SS2 Then 
					SGobj(.Dev_Env(SetNo)) = New SHOT304GS
				ElseIf .Dev_Mark(SetNo) = BS301 Or .Dev_Mark(SetNo) = BS302 Or .Dev_Mark(SetNo) = BS303 Or .Dev_Mark(SetNo) = BS304 Then 
					SGobj(.Dev_Env(SetNo)) = New BS302GS
				ElseIf .Dev_Mark(SetNo) = BS401 Or .Dev_Mark(SetNo) = BS402 Or .Dev_Mark(SetNo) = BS403 Or .Dev_Mark(SetNo) = BS404 Then 
					SGobj(.Dev_Env(SetNo)) = New BS304GS
				ElseIf .Dev_Mark(SetNo) = PK1 Then 
					SGobj(.Dev_Env(SetNo)) = New PKAID02
				ElseIf .Dev_Mark(SetNo) = FA1 Then 
					SGobj(.Dev_Env(SetNo)) = New Mark202
				ElseIf .Dev_Mark(SetNo) = FB1 Then 
					SGobj(.Dev_Env(SetNo)) = New GIP101
				Else
					.Dev_Mark(SetNo) = MK4
					SGobj(.Dev_Env(SetNo)) = New Mark204
				End If
				'UPGRADE_WARNING: オブジェクト SGobj().MarkType の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
				'UPGRADE_WARNING: オブジェクト SGobj() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
				SGobj(.Dev_Env(SetNo)).MarkType = .Dev_Mark(SetNo)
				
				' Axis slots are indexed by Dev_Env, not by list row SetNo, so two list rows with
				' the same Dev_Env overwrite each other's objects. DevListNo keeps the link back
				' to the list row.
				For OPTNo = MK1_X_AXISNO To MK1_Z_AXISNO
					'UPGRADE_WARNING: オブジェクト MarkCtl().AxisNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl().GrpNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					MarkCtl(.Dev_Env(SetNo), OPTNo) = New AxisCtlClass
					' MK7 and MK8 split the axes into groups. OPTNo 0 and 1 become axes 1 and 2 of
					' group 1, and OPTNo 2 and 3 become axes 1 and 2 of group 2. All other
					' controllers get AxisNo = OPTNo + 1, and GrpNo stays as AxisCtlClass leaves
					' it.
					If .Dev_Mark(SetNo) = MK7 Or .Dev_Mark(SetNo) = MK8 Then
						If OPTNo < 2 Then
							'UPGRADE_WARNING: オブジェクト MarkCtl().AxisNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
							'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
							MarkCtl(.Dev_Env(SetNo), OPTNo).AxisNo = OPTNo + 1
							'UPGRADE_WARNING: オブジェクト MarkCtl().GrpNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
							'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
							MarkCtl(.Dev_Env(SetNo), OPTNo).GrpNo = 1
						Else
							'UPGRADE_WARNING: オブジェクト MarkCtl().AxisNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
							'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
							MarkCtl(.Dev_Env(SetNo), OPTNo).AxisNo = OPTNo - 1
							'UPGRADE_WARNING: オブジェクト MarkCtl().GrpNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
							'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
							MarkCtl(.Dev_Env(SetNo), OPTNo).GrpNo = 2
						End If
					Else
						'UPGRADE_WARNING: オブジェクト MarkCtl().AxisNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						MarkCtl(.Dev_Env(SetNo), OPTNo).AxisNo = OPTNo + 1
					End If
					'UPGRADE_WARNING: オブジェクト MarkCtl().IOobj の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					MarkCtl(.Dev_Env(SetNo), OPTNo).IOobj = Nothing
					'UPGRADE_WARNING: オブジェクト MarkCtl().FormObj の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					MarkCtl(.Dev_Env(SetNo), OPTNo).FormObj = Nothing
					'UPGRADE_WARNING: オブジェクト MarkCtl().DevListNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					MarkCtl(.Dev_Env(SetNo), OPTNo).DevListNo = SetNo
				Next 
				' GrpNo counts up from 1 at MK1_X2_AXISNO, so the third entry in this range gets
				' group 3.
				For OPTNo = MK1_X2_AXISNO To MK1_UC_AXISNO
					'UPGRADE_WARNING: オブジェクト MarkCtl().GrpNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					MarkCtl(.Dev_Env(SetNo), OPTNo) = New AxisCtlClass
					'UPGRADE_WARNING: オブジェクト MarkCtl().GrpNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					MarkCtl(.Dev_Env(SetNo), OPTNo).GrpNo = OPTNo - MK1_X2_AXISNO + 1
					'UPGRADE_WARNING: オブジェクト MarkCtl().IOobj の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					MarkCtl(.Dev_Env(SetNo), OPTNo).IOobj = Nothing
					'UPGRADE_WARNING: オブジェクト MarkCtl().FormObj の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					MarkCtl(.Dev_Env(SetNo), OPTNo).FormObj = Nothing
					'UPGRADE_WARNING: オブジェクト MarkCtl().AxisNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					If OPTNo = MK1_UC_AXISNO Then
						MarkCtl(.Dev_Env(SetNo), OPTNo).AxisNo = 1
					Else
						MarkCtl(.Dev_Env(SetNo), OPTNo).AxisNo = 3
					End If
					'UPGRADE_WARNING: オブジェクト MarkCtl().DevListNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					MarkCtl(.Dev_Env(SetNo), OPTNo).DevListNo = SetNo
					'UPGRADE_WARNING: オブジェクト MarkCtl().AxisNo の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					MarkCtl(.Dev_Env(SetNo), OPTNo).AxisNo = 0
				Next 
				
				' This must run after the two axis loops above, because they set IOobj to Nothing.
				' Every slot from 0 to SG_MAXLINE - 1 must already hold an AxisCtlClass. Dev_No
				' must be a valid index into the chosen pool: GPIB_IF1 links to RSobj, GPIB_IF2 to
				' GPobj and USB_IF3 to USBobj. Any other interface leaves the slot with no link.
				For OPTNo = 0 To SG_MAXLINE - 1
					'UPGRADE_WARNING: オブジェクト DeviceList.Dev_IF の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					If .Dev_IF(SetNo) = GPIB_IF1 Then
						'UPGRADE_WARNING: オブジェクト DeviceList.Dev_No の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						'UPGRADE_WARNING: オブジェクト MarkCtl().IOobj の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						MarkCtl(.Dev_Env(SetNo), OPTNo).IOobj = RSobj(.Dev_No(SetNo))
						'UPGRADE_WARNING: オブジェクト DeviceList.Dev_IF の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					ElseIf .Dev_IF(SetNo) = GPIB_IF2 Then 
						'UPGRADE_WARNING: オブジェクト DeviceList.Dev_No の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						'UPGRADE_WARNING: オブジェクト MarkCtl().IOobj の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						MarkCtl(.Dev_Env(SetNo), OPTNo).IOobj = GPobj(.Dev_No(SetNo))
						'UPGRADE_WARNING: オブジェクト DeviceList.Dev_IF の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					ElseIf .Dev_IF(SetNo) = USB_IF3 Then 
						'UPGRADE_WARNING: オブジェクト DeviceList.Dev_No の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						'UPGRADE_WARNING: オブジェクト MarkCtl().IOobj の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						MarkCtl(.Dev_Env(SetNo), OPTNo).IOobj = USBobj(.Dev_No(SetNo))
					Else
						'UPGRADE_WARNING: オブジェクト MarkCtl().IOobj の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						'UPGRADE_WARNING: オブジェクト MarkCtl() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
						MarkCtl(.Dev_Env(SetNo), OPTNo).IOobj = Nothing
					End If
				Next 
			End If
		End With
		
	End Sub
End Class
