' Runs measuring sequences over a list of devices: motion controllers, measuring instruments and
' control instruments. Each pass is recorded as one row in a text file or an Excel sheet.
' Exe_Mesure walks ExeProc(Exe_Mode) repeatedly. For each controller it calls Exe_Controller or
' Exe_Controller_AllAxis, which advance a scan stored in EnvController by one step per call
' through Exe_Move or Exe_Move_AllAxis and Exe_After or Exe_After_AllAxis. Exe_Keisoku and
' Exe_Seigyo exchange command strings with instruments. The ExeMark table holds an active flag per
' controller device, cleared when that device's scan reports -1, and in Mes_Mode 1 the loop ends
' once no flag is active. Open_File must run first because it sets FlNo, ExRow and CellNum for
' Set_WrtData, and Close_File finishes the output.
Option Strict Off
Option Explicit On 

Imports Microsoft.VisualBasic.Compatibility
Imports LangInt
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic

Module MeasureModule

	''' <summary>
	''' Polled before each device in Exe_StartEnd and Exe_Mesure, and before every attempt and retry
	''' pause in Exe_Keisoku; once True those loops stop, Exe_Mesure returning without writing the
	''' current pass and Exe_Keisoku returning True.
	''' </summary>
	Public Exe_Stop As Boolean
	''' <summary>
	''' Count of rows written, raised by one at the start of every Set_WrtData call, even when
	''' OutputFormat is 0 or the write then fails, and shown in MainForm.LabelMesCnt; nothing in
	''' this module resets it.
	''' </summary>
	Public DspMesCnt As Double
	''' <summary>
	''' When True, the next Set_WrtData call that writes a time column clears it and restarts the
	''' elapsed-time clock from that moment, so that row shows a time of about 0.
	''' </summary>
	Public Timer_Flg As Boolean
	
	''' <summary>
	''' File number taken from FreeFile by Open_File for text output and used by Set_WrtData and
	''' Close_File, so it only refers to the open file between those calls.
	''' </summary>
	Dim FlNo As Short
	''' <summary>
	''' Next Excel row to write; Open_File sets it to 2 and each successful Excel write in
	''' Set_WrtData advances it by one.
	''' </summary>
	Dim ExRow As Integer
	''' <summary>
	''' Column count returned by Set_TitleData when the output was opened; Exe_Mesure passes it to
	''' Set_WrtData, which sizes the Excel row with it and refuses values below 1.
	''' </summary>
	Dim CellNum As Short
	
	''' <summary>
	''' Prepares a late-bound interface object before use: False when no object is registered for
	''' the device, otherwise clears its IO_Read_Stop property and returns True. Every caller treats
	''' False as a failed run.
	''' </summary>
	Public Function Set_IO_Ini(ByRef IF_IO As Object) As Boolean
		If IF_IO Is Nothing Then
			Set_IO_Ini = False
			Exit Function
		End If
		
		'//異常発生時のArduinoリセット対策
		IF_IO.IO_Read_Stop = False
		
		Set_IO_Ini = True
		
	End Function

    ''' <summary>
    ''' True as soon as any entry of ExeMark.Mark_Stat from 1 to Mark_Cnt is active, False for an
    ''' empty table; Exe_Mesure uses it to decide whether any controller scan is still running.
    ''' </summary>
    Public Function Check_ExeMark() As Boolean

        Dim Cnt As Short

		Check_ExeMark = False
        For Cnt = 1 To ExeMark.Mark_Cnt
            If ExeMark.Mark_Stat(Cnt) = True Then
                Check_ExeMark = True
                Exit For
            End If
        Next Cnt
		
	End Function
	
    ''' <summary>
    ''' Sets every active flag in the mark table to Mode; Exe_Mesure calls it with True on its first
    ''' pass so that every controller device starts scanning.
    ''' </summary>
    Public Sub Start_MarkList(ByRef Mode As Boolean)

        Dim Cnt As Short

        For Cnt = 1 To ExeMark.Mark_Cnt
            ExeMark.Mark_Stat(Cnt) = Mode
        Next Cnt
		
	End Sub
	
    ''' <summary>
    ''' Sets the flag of the first table entry whose device number equals DevNum; a device not in
    ''' the table is ignored, and later entries with the same number are left untouched.
    ''' </summary>
    Public Sub Set_MarkList(ByRef DevNum As Short, ByRef Mode As Boolean)

        Dim Cnt As Short

        For Cnt = 1 To ExeMark.Mark_Cnt
            If ExeMark.Mark_Tbl(Cnt) = DevNum Then
                ExeMark.Mark_Stat(Cnt) = Mode
                Exit For
            End If
        Next Cnt
		
	End Sub
	
    ''' <summary>
    ''' Returns the flag of the first entry holding DevNum, or False when the device is not in the
    ''' mark table.
    ''' </summary>
    Public Function Get_MarkStat(ByRef DevNum As Short) As Boolean

        Dim Cnt As Short

		Get_MarkStat = False
        For Cnt = 1 To ExeMark.Mark_Cnt
            If ExeMark.Mark_Tbl(Cnt) = DevNum Then
                Get_MarkStat = ExeMark.Mark_Stat(Cnt)
                Exit For
            End If
        Next Cnt
		
	End Function
	
    ''' <summary>
    ''' Turns a selection number counted across the lists into a position in the mark table:
    ''' Get_ExeList gives the list number and the index within it, the device number is read from
    ''' that list, and the first mark entry holding that device is returned, or 0 if none does.
    ''' </summary>
    Public Function Get_MarkList(ByRef SelNum As Short) As Short
		
		'変数の宣言-----------------------------------------------
		Dim Cnt, DvNum As Short
		'変数の初期化---------------------------------------------
		'計測処理----------------------------------------------
        DvNum = ExeProc(Get_ExeList(SelNum, True)).Exe_Tbl(Get_ExeList(SelNum, False))
        For Cnt = 1 To ExeMark.Mark_Cnt
            If ExeMark.Mark_Tbl(Cnt) = DvNum Then
                Get_MarkList = Cnt
                Exit Function
            End If
        Next Cnt
		
        Get_MarkList = 0
		
	End Function
	
    ''' <summary>
    ''' Maps a selection number counted across ExeProc(1), ExeProc(2) and ExeProc(3) in that order
    ''' to a list number (Mode True) or an index within that list (Mode False). Example: with
    ''' Exe_Cnt 3 in list 1 and 2 in list 2, SelNum 2 gives list 1, index 2, and SelNum 4 gives list
    ''' 2, index 1. Numbers above the total of all three lists give 0 for both.
    ''' </summary>
    Public Function Get_ExeList(ByRef SelNum As Short, ByRef Mode As Boolean) As Short
		
		'変数の宣言-----------------------------------------------
		Dim EnvNum, DvNum As Short
		'変数の初期化---------------------------------------------
        If SelNum > 0 And SelNum <= ExeProc(1).Exe_Cnt Then
            EnvNum = 1
            DvNum = SelNum
        ElseIf SelNum > ExeProc(1).Exe_Cnt And SelNum <= ExeProc(1).Exe_Cnt + ExeProc(2).Exe_Cnt Then
            EnvNum = 2
            DvNum = SelNum - ExeProc(1).Exe_Cnt
        ElseIf SelNum > ExeProc(2).Exe_Cnt And SelNum <= ExeProc(1).Exe_Cnt + ExeProc(2).Exe_Cnt + ExeProc(3).Exe_Cnt Then
            EnvNum = 3
            DvNum = SelNum - (ExeProc(1).Exe_Cnt + ExeProc(2).Exe_Cnt)
        Else
            EnvNum = 0
            DvNum = 0
        End If
		
        If Mode = True Then
            Get_ExeList = EnvNum
        Else
            Get_ExeList = DvNum
        End If
		
	End Function
	
    ''' <summary>
    ''' Runs the list ExeProc(Exe_Mode) once: each controller moves one pitch on its connected axes,
    ''' each measuring device is read once through Exe_Keisoku and each control device sends its
    ''' command through Exe_Seigyo, each followed by that device's wait. Returns True for an empty
    ''' list or a stop request, and False on the first interface or communication failure, which
    ''' also ends the list.
    ''' </summary>
    Public Function Exe_StartEnd(ByRef Exe_Mode As Short) As Boolean
		
		'変数の宣言-----------------------------------------------
		Dim IniFlg As Object
		Dim CheckTime As Single
		Dim StartTime As Single
		Dim StartDateTime As Object
		Dim IFIO As Object
		
		Dim Cnt, EnvNum, DvNum, AxisNum, Work As Short
		'変数の初期化---------------------------------------------
		Exe_StartEnd = True
		'計測処理-------------------------------------------------
        If ExeProc(Exe_Mode).Exe_Cnt = 0 Then Exit Function
		
		' The flag is raised for the whole list and only cleared on reaching a measuring device
		' whose Retry_Num is nonzero; nothing in this loop sets it back to True.
		ProgramMeasIO_TmMsg = True
		
        For Cnt = 1 To ExeProc(Exe_Mode).Exe_Cnt
            If Exe_Stop = True Then Exit For
            ' Exe_Tbl gives the device number, and Dev_Env maps it to the environment index used
            ' by every EnvController, EnvKeisoku and EnvSeigyo array below.
            DvNum = ExeProc(Exe_Mode).Exe_Tbl(Cnt)
			EnvNum = DeviceList.Dev_Env(DvNum)
			
			If DeviceList.Dev_kind(DvNum) = 2 Then
				'計測器の場合は、測定直前までタイムメッセージは停止しない
				If EnvKeisoku.Retry_Num(EnvNum) <> 0 Then
					ProgramMeasIO_TmMsg = False
				End If
			End If
			
			'シリアル,パラレルのアクセスポート情報設定
            If DeviceList.Dev_IF(DvNum) = 1 Then
                ' Dev_IF picks the registry the interface object comes from: 1 is RSobj, 2 GPobj,
                ' 3 USBobj, each indexed by Dev_No; any other value fails the run.
                IFIO = RSobj(DeviceList.Dev_No(DvNum))
                If Set_IO_Ini(IFIO) = False Then
                    Exe_StartEnd = False
                    Exit For
                End If
            ElseIf DeviceList.Dev_IF(DvNum) = 2 Then
                IFIO = GPobj(DeviceList.Dev_No(DvNum))
                If Set_IO_Ini(IFIO) = False Then
                    Exe_StartEnd = False
                    Exit For
                End If
            ElseIf DeviceList.Dev_IF(DvNum) = 3 Then
                IFIO = USBobj(DeviceList.Dev_No(DvNum))
                If Set_IO_Ini(IFIO) = False Then
                    Exe_StartEnd = False
                    Exit For
                End If
			Else
				Exe_StartEnd = False
				Exit For
			End If
			
			'IO/COM出力
			If DeviceList.Dev_kind(DvNum) = 1 Then
				
				'ｺﾝﾄﾛｰﾗのScale変更、移動
				For Work = 0 To 3
				Next Work
				
				' Hokan chooses moving all axes together over moving them one by one; both paths
				' report a communication failure as -2, which shows the message and stops the
				' list.
				If EnvController.Hokan(EnvNum) = True Then
					If StartEnd_Controller_AllAxis(DvNum, EnvNum) = -2 Then
						If Langage = True Then
							' Langage True shows the inline message text, otherwise the resource
							' string; every message box in this module follows this pattern.
							Call MsgBox("ｺﾝﾄﾛｰﾗの通信でエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
						Else
							Call MsgBox(My.Resources.str1030, MsgBoxStyle.Critical, My.Application.Info.Title)
						End If
						Exe_StartEnd = False
						Exit For
					End If
				Else
					If StartEnd_Controller(DvNum, EnvNum, Exe_Mode) = -2 Then
						If Langage = True Then
							Call MsgBox("ｺﾝﾄﾛｰﾗの通信でエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
						Else
							Call MsgBox(My.Resources.str1030, MsgBoxStyle.Critical, My.Application.Info.Title)
						End If
						Exe_StartEnd = False
						Exit For
					End If
				End If
				
			ElseIf DeviceList.Dev_kind(DvNum) = 2 Then
				
				' Exe_Keisoku stores the reply in EnvKeisoku.Red_Str; here only success or failure
				' matters.
				If Exe_Keisoku(IFIO, EnvNum) = False Then
					If Langage = True Then
						Call MsgBox("計測器の通信でエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
					Else
						Call MsgBox(My.Resources.str1069, MsgBoxStyle.Critical, My.Application.Info.Title)
					End If
					Exe_StartEnd = False
					Exit For
				End If
				
			ElseIf DeviceList.Dev_kind(DvNum) = 3 Then
				
				If Exe_Seigyo(IFIO, EnvNum) = False Then
					If Langage = True Then
						Call MsgBox("制御器の通信でエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
					Else
						Call MsgBox(My.Resources.str1070, MsgBoxStyle.Critical, My.Application.Info.Title)
					End If
					Exe_StartEnd = False
					Exit For
				End If
				
			End If
			
			'計測待ち時間
            CheckTime = ExeProc(Exe_Mode).Exe_Wait(Cnt) * 0.1
			' Exe_Wait is scaled by 0.1, so a stored 25 gives a CheckTime of 2.5 for Check_Timer,
			' and zero skips the wait. The wait pumps the message loop with DoEvents, so the
			' window stays responsive, but a stop request made during it is only seen at the next
			' device.
			If CheckTime <> 0 Then
				StartTime = VB.Timer
				StartDateTime = Today
				Do 
					System.Windows.Forms.Application.DoEvents()
				Loop Until Check_Timer(StartDateTime, StartTime, CheckTime) = True
			End If
			
        Next Cnt
		
	End Function
	
    ''' <summary>
    ''' Sets speeds, then walks the axes in ExeTurn order. Each connected axis is optionally
    ''' returned to origin and then moved by one pitch: backward when SetPos is False, forward when
    ''' True. Returns 0 on success and -2 on the first failure, including a failed speed setup.
    ''' </summary>
    Public Function StartEnd_Controller(ByRef DvNum As Short, ByRef EnvNum As Short, ByRef ExPos As Short) As Short
		
		'変数の宣言-----------------------------------------------
		Dim cAxis, Work As Short
		Dim RelPos As Double
		'変数の初期化---------------------------------------------
		Dim Wk_EnvCtl As EnvControllerClass
		Wk_EnvCtl = EnvController
		'IO/COM出力-------------------------------------------------------------------------
        If Exe_Speed(DvNum, EnvNum) = False Then
            StartEnd_Controller = -2
        Else
            ' cAxis is the 1-based axis number taken from ExeTurn, while the MarkCtl axis objects
            ' are 0-based, hence cAxis - 1 below.
            For Work = 1 To Wk_EnvCtl.AxisNum(EnvNum)
                cAxis = Wk_EnvCtl.ExeTurn(EnvNum, Work)
                If Wk_EnvCtl.Connect(EnvNum, cAxis) = True Then
                    If Wk_EnvCtl.SetPos(EnvNum, cAxis) = False Then
                        ' Example: Pitch 0.5 gives RelPos -0.5 with SetPos False and 0.5 with
                        ' SetPos True.
                        RelPos = -1D * CDec(Wk_EnvCtl.Pitch(EnvNum, cAxis))
                    Else
                        RelPos = Wk_EnvCtl.Pitch(EnvNum, cAxis)
                    End If
                    '原点復帰完了チェック
                    If Return_Org = True Then
                        ' With Return_Org set, each connected axis is homed just before its own
                        ' pitch move, and a failed homing ends the function with -2 before any
                        ' later axis is touched.
                        If MarkCtl(EnvNum, cAxis - 1).ReturnOrigin = False Then
                            StartEnd_Controller = -2
                            Exit Function
                        End If
                    End If
                    ' A zero pitch skips the move call but still counts as success.
                    If RelPos <> 0 Then
                        If MarkCtl(EnvNum, cAxis - 1).Move(RelPos) = False Then
                            StartEnd_Controller = -2
                            Exit Function
                        End If
                    End If
                End If
            Next Work
            Wk_EnvCtl = Nothing
            StartEnd_Controller = 0
        End If
		
	End Function
	
    ''' <summary>
    ''' Same start/end step as StartEnd_Controller, but with the axes driven together. The relative
    ''' moves are first collected for axes 1 to AxisNum, then homing and moving go through combined
    ''' axis objects, and finally every axis position is read back. Returns 0 on success or -2 on
    ''' the first failure.
    ''' </summary>
    Public Function StartEnd_Controller_AllAxis(ByRef DvNum As Short, ByRef EnvNum As Short) As Short
		
		'変数の宣言-----------------------------------------------
		Dim cAxis, Work As Short
		' Indexed 1 to 4 by axis number; axes that are not connected keep 0, so a combined move
		' leaves them in place.
		Dim RelPos(4) As Double
		'変数の初期化---------------------------------------------
		Dim Wk_EnvCtl As EnvControllerClass
		Wk_EnvCtl = EnvController
        If Exe_Speed(DvNum, EnvNum) = False Then
            StartEnd_Controller_AllAxis = -2
        Else
            For cAxis = 1 To Wk_EnvCtl.AxisNum(EnvNum)
                If Wk_EnvCtl.Connect(EnvNum, cAxis) = True Then
                    If Wk_EnvCtl.SetPos(EnvNum, cAxis) = False Then
                        RelPos(cAxis) = -1D * CDec(Wk_EnvCtl.Pitch(EnvNum, cAxis))
                    Else
                        RelPos(cAxis) = Wk_EnvCtl.Pitch(EnvNum, cAxis)
                    End If
                End If
            Next
            '原点復帰完了チェック
            If Return_Org = True Then
                'L-1000ｺﾝﾄﾛｰﾗの処理（1～2軸と3～4軸が別々に処理されるため）
                If Wk_EnvCtl.ControllerType(EnvNum) = 52 Or Wk_EnvCtl.ControllerType(EnvNum) = 53 Then
                    '1～2軸
                    If Wk_EnvCtl.Connect(EnvNum, 1) And Wk_EnvCtl.Connect(EnvNum, 2) Then
                        ' For controller types 52 and 53 the axes pair up. MarkCtl index 4 homes
                        ' axes 1 and 2 together and index 5 homes axes 3 and 4, but only when both
                        ' axes of a pair are connected; otherwise each connected axis of the pair
                        ' is homed on its own object.
                        If MarkCtl(EnvNum, 4).ReturnOrigin = False Then
                            StartEnd_Controller_AllAxis = -2
                            Exit Function
                        End If
                    Else
                        For cAxis = 1 To 2
                            If Wk_EnvCtl.Connect(EnvNum, cAxis) = True Then
                                If MarkCtl(EnvNum, cAxis - 1).ReturnOrigin = False Then
                                    StartEnd_Controller_AllAxis = -2
                                    Exit Function
                                End If
                            End If
                        Next
                    End If
                    '3～4軸
                    If Wk_EnvCtl.Connect(EnvNum, 3) And Wk_EnvCtl.Connect(EnvNum, 4) Then
                        If MarkCtl(EnvNum, 5).ReturnOrigin = False Then
                            StartEnd_Controller_AllAxis = -2
                            Exit Function
                        End If
                    Else
                        For cAxis = 3 To 4
                            If Wk_EnvCtl.Connect(EnvNum, cAxis) = True Then
                                If MarkCtl(EnvNum, cAxis - 1).ReturnOrigin = False Then
                                    StartEnd_Controller_AllAxis = -2
                                    Exit Function
                                End If
                            End If
                        Next
                    End If
                Else
                    ' Any other controller type homes all axes through the single combined object
                    ' at index 4.
                    If MarkCtl(EnvNum, 4).ReturnOrigin = False Then
                        StartEnd_Controller_AllAxis = -2
                        Exit Function
                    End If
                End If
            End If
            '原点復帰
            'L-1000ｺﾝﾄﾛｰﾗの処理（1～2軸と3～4軸が別々に処理されるため）
            If Wk_EnvCtl.ControllerType(EnvNum) = 52 Or Wk_EnvCtl.ControllerType(EnvNum) = 53 Then
                '1～2軸
                If Wk_EnvCtl.Connect(EnvNum, 1) And Wk_EnvCtl.Connect(EnvNum, 2) Then
                    ' A pair move passes the two RelPos values of that pair in axis order, with
                    ' zeros for the last two arguments.
                    If MarkCtl(EnvNum, 4).MoveAllAxis(RelPos(1), RelPos(2), 0, 0) = False Then
                        StartEnd_Controller_AllAxis = -2
                        Exit Function
                    End If
                Else
                    For cAxis = 1 To 2
                        If Wk_EnvCtl.Connect(EnvNum, cAxis) = True Then
                            If MarkCtl(EnvNum, cAxis - 1).Move(RelPos(cAxis)) = False Then
                                StartEnd_Controller_AllAxis = -2
                                Exit Function
                            End If
                        End If
                    Next
                End If
                '3～4軸
                If Wk_EnvCtl.Connect(EnvNum, 3) And Wk_EnvCtl.Connect(EnvNum, 4) Then
                    If MarkCtl(EnvNum, 5).MoveAllAxis(RelPos(3), RelPos(4), 0, 0) = False Then
                        StartEnd_Controller_AllAxis = -2
                        Exit Function
                    End If
                Else
                    For cAxis = 3 To 4
                        If Wk_EnvCtl.Connect(EnvNum, cAxis) = True Then
                            If MarkCtl(EnvNum, cAxis - 1).Move(RelPos(cAxis)) = False Then
                                StartEnd_Controller_AllAxis = -2
                                Exit Function
                            End If
                        End If
                    Next
                End If
            Else
                ' One call moves all four axes, and unconnected axes contribute 0.
                If MarkCtl(EnvNum, 4).MoveAllAxis(RelPos(1), RelPos(2), RelPos(3), RelPos(4)) = False Then
                    StartEnd_Controller_AllAxis = -2
                    Exit Function
                End If
            End If
            For Work = 1 To Wk_EnvCtl.AxisNum(EnvNum)
                ' GetPosition is called on every axis after the move, and its return value is not
                ' kept here.
                MarkCtl(EnvNum, Work - 1).GetPosition()
            Next Work
            Wk_EnvCtl = Nothing
            StartEnd_Controller_AllAxis = 0
        End If
		
	End Function
	
    ''' <summary>
    ''' Main measuring loop over ExeProc(Exe_Mode): each Do pass visits every device in order,
    ''' writes one row through Set_WrtData and then decides whether to go round again. In Mes_Mode 1
    ''' the first pass measures at the current positions and arms every mark, and later passes step
    ''' each controller by one scan point until no mark is active. Mes_Mode 2 reads the axis
    ''' positions, writes one row and stops. Returns False on any failure; a stop request returns at
    ''' once without writing that pass.
    ''' </summary>
    Public Function Exe_Mesure(ByRef Exe_Mode As Short) As Boolean
		
		'変数の宣言-----------------------------------------------
		Dim IniFlg As Object
		Dim CheckTime As Single
		Dim StartTime As Single
		Dim StartDateTime As Object
		Dim IFIO As Object
		Dim cAxis(4) As Integer
		Dim cRet As Integer
		Dim Cnt, Work As Short
		Dim Cnt2 As Short
		
		Dim DvNum, EnvNum As Short
		Dim Ret_Exe As Short
		Dim SkpNxt As Short
		
		Dim MarkExe As Boolean
		Dim First_Exe As Boolean
		Dim Skip_MarkWait As Boolean
		Dim StrCell As String
		Dim Mark_Ret As Short
		'変数の初期化---------------------------------------------
		Exe_Mesure = True
		' StrCell carries the text line between Set_WrtData calls, which appends to it and empties
		' it after printing.
		StrCell = ""
		cRet = 0
		' Mark_Ret -2 records an instrument or interface failure inside the For, so the Do loop
		' stops right after it. cRet holds the last controller result: 0 or more after a move, -1
		' when a scan has finished, -2 on error.
		Mark_Ret = -1
		First_Exe = True
		'計測処理-------------------------------------------------
        If ExeProc(Exe_Mode).Exe_Cnt = 0 Then Exit Function
		
		ProgramMeasIO_TmMsg = True
		
		Dim Wk_EnvCtl As EnvControllerClass
		Wk_EnvCtl = EnvController
		' Each pass ends through one of the exits below; while controller scans run, the loop
		' keeps going until every mark is cleared.
		Do 
            For Cnt = 1 To ExeProc(Exe_Mode).Exe_Cnt
                ' A stop request leaves the function directly, so the pass in progress writes no
                ' row.
                If Exe_Stop = True Then Exit Function
                DvNum = ExeProc(Exe_Mode).Exe_Tbl(Cnt)
				EnvNum = DeviceList.Dev_Env(DvNum)
				
				If DeviceList.Dev_kind(DvNum) = 2 Then
					'計測器の場合は、測定直前までタイムメッセージは停止しない
					If EnvKeisoku.Retry_Num(EnvNum) <> 0 Then
						ProgramMeasIO_TmMsg = False
					End If
				End If
				
				'シリアル,パラレルのアクセスポート情報設定
				If DeviceList.Dev_IF(DvNum) = 1 Then
					IFIO = RSobj(DeviceList.Dev_No(DvNum))
					If Set_IO_Ini(IFIO) = False Then
						Exe_Mesure = False
						Exit Function
					End If
				ElseIf DeviceList.Dev_IF(DvNum) = 2 Then
					IFIO = GPobj(DeviceList.Dev_No(DvNum))
					If Set_IO_Ini(IFIO) = False Then
						Exe_Mesure = False
						Exit Function
					End If
				ElseIf DeviceList.Dev_IF(DvNum) = 3 Then
					IFIO = USBobj(DeviceList.Dev_No(DvNum))
					If Set_IO_Ini(IFIO) = False Then
						Exe_Mesure = False
						Exit Function
					End If
				Else
					Exe_Mesure = False
					' An unknown interface type sets Mark_Ret to -2, so the Do loop ends right
					' after this For without writing data.
					Mark_Ret = -2
					Exit For
				End If
				
				
				'IO/COM出力
				If DeviceList.Dev_kind(DvNum) = 1 Then
					
					'ｺﾝﾄﾛｰﾗのScale変更、移動
					If First_Exe = True Then
                        For Work = 0 To Wk_EnvCtl.AxisNum(EnvNum) - 1
						Next Work
					End If
					
					If Mes_Mode = 1 Then
						
						' The first pass never moves a controller; it only arms every mark and
						' sets cRet to 0, so the first row holds the starting positions.
						If First_Exe = True Then
							MarkExe = True
							Call Start_MarkList(MarkExe)
							cRet = 0
						Else
							If Mes_MarkLink = True Then
								' With Mes_MarkLink the controllers nest like the digits of a
								' counter: a controller only steps when no earlier controller in
								' ExeProc(2) is still active. Example with controllers A then B: A
								' steps on each pass until its scan returns -1 and its mark
								' clears. Later in that same pass B steps once, and
								' SetBeforeMarkList re-arms A, whose counters Exe_After has
								' already reset, so A scans again.
								If CheckBeforeMarkList(Cnt) = True Then
									Skip_MarkWait = False
								Else
									' Only a controller that actually steps in this pass gets its
									' configured wait afterwards.
									Skip_MarkWait = True
                                    If EnvController.Hokan(EnvNum) = True Then
                                        cRet = Exe_Controller_AllAxis(DvNum, EnvNum)
                                    Else
                                        cRet = Exe_Controller(DvNum, EnvNum, Exe_Mode)
                                    End If
                                    If cRet = -2 Then
										If Langage = True Then
											Call MsgBox("ｺﾝﾄﾛｰﾗの通信でエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
										Else
											Call MsgBox(My.Resources.str1030, MsgBoxStyle.Critical, My.Application.Info.Title)
										End If
										Exe_Mesure = False
										Exit For
									ElseIf cRet = -1 Then
										' -1 means this controller has run through all its scan
										' points; clearing its mark lets Check_ExeMark end the
										' loop once every mark is cleared.
										MarkExe = False
										Call Set_MarkList(DvNum, MarkExe)
									Else
										Call SetBeforeMarkList(Cnt)
									End If
								End If
							Else
                                ' Without Mes_MarkLink every controller steps on every pass
                                ' independently. Since every axis counter is reset when -1 comes
                                ' back, a controller called again after finishing starts a fresh
                                ' scan.
                                If EnvController.Hokan(EnvNum) = True Then
                                    cRet = Exe_Controller_AllAxis(DvNum, EnvNum)
                                Else
                                    cRet = Exe_Controller(DvNum, EnvNum, Exe_Mode)
                                End If
                                If cRet = -2 Then
									If Langage = True Then
										Call MsgBox("ｺﾝﾄﾛｰﾗの通信でエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
									Else
										Call MsgBox(My.Resources.str1030, MsgBoxStyle.Critical, My.Application.Info.Title)
									End If
									Exe_Mesure = False
									Exit For
								ElseIf cRet = -1 Then
									MarkExe = False
									Call Set_MarkList(DvNum, MarkExe)
								End If
								
							End If
						End If
						
					ElseIf Mes_Mode = 2 Then
                        ' Mode 2 only reads back every axis position before the single row is
                        ' written.
                        For Work = 0 To Wk_EnvCtl.AxisNum(EnvNum) - 1
                            MarkCtl(EnvNum, Work).GetPosition()
                        Next Work
					End If
					
				ElseIf DeviceList.Dev_kind(DvNum) = 2 Then
					
					If Exe_Keisoku(IFIO, EnvNum) = False Then
						If Langage = True Then
							Call MsgBox("計測器の通信でエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
						Else
							Call MsgBox(My.Resources.str1069, MsgBoxStyle.Critical, My.Application.Info.Title)
						End If
						Exe_Mesure = False
						Mark_Ret = -2
						Exit For
					End If
					
					' Mark_Ret 0 records a successful instrument exchange in this pass.
					Mark_Ret = 0
					
				ElseIf DeviceList.Dev_kind(DvNum) = 3 Then
					
					If Exe_Seigyo(IFIO, EnvNum) = False Then
						If Langage = True Then
							Call MsgBox("制御器の通信でエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
						Else
							Call MsgBox(My.Resources.str1070, MsgBoxStyle.Critical, My.Application.Info.Title)
						End If
						Exe_Mesure = False
						Mark_Ret = -2
						Exit For
					End If
					
					Mark_Ret = 0
					
				End If
				
				
				'計測待ち時間
				If Mes_MarkLink = True Then
					' With Mes_MarkLink only controllers wait, and only when they stepped in this
					' pass; measuring and control devices get no wait in this mode.
					If DeviceList.Dev_kind(DvNum) = 1 Then
						'スキップしたマーク以外は時間待をしない
						If Skip_MarkWait = True Then
                            CheckTime = ExeProc(Exe_Mode).Exe_Wait(Cnt) * 0.1
							If CheckTime <> 0 Then
								StartTime = VB.Timer
								StartDateTime = Today
								Do 
									System.Windows.Forms.Application.DoEvents()
								Loop Until Check_Timer(StartDateTime, StartTime, CheckTime) = True
							End If
						End If
					End If
				Else
                    ' Without Mes_MarkLink every device gets its wait, Exe_Wait times 0.1, on
                    ' every pass.
                    CheckTime = ExeProc(Exe_Mode).Exe_Wait(Cnt) * 0.1
					If CheckTime <> 0 Then
						StartTime = VB.Timer
						StartDateTime = Today
						Do 
							System.Windows.Forms.Application.DoEvents()
						Loop Until Check_Timer(StartDateTime, StartTime, CheckTime) = True
					End If
				End If
                If Mes_Mode = 1 Then
                    ' Mode 1 can end inside the pass. Once mark entries exist, none of them is
                    ' active and the last device has been handled, the Do loop ends without
                    ' writing this pass.
                    If ExeMark.Mark_Cnt <> 0 And Check_ExeMark() = False And Cnt >= ExeProc(Exe_Mode).Exe_Cnt Then
                        Exit Do
                    End If
                End If
			Next Cnt
			
			' From the second pass on, controllers step; any -2 from a controller or an instrument
			' stops the loop without writing a row.
			First_Exe = False
			If cRet = -2 Or Mark_Ret = -2 Then
				Exit Do
			End If

            If Mes_Mode = 2 Then
                ' Mode 2 writes exactly one row and stops, reporting a write failure as False.
                If Set_WrtData(CellNum, StrCell) = False Then
                    If Langage = True Then
                        Call MsgBox("ファイルの書込みでエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        Call MsgBox(My.Resources.str1071, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    Exe_Mesure = False
                End If
                Exit Do

            End If

            ' With no mark entries there is nothing to scan, so one row is written and the loop
            ' ends.
            If ExeMark.Mark_Cnt = 0 Then
                If Set_WrtData(CellNum, StrCell) = False Then
                    If Langage = True Then
                        Call MsgBox("ファイルの書込みでエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        Call MsgBox(My.Resources.str1071, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    Exe_Mesure = False
                End If
                Exit Do
            End If
			
            ' A negative cRet here is -1, meaning the last controller called in this pass finished
            ' its scan. The loop then ends without a row when every mark is cleared; otherwise the
            ' row is written and another pass starts.
            If cRet < 0 Then
                If Check_ExeMark() = False Then Exit Do
                '①データセット
                If Set_WrtData(CellNum, StrCell) = False Then
                    If Langage = True Then
                        Call MsgBox("ファイルの書込みでエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        Call MsgBox(My.Resources.str1071, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    Exe_Mesure = False
                    Exit Do
                End If
            Else
                ' After the row is written, cRet is set to -1, so a following pass in which no
                ' controller is called is treated as finished and ends the loop once no mark is
                ' active.
                cRet = -1
                Cnt = 1
                '①データセット
                If Set_WrtData(CellNum, StrCell) = False Then
                    If Langage = True Then
                        Call MsgBox("ファイルの書込みでエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        Call MsgBox(My.Resources.str1071, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    Exe_Mesure = False
                    Exit Do
                End If
            End If
			
		Loop 
		Wk_EnvCtl = Nothing
		
	End Function
	
    ''' <summary>
    ''' Advances a nested scan of up to four axes by exactly one step per call, keeping its place in
    ''' EnvController.ExeCurrent between calls. The axes are ordered by ExeTurn, the first being
    ''' innermost. The innermost axis moves until its counter passes ExePoint; then Exe_After
    ''' returns or reverses it and resets it, and the next axis moves once, like an odometer.
    ''' Returns the Exe_Move result after a move, -2 on any failure, and -1 once every axis has
    ''' passed its last point and all counters are back at 1.
    ''' </summary>
    Public Function Exe_Controller(ByRef DvNum As Short, ByRef EnvNum As Short, ByRef ExPos As Short) As Integer
		
		'変数の宣言-----------------------------------------------
		Dim cAxis As Integer
		Dim Num_X, Num_Y, Num_PH, Num_Z As Short
		'変数の初期化---------------------------------------------
		Dim Wk_EnvCtl As EnvControllerClass
		Wk_EnvCtl = EnvController
		'IO/COM出力-------------------------------------------------------------------------
		If Exe_Speed(DvNum, EnvNum) = False Then
			Exe_Controller = -2
			Exit Function
		End If
		'４軸同時制御データ作成
		For Num_Z = Wk_EnvCtl.ExeCurrent(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 4)) To Wk_EnvCtl.ExePoint(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 4)) + 1
			For Num_PH = Wk_EnvCtl.ExeCurrent(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 3)) To Wk_EnvCtl.ExePoint(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 3)) + 1
				For Num_Y = Wk_EnvCtl.ExeCurrent(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 2)) To Wk_EnvCtl.ExePoint(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 2)) + 1
					For Num_X = Wk_EnvCtl.ExeCurrent(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 1)) To Wk_EnvCtl.ExePoint(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 1)) + 1
						If Num_X = Wk_EnvCtl.ExePoint(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 1)) + 1 Then
							Exit For
						End If
                        '1軸データ作成
                        Exe_Controller = Exe_Move(Wk_EnvCtl.ExeTurn(EnvNum, 1), DvNum, EnvNum, ExPos)
						' -1 from Exe_Move means the axis is not connected; leaving the loop lets
						' the next axis take this step, so unconnected axes are passed through.
						If Exe_Controller = -1 Then
							'軸間マーク処理スキップ
							Exit For
						End If
						' Whether the move succeeded or failed, the call ends here with the move's
						' result as the return value.
						Exit Function
					Next Num_X
					'計測毎処理
					If Exe_After(Wk_EnvCtl.ExeTurn(EnvNum, 1), DvNum, EnvNum, ExPos) = False Then
						Exe_Controller = -2
						Exit Function
					End If
					If Num_Y = Wk_EnvCtl.ExePoint(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 2)) + 1 Then
						Exit For
					End If
                    '1軸データ作成
                    Exe_Controller = Exe_Move(Wk_EnvCtl.ExeTurn(EnvNum, 2), DvNum, EnvNum, ExPos)
					If Exe_Controller = -1 Then
						'軸間マーク処理スキップ
						Exit For
					End If
					Exit Function
				Next Num_Y
				'計測毎処理
				If Exe_After(Wk_EnvCtl.ExeTurn(EnvNum, 2), DvNum, EnvNum, ExPos) = False Then
					Exe_Controller = -2
					Exit Function
				End If
				If Num_PH = Wk_EnvCtl.ExePoint(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 3)) + 1 Then
					Exit For
				End If
                '1軸データ作成
                Exe_Controller = Exe_Move(Wk_EnvCtl.ExeTurn(EnvNum, 3), DvNum, EnvNum, ExPos)
				If Exe_Controller = -1 Then
					'軸間マーク処理スキップ
					Exit For
				End If
				Exit Function
			Next Num_PH
			'計測毎処理
			If Exe_After(Wk_EnvCtl.ExeTurn(EnvNum, 3), DvNum, EnvNum, ExPos) = False Then
				Exe_Controller = -2
				Exit Function
			End If
			If Num_Z = Wk_EnvCtl.ExePoint(EnvNum, Wk_EnvCtl.ExeTurn(EnvNum, 4)) + 1 Then
				Exit For
			End If
			'４軸同時制御データ作成
            Exe_Controller = Exe_Move(Wk_EnvCtl.ExeTurn(EnvNum, 4), DvNum, EnvNum, ExPos)
			If Exe_Controller = -1 Then
				'軸間マーク処理スキップ
				Exit For
			End If
			Exit Function
		Next Num_Z
		'計測毎処理
		If Exe_After(Wk_EnvCtl.ExeTurn(EnvNum, 4), DvNum, EnvNum, ExPos) = False Then
			Exe_Controller = -2
			Exit Function
		End If
		
		Wk_EnvCtl = Nothing
		' -1 tells Exe_Mesure that this controller's scan is complete.
		Exe_Controller = -1
		
	End Function
	
    ''' <summary>
    ''' Step-per-call scan in which all connected axes move together. The step count is the smallest
    ''' ExePoint among the connected axes, and axis 1's ExeCurrent serves as the shared counter
    ''' because Exe_Move_AllAxis raises every axis counter. Example: connected ExePoint values 5 and
    ''' 3 give Num 3, so three calls move and the fourth runs Exe_After_AllAxis and returns -1.
    ''' Returns 0 after a move and -2 on failure.
    ''' </summary>
    Public Function Exe_Controller_AllAxis(ByRef DvNum As Short, ByRef EnvNum As Short) As Integer
		
		'変数の宣言-----------------------------------------------
		Dim cAxis, Work, Num As Short
		'変数の初期化---------------------------------------------
		Dim Wk_EnvCtl As EnvControllerClass
		Wk_EnvCtl = EnvController
		Num = 0
		For Work = 1 To Wk_EnvCtl.AxisNum(EnvNum)
			If Wk_EnvCtl.Connect(EnvNum, Work) = True Then
				' Num 0 means it is not yet set, so the first connected axis sets it. With no
				' connected axis Num stays 0, and the first call already finishes the scan.
				If Num = 0 Then
					Num = Wk_EnvCtl.ExePoint(EnvNum, Work)
				ElseIf Num > Wk_EnvCtl.ExePoint(EnvNum, Work) Then 
					Num = Wk_EnvCtl.ExePoint(EnvNum, Work)
				End If
			End If
		Next 
		
        If Exe_Speed(DvNum, EnvNum) = False Then
            Exe_Controller_AllAxis = -2
            Exit Function
        End If
        '全軸同時制御データ作成
        For Work = Wk_EnvCtl.ExeCurrent(EnvNum, 1) To Num + 1
            If Work = Num + 1 Then
                Exit For
            End If
            Exe_Controller_AllAxis = Exe_Move_AllAxis(EnvNum)
            Exit Function
        Next Work
        '計測毎処理
        If Exe_After_AllAxis(EnvNum) = False Then
            Exe_Controller_AllAxis = -2
            Exit Function
        Else
            Wk_EnvCtl = Nothing
            Exe_Controller_AllAxis = -1
        End If
		
	End Function

    ''' <summary>
    ''' Sends the control device's command string and, when an expected reply is configured, reads
    ''' one reply and requires it to match. An empty command means there is nothing to do and
    ''' returns True; a failed write or read, or a mismatching reply, returns False.
    ''' </summary>
    Public Function Exe_Seigyo(ByRef IF_IO As Object, ByRef EnvNum As Short) As Boolean
        
		'変数の宣言-----------------------------------------------
		Dim IFwkstr As String
		Dim SepPos As Short
		'変数の初期化---------------------------------------------
		Exe_Seigyo = True
		
        If EnvSeigyo.Wrt_Str(EnvNum) = "" Then
            Exit Function
        End If
		
        If IF_IO.SGIOWrite(EnvSeigyo.Wrt_Str(EnvNum)) = False Then
            Exe_Seigyo = False
            Exit Function
        End If
		
        If EnvSeigyo.Red_Str(EnvNum) <> "" Then
            IFwkstr = ""
            If IF_IO.SGIORead(IFwkstr) = False Then
                Exe_Seigyo = False
                Exit Function
            End If
			'デリミタ設定
			If IF_IO.Delimiter <> "" Then
				' The reply is cut before the first delimiter: with delimiter ";" a reply "OK;1"
				' is compared as "OK", and a reply without the delimiter is compared whole.
				SepPos = InStr(1, IFwkstr, IF_IO.Delimiter)
				If SepPos <> 0 Then
					IFwkstr = Mid(IFwkstr, 1, SepPos - 1)
				End If
			End If
            ' StrComp gives 0 for equal strings and any nonzero result counts as True here, so
            ' only a reply StrComp rates equal to Red_Str passes.
            If StrComp(EnvSeigyo.Red_Str(EnvNum), IFwkstr) Then
                Exe_Seigyo = False
                Exit Function
            End If
        End If
		
	End Function
	
    ''' <summary>
    ''' Sends Wrt_Str and reads the reply. The reading is taken Dummy_Num + 1 times, and each
    ''' reading is tried up to Retry_Num + 1 times until it succeeds. Example: Dummy_Num 2 and
    ''' Retry_Num 1 give three readings of up to two attempts each. Red_Str keeps the last reply,
    ''' cut at the delimiter, so earlier readings are discarded. The result reflects only the final
    ''' attempt, and a stop request returns True.
    ''' </summary>
    Public Function Exe_Keisoku(ByRef IF_IO As Object, ByRef EnvNum As Short) As Boolean
		
		'変数の宣言-----------------------------------------------
		Dim CheckTime As Single
		Dim StartTime As Single
		Dim StartDateTime As Object
		Dim IFwkstr As String
		Dim SepPos, Cnt1, Cnt2 As Short
		Dim Ret As Boolean
		'変数の初期化---------------------------------------------
		Exe_Keisoku = True
		'送信
        If EnvKeisoku.Wrt_Str(EnvNum) = "" Then
            ' An empty command skips the device and counts as success, leaving Red_Str as it was.
            Exit Function
        End If
		
		'受信データクリア
        EnvKeisoku.Red_Str(EnvNum) = ""
		
        ' If Dummy_Num or Retry_Num is negative, a loop never runs and Ret keeps its initial
        ' False, so the device is reported as failed.
        For Cnt1 = 0 To EnvKeisoku.Dummy_Num(EnvNum)
            If Exe_Stop = True Then
                Exe_Keisoku = True
                Exit Function
            End If
            For Cnt2 = 0 To EnvKeisoku.Retry_Num(EnvNum)
                If Exe_Stop = True Then
                    Exe_Keisoku = True
                    Exit Function
                End If
				Ret = True
                If IF_IO.SGIOWrite(EnvKeisoku.Wrt_Str(EnvNum)) = False Then
                    Ret = False
                Else
                    Ret = True
                    '読込待ち
                    CheckTime = EnvKeisoku.Read_Wait(EnvNum)
                    StartTime = VB.Timer
                    StartDateTime = Today
                    Do 
                        System.Windows.Forms.Application.DoEvents()
                    Loop Until Check_Timer(StartDateTime, StartTime, CheckTime)
					
                    '読込
                    IFwkstr = ""
                    If IF_IO.SGIORead(IFwkstr) = False Then
                        Ret = False
                    Else
                        Ret = True
                    End If
                    ' Red_Str takes the reply, cut at the delimiter when one is configured and
                    ' found. After a failed read it keeps whatever an earlier reading in this call
                    ' stored, or stays empty.
                    If IF_IO.Delimiter <> "" Then
                        SepPos = InStr(1, IFwkstr, IF_IO.Delimiter)
                        If SepPos <> 0 Then
                            IFwkstr = Mid(IFwkstr, 1, SepPos - 1)
                            EnvKeisoku.Red_Str(EnvNum) = IFwkstr
                        End If
                    End If
                    If Ret = True Then EnvKeisoku.Red_Str(EnvNum) = IFwkstr
                End If
                ' The retry pause only follows a failed attempt, and only when both Retry_Interval
                ' and Retry_Num are positive; a stop request cuts it short.
                If Ret = False And EnvKeisoku.Retry_Interval(EnvNum) > 0 And EnvKeisoku.Retry_Num(EnvNum) > 0 Then
                    CheckTime = EnvKeisoku.Retry_Interval(EnvNum)
                    StartTime = VB.Timer
                    StartDateTime = Today
                    Do 
                        System.Windows.Forms.Application.DoEvents()
                    Loop Until Exe_Stop = True OrElse Check_Timer(StartDateTime, StartTime, CheckTime)
                End If
                ' A success ends the retries for this reading; a failure on the last retry leaves
                ' Ret False, and the next dummy reading is still taken.
                If Ret = True Then Exit For
            Next Cnt2
        Next Cnt1
		Exe_Keisoku = Ret
		
	End Function
	
    ''' <summary>
    ''' Moves one axis by one pitch within a scan and performs the per-point I/O around the move: an
    ''' optional pre-signal, the move, a trigger, an output counter and finally ExeCurrent + 1.
    ''' Returns -1 when the axis is not connected, and nothing changes then. Returns -2 on any
    ''' device failure, leaving ExeCurrent as it was. After a move it returns Abs(Pitch) converted
    ''' to Integer, so a pitch of 0.3 returns 0; when ZeroFlg skips the move it returns 0.
    ''' </summary>
    Public Function Exe_Move(ByRef cAxis As Short, ByRef DvNum As Short, ByRef EnvNum As Short, ByRef ExPos As Short, Optional ByRef ZeroFlg As Boolean = False) As Integer
		
		'変数の宣言-----------------------------------------------
		Dim RelPos As Double
		'変数の初期化---------------------------------------------
		Dim Wk_EnvCtl As EnvControllerClass
		Wk_EnvCtl = EnvController
		'IO/COM出力-------------------------------------------------------------------------
		'接続されていない？
        If EnvController.Connect(EnvNum, cAxis) = False Then
            Exe_Move = -1
            Exit Function
        End If
		' ExeDir gives the sweep direction, which Exe_After flips between sweeps when SetPos is
		' False.
		If EnvController.ExeDir(EnvNum, cAxis) = False Then
            RelPos = -1D * CDec(Wk_EnvCtl.Pitch(EnvNum, cAxis))
        Else
            RelPos = Wk_EnvCtl.Pitch(EnvNum, cAxis)
        End If
        '前処理
        If EnvController.IOsign(EnvNum) > 0 And EnvController.IOmode(EnvNum) = True Then
            If MarkCtl(EnvNum, cAxis - 1).OutputIO(0) = False Then
                Exe_Move = -2
                Exit Function
            End If
        End If
        '移動（必要な時）
        If ZeroFlg = False Then
            ' After a successful move, ExeCPos accumulates the signed distance travelled since the
            ' last return, which Exe_After uses to move back: three steps of -0.5 leave -1.5, and
            ' the return move is then +1.5.
            If MarkCtl(EnvNum, cAxis - 1).Move(RelPos) = False Then
                Exe_Move = -2
                Exit Function
            End If
            '移動カレント位置設定
            Wk_EnvCtl.ExeCPos(EnvNum, cAxis) = CDec(Wk_EnvCtl.ExeCPos(EnvNum, cAxis)) + CDec(RelPos)
            Exe_Move = System.Math.Abs(Wk_EnvCtl.Pitch(EnvNum, cAxis))
        Else
            Exe_Move = 0
        End If

        '移動完了、トリガー出力
        If EnvController.Trigger(EnvNum) = True Then
            If MarkCtl(EnvNum, cAxis - 1).Trigger = False Then
                Exe_Move = -2
                Exit Function
            End If
        End If

        '後処理
        '出力カウンタ
        If EnvController.IOsign(EnvNum) > 0 Then
            ' Outside IO mode, ExeBit counts 1, 2 and on up to IOsign and then wraps to 1, and
            ' values below 1, such as the 0 from Set_Start_Data, restart at 1. Example with IOsign
            ' 3: 0 becomes 1, 1 becomes 2, 2 becomes 3 and 3 becomes 1. In IO mode it is always
            ' IOsign.
            If EnvController.IOmode(EnvNum) = False Then
                If EnvController.ExeBit(EnvNum) >= EnvController.IOsign(EnvNum) Then
                    EnvController.ExeBit(EnvNum) = 1
                Else
                    If EnvController.ExeBit(EnvNum) < 1 Then
                        EnvController.ExeBit(EnvNum) = 1
                    Else
                        EnvController.ExeBit(EnvNum) = EnvController.ExeBit(EnvNum) + 1
                    End If
                End If
            Else
                EnvController.ExeBit(EnvNum) = EnvController.IOsign(EnvNum)
            End If
            If MarkCtl(EnvNum, cAxis - 1).OutputIO(EnvController.ExeBit(EnvNum)) = False Then
                Exe_Move = -2
                Exit Function
            End If
        End If
        'カレントインクリメント
        Wk_EnvCtl.ExeCurrent(EnvNum, cAxis) = Wk_EnvCtl.ExeCurrent(EnvNum, cAxis) + 1
        Wk_EnvCtl = Nothing
		
	End Function
	
    ''' <summary>
    ''' Moves every connected axis one pitch at once and performs the same per-point I/O as
    ''' Exe_Move, but the signals, trigger and output all go through axis object 0. Returns 0 after
    ''' the move or -2 on the first failure; on failure the ExeCurrent counters are not advanced.
    ''' </summary>
    Public Function Exe_Move_AllAxis(ByRef EnvNum As Short) As Integer
		
		'変数の宣言-----------------------------------------------
		Dim cAxis As Short
		Dim RelPos(4) As Double
		'変数の初期化---------------------------------------------
		Dim Wk_EnvCtl As EnvControllerClass
		Wk_EnvCtl = EnvController
		'IO/COM出力-------------------------------------------------------------------------
        '移動量
        For cAxis = 1 To Wk_EnvCtl.AxisNum(EnvNum)
            If Wk_EnvCtl.Connect(EnvNum, cAxis) = True Then
                If Wk_EnvCtl.ExeDir(EnvNum, cAxis) = False Then
                    RelPos(cAxis) = -1D * CDec(Wk_EnvCtl.Pitch(EnvNum, cAxis))
                Else
                    RelPos(cAxis) = Wk_EnvCtl.Pitch(EnvNum, cAxis)
                End If
            Else
                ' Unconnected axes get a zero move and stay where they are.
                RelPos(cAxis) = 0
            End If
        Next
        '前処理
        If Wk_EnvCtl.IOsign(EnvNum) > 0 And Wk_EnvCtl.IOmode(EnvNum) = True Then
            If MarkCtl(EnvNum, 0).OutputIO(0) = False Then
                Exe_Move_AllAxis = -2
                Exit Function
            End If
        End If
        '移動
        'L-1000ｺﾝﾄﾛｰﾗの処理（1～2軸と3～4軸が別々に処理されるため）
        If Wk_EnvCtl.ControllerType(EnvNum) = 52 Or Wk_EnvCtl.ControllerType(EnvNum) = 53 Then
            '1～2軸
            If Wk_EnvCtl.Connect(EnvNum, 1) And Wk_EnvCtl.Connect(EnvNum, 2) Then
                ' Same pairing as for homing: index 4 moves axes 1 and 2 together and index 5
                ' moves axes 3 and 4, each only when both axes of the pair are connected.
                If MarkCtl(EnvNum, 4).MoveAllAxis(RelPos(1), RelPos(2), 0, 0) = False Then
                    Exe_Move_AllAxis = -2
                    Exit Function
                End If
            Else
                For cAxis = 1 To 2
                    If Wk_EnvCtl.Connect(EnvNum, cAxis) = True Then
                        If MarkCtl(EnvNum, cAxis - 1).Move(RelPos(cAxis)) = False Then
                            Exe_Move_AllAxis = -2
                            Exit Function
                        End If
                    End If
                Next
            End If
            '3～4軸
            If Wk_EnvCtl.Connect(EnvNum, 3) And Wk_EnvCtl.Connect(EnvNum, 4) Then
                If MarkCtl(EnvNum, 5).MoveAllAxis(RelPos(3), RelPos(4), 0, 0) = False Then
                    Exe_Move_AllAxis = -2
                    Exit Function
                End If
            Else
                For cAxis = 3 To 4
                    If Wk_EnvCtl.Connect(EnvNum, cAxis) = True Then
                        If MarkCtl(EnvNum, cAxis - 1).Move(RelPos(cAxis)) = False Then
                            Exe_Move_AllAxis = -2
                            Exit Function
                        End If
                    End If
                Next
            End If
        Else
            If MarkCtl(EnvNum, 4).MoveAllAxis(RelPos(1), RelPos(2), RelPos(3), RelPos(4)) = False Then
                Exe_Move_AllAxis = -2
                Exit Function
            End If
        End If
        '移動カレント位置設定
        For cAxis = 1 To Wk_EnvCtl.AxisNum(EnvNum)
            ' Each axis is read back, and its ExeCPos gains its share of the move so that
            ' Exe_After_AllAxis can return the whole group.
            MarkCtl(EnvNum, cAxis - 1).GetPosition()
            Wk_EnvCtl.ExeCPos(EnvNum, cAxis) = CDec(Wk_EnvCtl.ExeCPos(EnvNum, cAxis)) + CDec(RelPos(cAxis))
        Next cAxis
        Exe_Move_AllAxis = 0

        '移動完了、トリガー出力
        If Wk_EnvCtl.Trigger(EnvNum) = True Then
            If MarkCtl(EnvNum, 0).Trigger = False Then
                Exe_Move_AllAxis = -2
                Exit Function
            End If
        End If

        '後処理
        '出力カウンタ
        If Wk_EnvCtl.IOsign(EnvNum) > 0 Then
            If Wk_EnvCtl.IOmode(EnvNum) = False Then
                ' Same wrapping output counter as in Exe_Move, kept per environment rather than
                ' per axis.
                If Wk_EnvCtl.ExeBit(EnvNum) >= Wk_EnvCtl.IOsign(EnvNum) Then
                    Wk_EnvCtl.ExeBit(EnvNum) = 1
                Else
                    If Wk_EnvCtl.ExeBit(EnvNum) < 1 Then
                        Wk_EnvCtl.ExeBit(EnvNum) = 1
                    Else
                        Wk_EnvCtl.ExeBit(EnvNum) = Wk_EnvCtl.ExeBit(EnvNum) + 1
                    End If
                End If
            Else
                Wk_EnvCtl.ExeBit(EnvNum) = Wk_EnvCtl.IOsign(EnvNum)
            End If
            If MarkCtl(EnvNum, 0).OutputIO(EnvController.ExeBit(EnvNum)) = False Then
                Exe_Move_AllAxis = -2
                Exit Function
            End If
        End If
        'カレントインクリメント
        For cAxis = 1 To Wk_EnvCtl.AxisNum(EnvNum)
            ' Every axis counter, connected or not, advances together, and Exe_Controller_AllAxis
            ' reads axis 1's counter as its step count.
            Wk_EnvCtl.ExeCurrent(EnvNum, cAxis) = Wk_EnvCtl.ExeCurrent(EnvNum, cAxis) + 1
        Next cAxis
        Wk_EnvCtl = Nothing

    End Function

    ''' <summary>
    ''' Ends the sweep of one axis. With SetPos True the axis moves back by its accumulated ExeCPos
    ''' and that distance is cleared; otherwise only ExeDir is flipped, so the next sweep runs the
    ''' other way from where this one stopped. Either way ExeCurrent goes back to 1. An unconnected
    ''' axis returns True untouched, and a failed return move gives False and leaves ExeCPos and
    ''' ExeCurrent unchanged.
    ''' </summary>
    Public Function Exe_After(ByRef cAxis As Short, ByRef DvNum As Short, ByRef EnvNum As Short, ByRef ExPos As Short) As Boolean

        Dim RelPos As Double

        Exe_After = True

        If EnvController.Connect(EnvNum, cAxis) = False Then Exit Function
        '戻り移動の有無チェック
        With EnvController
            '措置を加えた
            If EnvController.SetPos(EnvNum, cAxis) = True Then
                ' ExeCPos holds the signed distance of this sweep, so moving by its negative
                ' brings the axis back to where the sweep began.
                If MarkCtl(EnvNum, cAxis - 1).Move(-1 * .ExeCPos(EnvNum, cAxis)) = False Then
                    Exe_After = False
                    Exit Function
                Else
                    '戻り距離クリア
                    .ExeCPos(EnvNum, cAxis) = 0
                End If
            Else
                '方向反転
                EnvController.ExeDir(EnvNum, cAxis) = Not EnvController.ExeDir(EnvNum, cAxis)
            End If
            'カレント位置設定
            .ExeCurrent(EnvNum, cAxis) = 1
        End With

    End Function

    ''' <summary>
    ''' Ends the sweep of all axes together. The SetPos of the first connected axis decides for the
    ''' whole group: when it is True, every connected axis is moved back by its ExeCPos through the
    ''' same paired or combined calls as Exe_Move_AllAxis, and ExeCPos is cleared. ExeDir is never
    ''' changed here. Every axis counter is then reset to 1, and a failed move returns False before
    ''' any counter is reset.
    ''' </summary>
    Public Function Exe_After_AllAxis(ByRef EnvNum As Short) As Boolean
		
		'変数の宣言-----------------------------------------------
		Dim cAxis As Short
		Dim RelPos(4) As Double
		
		'変数の初期化---------------------------------------------
		Exe_After_AllAxis = True
		'計測毎処理
		'戻り移動の有無チェック
		With EnvController
            Dim setPosFlag As Boolean
            Dim wk As Short
            For wk = 1 To .AxisNum(EnvNum)
                If .Connect(EnvNum, wk) = True Then
                    setPosFlag = .SetPos(EnvNum, wk)
                    Exit For
                End If
            Next
            ' With no connected axis setPosFlag stays False, so nothing moves and only the
            ' counters are reset.
            If setPosFlag = True Then
                For cAxis = 1 To .AxisNum(EnvNum)
                    If .Connect(EnvNum, cAxis) = True Then
                        RelPos(cAxis) = -1 * .ExeCPos(EnvNum, cAxis)
                    Else
                        RelPos(cAxis) = 0
                    End If
                Next cAxis
                '原点復帰
                'L-1000ｺﾝﾄﾛｰﾗの処理（1～2軸と3～4軸が別々に処理されるため）
                If .ControllerType(EnvNum) = 52 Or .ControllerType(EnvNum) = 53 Then
                    '1～2軸
                    If .Connect(EnvNum, 1) And .Connect(EnvNum, 2) Then
                        If MarkCtl(EnvNum, 4).MoveAllAxis(RelPos(1), RelPos(2), 0, 0) = False Then
                            Exe_After_AllAxis = False
                            Exit Function
                        End If
                    Else
                        For cAxis = 1 To 2
                            If .Connect(EnvNum, cAxis) = True Then
                                If MarkCtl(EnvNum, cAxis - 1).Move(RelPos(cAxis)) = False Then
                                    Exe_After_AllAxis = False
                                    Exit Function
                                End If
                            End If
                        Next
                    End If
                    '3～4軸
                    If .Connect(EnvNum, 3) And .Connect(EnvNum, 4) Then
                        If MarkCtl(EnvNum, 5).MoveAllAxis(RelPos(3), RelPos(4), 0, 0) = False Then
                            Exe_After_AllAxis = False
                            Exit Function
                        End If
                    Else
                        For cAxis = 3 To 4
                            If .Connect(EnvNum, cAxis) = True Then
                                If MarkCtl(EnvNum, cAxis - 1).Move(RelPos(cAxis)) = False Then
                                    Exe_After_AllAxis = False
                                    Exit Function
                                End If
                            End If
                        Next
                    End If
                Else
                    If MarkCtl(EnvNum, 4).MoveAllAxis(RelPos(1), RelPos(2), RelPos(3), RelPos(4)) = False Then
                        Exe_After_AllAxis = False
                        Exit Function
                    End If
                End If
                '位置クリア
                For cAxis = 1 To .AxisNum(EnvNum)
                    MarkCtl(EnvNum, cAxis - 1).GetPosition()
                    .ExeCPos(EnvNum, cAxis) = 0
                Next cAxis
            End If
            'カレント位置設定
            For cAxis = 1 To .AxisNum(EnvNum)
                .ExeCurrent(EnvNum, cAxis) = 1
            Next cAxis
        End With

    End Function

    ''' <summary>
    ''' Loads speed settings into the controller before a move sequence, choosing the call from the
    ''' device's Dev_Mark code. Codes 1, 2, 3, or 5 without AnsMode send the axis 1 and axis 2
    ''' settings plus Range in one call on axis object 0, and code 4 sends a shorter set on axis
    ''' object 0. Codes 12, 13, 14, 31 to 34 and 70 set nothing and succeed. Any other code sets
    ''' each axis object separately and stops at the first failure.
    ''' </summary>
    Public Function Exe_Speed(ByRef DvNum As Short, ByRef EnvNum As Short) As Boolean
		
		'変数の宣言-----------------------------------------------
		Dim Dev_No, CmdNum As Short
		
		'変数の初期化---------------------------------------------
		Exe_Speed = True
        Dev_No = DeviceList.Dev_Mark(DvNum)
        If Dev_No = 3 Or Dev_No = 2 Or Dev_No = 1 Or (Dev_No = 5 And EnvController.AnsMode(EnvNum) = False) Then
            If MarkCtl(EnvNum, 0).SetSpeed(EnvController.MinSpeed(EnvNum, 1), EnvController.MaxSpeed(EnvNum, 1), EnvController.RateSpeed(EnvNum, 1), EnvController.MinSpeed(EnvNum, 2), EnvController.MaxSpeed(EnvNum, 2), EnvController.RateSpeed(EnvNum, 2), , , , , , , EnvController.Range(EnvNum, 1)) = False Then
                Exe_Speed = False
            End If
        ElseIf Dev_No = 4 Then
            If MarkCtl(EnvNum, 0).SetSpeed(EnvController.MinSpeed(EnvNum, 1), EnvController.MinSpeed(EnvNum, 2), EnvController.RateSpeed(EnvNum, 1), , , , , , , , , , EnvController.Range(EnvNum, 1)) = False Then
                Exe_Speed = False
            End If
        ElseIf Dev_No = 12 Or Dev_No = 13 Or Dev_No = 14 Or Dev_No = 33 Or Dev_No = 31 Or Dev_No = 32 Or Dev_No = 34 Or Dev_No = 70 Then
        Else
            ' The settings are 1-based in EnvController while the axis objects are 0-based, so
            ' object CmdNum takes the settings of axis CmdNum + 1.
            For CmdNum = 0 To EnvController.AxisNum(EnvNum) - 1
                If MarkCtl(EnvNum, CmdNum).SetSpeed(EnvController.MinSpeed(EnvNum, CmdNum + 1), EnvController.MaxSpeed(EnvNum, CmdNum + 1), EnvController.RateSpeed(EnvNum, CmdNum + 1)) = False Then
                    Exe_Speed = False
                    Exit For
                End If
            Next
        End If
		
	End Function
	
    ''' <summary>
    ''' Resets the scan state before a run: ExeDir forward and ExeCurrent 1 on axes 1 to 4, and
    ''' ExeBit 0. EnvNum 0 resets all 32 environments, 1 to 32 resets only that one, and any other
    ''' value does nothing. Exe_Controller and Exe_Controller_AllAxis start from these counters, so
    ''' after this reset a scan begins at its first point.
    ''' </summary>
    Public Sub Set_Start_Data(ByRef EnvNum As Short)
		
		'変数の宣言-----------------------------------------------
		Dim Cnt_Env, cAxis As Short
        
		'変数の初期化---------------------------------------------
        If EnvNum = 0 Then
            For Cnt_Env = 1 To 32
                For cAxis = 1 To 4
                    EnvController.ExeDir(Cnt_Env, cAxis) = True
                    EnvController.ExeCurrent(Cnt_Env, cAxis) = 1
                Next cAxis
                EnvController.ExeBit(Cnt_Env) = 0
            Next Cnt_Env
        ElseIf EnvNum >= 1 And EnvNum <= 32 Then
            For cAxis = 1 To 4
                EnvController.ExeDir(EnvNum, cAxis) = True
                EnvController.ExeCurrent(EnvNum, cAxis) = 1
            Next cAxis
            EnvController.ExeBit(EnvNum) = 0
        End If
		
	End Sub
	
    ''' <summary>
    ''' Records the starting position of every axis of each controller in the mark table into
    ''' ExeIniPos and clears ExeCPos, preparing each device's interface first. Each axis must report
    ''' ready before it is read. A not-ready axis, a missing interface or an unknown interface type
    ''' returns False and stops there. Exe_SetIniPos later moves the axes back to these positions.
    ''' </summary>
    Public Function Exe_GetIniPos(ByRef Exe_Mode As Short) As Boolean
		
		'変数の宣言-----------------------------------------------
		Dim IniFlg As Object
		Dim IFIO As Object
		Dim SetPos As Double
		Dim CheckTime As Single
		Dim DvNum, EnvNum, AxisNum, Work As Short
		Dim CPos As String
		Dim Wk_EnvCtl As EnvControllerClass
		Wk_EnvCtl = EnvController
        
		'変数の初期化---------------------------------------------
        Exe_GetIniPos = True
        '計測対象があるか？
        If ExeMark.Mark_Cnt = 0 Then Exit Function
        For Work = 1 To ExeMark.Mark_Cnt
            DvNum = ExeMark.Mark_Tbl(Work)
            EnvNum = DeviceList.Dev_Env(DvNum)
            'シリアル,パラレルのアクセスポート情報設定
            If DeviceList.Dev_IF(DvNum) = 1 Then
                IFIO = RSobj(DeviceList.Dev_No(DvNum))
                If Set_IO_Ini(IFIO) = False Then
                    Exe_GetIniPos = False
                    Exit Function
                End If
            ElseIf DeviceList.Dev_IF(DvNum) = 2 Then
                IFIO = GPobj(DeviceList.Dev_No(DvNum))
                If Set_IO_Ini(IFIO) = False Then
                    Exe_GetIniPos = False
                    Exit Function
                End If
            ElseIf DeviceList.Dev_IF(DvNum) = 3 Then
                IFIO = USBobj(DeviceList.Dev_No(DvNum))
                If Set_IO_Ini(IFIO) = False Then
                    Exe_GetIniPos = False
                    Exit Function
                End If
            Else
                Exe_GetIniPos = False
                Exit Function
            End If
            If DeviceList.Dev_kind(DvNum) = 1 Then
                For AxisNum = 1 To Wk_EnvCtl.AxisNum(EnvNum)
                    If MarkCtl(EnvNum, AxisNum - 1).Wait_Ready = False Then
                        Exe_GetIniPos = False
                        Exit Function
                    End If
                    CPos = MarkCtl(EnvNum, AxisNum - 1).GetPosition()
                    ' GetPosition's result goes through CDbl, which raises an exception for text
                    ' that is not a number, and this function does not catch it.
                    Wk_EnvCtl.ExeIniPos(EnvNum, AxisNum) = CDbl(CPos)
                    Wk_EnvCtl.ExeCPos(EnvNum, AxisNum) = 0
                Next
            End If
        Next
        Wk_EnvCtl = Nothing
		
	End Function
	
    ''' <summary>
    ''' Moves each axis of every controller in the mark table back to the position Exe_GetIniPos
    ''' recorded, so it must follow that call. The move is relative: a current position of 12.5 and
    ''' a recorded 10.0 give DelPos -2.5. Interfaces are not prepared here, and the first failed
    ''' move returns False.
    ''' </summary>
    Public Function Exe_SetIniPos(ByRef Exe_Mode As Short) As Boolean
		
		'変数の宣言-----------------------------------------------
		Dim SetPos, DelPos As Double
		Dim DvNum, EnvNum, AxisNum, Work As Short
		Dim Wk_EnvCtl As EnvControllerClass
		Wk_EnvCtl = EnvController
		'変数の初期化---------------------------------------------
        Exe_SetIniPos = True
        If ExeMark.Mark_Cnt = 0 Then Exit Function
        For Work = 1 To ExeMark.Mark_Cnt
            DvNum = ExeMark.Mark_Tbl(Work)
            EnvNum = DeviceList.Dev_Env(DvNum)
            If DeviceList.Dev_kind(DvNum) = 1 Then
                For AxisNum = 1 To Wk_EnvCtl.AxisNum(EnvNum)
                    SetPos = MarkCtl(EnvNum, AxisNum - 1).GetPosition()
                    DelPos = ((CDec(SetPos) - CDec(Wk_EnvCtl.ExeIniPos(EnvNum, AxisNum))) * -1D)
                    If MarkCtl(EnvNum, AxisNum - 1).Move(DelPos) = False Then
                        Exe_SetIniPos = False
                        Exit Function
                    End If
                    Wk_EnvCtl.ExeCPos(EnvNum, AxisNum) = 0
                Next
            End If
        Next
        Wk_EnvCtl = Nothing
		
	End Function
	
    ''' <summary>
    ''' Opens the output chosen by OutputFormat and writes the header: 1 is a text file and 2 an
    ''' Excel workbook, while any other value opens nothing and returns True with CellNum 0. On
    ''' success, CellNum holds the column count from Set_TitleData for use by Set_WrtData. A
    ''' cancelled name prompt, an Excel header wider than 256 columns, a failed ReadyExcelFile or
    ''' any runtime error returns False.
    ''' </summary>
    Public Function Open_File() As Boolean
		
		Dim Ret As Short
		Dim FileName As String
		Dim tData As String
		'変数の初期化
		Open_File = True
		tData = ""
		Ret = 0
		'ファイル名は設定したか？
		On Error GoTo No_File
		If OutputFormat = 1 Then
			If OutputFile = "" Then
				' An empty name offers SGdata.txt in the program folder; accepting it also stores
				' the name in OutputFile and in the main form's text box.
				FileName = My.Application.Info.DirectoryPath & "\SGdata.txt"
				If Langage = True Then
					If MsgBox("結果出力先のファイル名がありません。" & vbCrLf & "ファイル[" & FileName & "]に出力しますか？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, My.Application.Info.Title) = MsgBoxResult.Cancel Then
						GoTo No_File
					Else
						OutputFile = FileName
						MainForm.TextFile.Text = OutputFile
					End If
				Else
					If MsgBox(My.Resources.str1072 & vbCrLf & My.Resources.str1073 & " [" & FileName & "] ?", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, My.Application.Info.Title) = MsgBoxResult.Cancel Then
						GoTo No_File
					Else
						OutputFile = FileName
						MainForm.TextFile.Text = OutputFile
					End If
				End If
			End If
			' FreeFile takes the next free file number, and OpenMode.Output replaces any existing
			' file of that name.
			FlNo = FreeFile
			FileOpen(FlNo, OutputFile, OpenMode.Output)
			Ret = Set_TitleData(tData)
			PrintLine(FlNo, tData)
			MeasStartTime = Now
		ElseIf OutputFormat = 2 Then
			If OutputFile = "" Then
				' For Excel this name is only shown in the prompt; OutputFile stays empty, and the
				' book is then labelled as a new book.
				FileName = "Book*"
				If Langage = True Then
					If MsgBox("結果出力先のファイル名がありません。" & vbCrLf & "ファイル[" & FileName & "]に出力しますか？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, My.Application.Info.Title) = MsgBoxResult.Cancel Then
						GoTo No_File
					End If
				Else
					If MsgBox(My.Resources.str1072 & vbCrLf & My.Resources.str1073 & " [" & FileName & "] ?", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, My.Application.Info.Title) = MsgBoxResult.Cancel Then
						GoTo No_File
					End If
				End If
			End If
			ExRow = 2 ' 次に書き込む行
			Exl_ObjectCheck()
			xlApp.Visible = True ' Excelを表示
			ExcelFileName = OutputFile
			If OutputFile = "" Then
				If Langage = True Then
					ExcelFileName = "新規ﾌﾞｯｸ"
				Else
					ExcelFileName = "New book"
				End If
			End If
			ExcelSizeBefore() ' [はみ出る?２ｼｰﾄ-1]無しで行う必要あり
			DispSheetCnt = 1
			Ret = Set_TitleData(tData)
			If Ret > 256 Then
				If Langage = True Then
					MsgBox("データ数がExcelの列範囲の最大値(256個)を超えています。", MsgBoxStyle.Critical, My.Application.Info.Title)
				Else
					MsgBox(My.Resources.str1074, MsgBoxStyle.Critical, My.Application.Info.Title)
				End If
				GoTo No_File
			End If
			' FixedColTCnt receives the column count, and ResultTCnt and DispSheetNoT are reset
			' for a one-sheet book before ReadyExcelFile runs.
			FixedColTCnt = Ret
			ResultTCnt = 0 ' ResultT配列のカウンタ＝0　に初期化（DispTitleInExcel内でカウントアップ）
			ReDim DispSheetNoT(DispSheetCnt)
			If ReadyExcelFile() = False Then GoTo No_File
			MeasStartTime = Now
		End If
		' Reached by every format that did not fail, so CellNum always holds the count from the
		' latest Open_File.
		CellNum = Ret
		Exit Function
No_File: 
		Open_File = False
	End Function
	
	''' <summary>
	''' Finishes the output opened by Open_File. Text output gets a blank line, then the date and
	''' the start and stop times, and the file is closed. Excel output gets the elapsed time, the
	''' titles and sized columns. When Excel_Close is set, every open workbook is closed: with
	''' Excel_CloseMsg each close is left to Excel's own prompts, otherwise each book is saved and
	''' Excel quits with alerts off. A runtime error returns False.
	''' </summary>
	Public Function Close_File() As Boolean
		
		Dim tData As String
		
		Dim xlObj As Object
		Close_File = True
		On Error GoTo Err_Exit
		If OutputFormat = 1 Then
			MeasStopTime = Now
			tData = Space(1)
			PrintLine(FlNo, tData)
			If Langage = True Then
				tData = "測定日:" & Today
				PrintLine(FlNo, tData)
				tData = "測定開始時間:" & MeasStartTime
				PrintLine(FlNo, tData)
				tData = "測定終了時間:" & MeasStopTime
				PrintLine(FlNo, tData)
			Else
				tData = My.Resources.str1075 & ":" & Today
				PrintLine(FlNo, tData)
				tData = My.Resources.str1076 & ":" & MeasStartTime
				PrintLine(FlNo, tData)
				tData = My.Resources.str1077 & ":" & MeasStopTime
				PrintLine(FlNo, tData)
			End If
			FileClose(FlNo)
		ElseIf OutputFormat = 2 Then
			Comment = ""
			MeasStopTime = Now
			'時間
			MeasDiffTime = MeasStopTime - MeasStartTime ' MeasTimeをDoubleにすると単位が[s]のため[d]にする為にはdataディテール書式で扱う
			DispTitleInExcel()
			ExcelSizeAfter() ' 列幅と行高さの変更
			If Excel_Close = True Then
				' This closes every workbook of the Excel instance, not just the one written by
				' this run.
				For	Each xlObj In xlApp.workbooks
					If Excel_CloseMsg = True Then
						xlObj.Close()
					Else
						xlObj.Close(savechanges:=True)
					End If
				Next 
				If Excel_CloseMsg = True Then
					xlApp.Quit()
				Else
					xlApp.DisplayAlerts = False
					xlApp.Quit()
				End If
			End If
			Exl_ObjNothing()
		End If
		Exit Function
Err_Exit: 
		Close_File = False
	End Function
	
	''' <summary>
	''' Counts the output columns and builds the header: a text line in tData for format 1, or the
	''' 1-based FixedColT array for format 2. Every device comes from ExeProc(2). The count is one
	''' time column when Time_Write is set, one per connected controller axis in ExeTurn order,
	''' Data_Div columns (at least 1) per measuring device and one per control device. Example: the
	''' time column, a controller with two connected axes and a meter with Data_Div 3 give 6.
	''' Returns as soon as a single-column step passes 256, and returns 0 for OutputFormat 0 or on a
	''' runtime error.
	''' </summary>
	Public Function Set_TitleData(ByRef tData As String) As Short
		
		Dim Cnt, Cnt1, Cnt2, Ret As Short
		Dim Retc As Boolean
		
		
		Dim DevNo As Short
		Dim EnvNum As Short
		
		On Error GoTo Err_Exit
        If OutputFormat = 0 Then
            Exit Function
        End If
		Set_TitleData = 0
		
		Ret = 0
        If Time_Write = True Then
            Ret = Ret + 1
            If Langage = True Then
                If OutputFormat = 1 Then
                    ' The time title replaces tData rather than appending to it, and every later
                    ' title is appended after it.
                    tData = "経過時間(s)" & Text_SEPARATOR & Space(1)
                ElseIf OutputFormat = 2 Then
                    ReDim Preserve FixedColT(Ret)
                    FixedColT(Ret) = "経過時間(s)"
                End If
            Else
                If OutputFormat = 1 Then
                    tData = My.Resources.str1106 & Text_SEPARATOR & Space(1)
                ElseIf OutputFormat = 2 Then
                    ReDim Preserve FixedColT(Ret)
                    FixedColT(Ret) = My.Resources.str1106
                End If
            End If
        End If
        For Cnt = 1 To ExeProc(2).Exe_Cnt
            DevNo = ExeProc(2).Exe_Tbl(Cnt)
            EnvNum = DeviceList.Dev_Env(DevNo)
            If DeviceList.Dev_kind(DevNo) = 1 Then
                For Cnt1 = 1 To EnvController.AxisNum(EnvNum)
                    If EnvController.Connect(EnvNum, EnvController.ExeTurn(EnvNum, Cnt1)) = True Then
                        Ret = Ret + 1
                        If Ret > 256 Then
                            Set_TitleData = Ret
                            Exit Function
                        End If
                        If OutputFormat = 1 Then
                            tData = tData & DeviceList.Dev_Name(DevNo) & ":" & EnvController.AxisName(EnvNum, EnvController.ExeTurn(EnvNum, Cnt1)) & Text_SEPARATOR & Space(1)
                        ElseIf OutputFormat = 2 Then
                            ReDim Preserve FixedColT(Ret)
                            FixedColT(Ret) = DeviceList.Dev_Name(DevNo) & ":" & EnvController.AxisName(EnvNum, EnvController.ExeTurn(EnvNum, Cnt1))
                        End If
                    End If
                Next Cnt1
            ElseIf DeviceList.Dev_kind(DevNo) = 2 Then
                ' In text output a measuring device still gets a single header title, while Ret
                ' counts all of its Data_Div columns.
                Cnt1 = EnvKeisoku.Data_Div(EnvNum)
                If Cnt1 <= 1 Then
                    Ret = Ret + 1
                    Cnt1 = 1
                    If Ret > 256 Then
                        Set_TitleData = Ret
                        Exit Function
                    End If
                Else
                    Ret = Ret + Cnt1
                End If
                If OutputFormat = 1 Then
                    tData = tData & DeviceList.Dev_Name(DevNo) & Text_SEPARATOR & Space(1)
                ElseIf OutputFormat = 2 Then
                    ' FixedColT grows with ReDim Preserve, and the device's columns fill the last
                    ' Cnt1 slots as Name:Data1, Name:Data2 and so on.
                    ReDim Preserve FixedColT(Ret)
                    For Cnt2 = 1 To Cnt1
                        FixedColT(Ret - Cnt1 + Cnt2) = DeviceList.Dev_Name(DevNo) & ":Data" & Cnt2
                    Next Cnt2
                End If
            ElseIf DeviceList.Dev_kind(DevNo) = 3 Then
                Ret = Ret + 1
                If Ret > 256 Then
                    Set_TitleData = Ret
                    Exit Function
                End If
                If OutputFormat = 1 Then
                    tData = tData & DeviceList.Dev_Name(DevNo) & Text_SEPARATOR & Space(1)
                ElseIf OutputFormat = 2 Then
                    ReDim Preserve FixedColT(Ret)
                    FixedColT(Ret) = DeviceList.Dev_Name(DevNo)
                End If
            End If
        Next Cnt
        Set_TitleData = Ret
		
		Exit Function
Err_Exit: 
		Set_TitleData = 0
	End Function
	
    ''' <summary>
    ''' Writes one result row: the elapsed time when Time_Write is set, the current position of each
    ''' connected controller axis, each measuring device's stored reply and each control device's
    ''' command string, taken from ExeProc(2) in the same order as Set_TitleData. Text rows are
    ''' appended to tData and printed, and Excel rows go into WorkData and are placed at ExRow.
    ''' Returns False when CellCnt is below 1, when the row needs more than CellCnt columns, when
    ''' the Excel write fails or on any runtime error.
    ''' </summary>
    Public Function Set_WrtData(ByRef CellCnt As Short, ByRef tData As String) As Boolean

        Dim Cnt, Cnt1, Dum, Dum1, Ret As Short

		Dim Retc As Boolean
		Dim CellPos As Short
		Dim DevNo As Short
		Dim EnvNum As Short

        Dim WorkData() As String
		
		Dim SheetName As String
		
		On Error GoTo Err_Exit
		Set_WrtData = True
		
        DspMesCnt = DspMesCnt + 1
        MainForm.LabelMesCnt.Text = DspMesCnt
        If OutputFormat = 0 Then
            Exit Function
        End If
        If CellCnt < 1 Then GoTo Err_Exit
		
		If OutputFormat = 1 Then
			'ファイルに書込み
		ElseIf OutputFormat = 2 Then
			' WorkData holds exactly CellCnt cells, indexed 0 to CellCnt - 1; writing past the end
			' raises an error that the handler turns into False.
			ReDim WorkData(CellCnt - 1)
			Cnt = 0
		Else
			Exit Function
		End If
		Set_WrtData = True
		'計測条件
        If Time_Write = True Then
            If Timer_Flg = True Then
                Timer_Flg = False
                Time_Total = 0
                Time_Start = VB.Timer
            End If
            ' Timer counts seconds since midnight, so a negative difference means midnight has
            ' passed and one day is added: a start of 86390 and a reading of 5 give 15 seconds.
            Time_Total = VB.Timer - Time_Start
            If Time_Total < 0 Then
                Time_Total = Time_Total + 86400
            End If
            If OutputFormat = 1 Then
                ' The time column is rounded to 0.1 and padded to Text_SpaceNum characters.
                tData = tData & System.Math.Round(Time_Total, 1) & Text_SEPARATOR
                If Len(tData) < Text_SpaceNum Then
                    tData = tData & Space(Text_SpaceNum - Len(tData))
                End If
            ElseIf OutputFormat = 2 Then
                WorkData(Cnt) = System.Math.Round(Time_Total, 1)
                Cnt = Cnt + 1
            End If
        End If
        ' CellPos counts the text columns written, the time column included, so that column n
        ' is padded to end at Text_SpaceNum * n.
        If Time_Write Then
            CellPos = 1
        Else
            CellPos = 0
        End If
        For Cnt1 = 1 To ExeProc(2).Exe_Cnt
            ' The column check runs only before each device, so a device with several columns can
            ' still overrun WorkData, which ends in the error handler.
            If Cnt > (CellCnt - 1) Then
                Set_WrtData = False
                Exit Function
            End If
            DevNo = ExeProc(2).Exe_Tbl(Cnt1)
            EnvNum = DeviceList.Dev_Env(DevNo)
			'Telで表示されたケースの位置を調整する
			If DeviceList.Dev_kind(DevNo) = 1 Then
                For Dum = 1 To EnvController.AxisNum(EnvNum)
                    If EnvController.Connect(EnvNum, EnvController.ExeTurn(EnvNum, Dum)) = True Then
						If OutputFormat = 1 Then
                            tData = tData & MarkCtl(EnvNum, EnvController.ExeTurn(EnvNum, Dum) - 1).CurrentPosition() & Text_SEPARATOR
                            CellPos = CellPos + 1
                            ' Example: with Text_SpaceNum 12 and the time column on, CellPos is 2
                            ' after the first axis and the line is padded to 24 characters. Text
                            ' longer than that is left as it is and pushes the later columns to
                            ' the right.
                            If Len(tData) < (Text_SpaceNum * CellPos) Then
                                tData = tData & Space((Text_SpaceNum * CellPos) - Len(tData))
                            End If
                        ElseIf OutputFormat = 2 Then
                            WorkData(Cnt) = MarkCtl(EnvNum, EnvController.ExeTurn(EnvNum, Dum) - 1).CurrentPosition()
                            Cnt = Cnt + 1
                        End If
                    End If
                Next Dum
            ElseIf DeviceList.Dev_kind(DevNo) = 2 Then
                Dum1 = EnvKeisoku.Data_Div(EnvNum)
                If Dum1 <= 1 Then
                    Dum1 = 1
                End If
                If OutputFormat = 1 Then
                    If EnvKeisoku.Edit_Enable(EnvNum) = False Then
                        tData = tData & EnvKeisoku.Red_Str(EnvNum) & Text_SEPARATOR
                    Else
                        ' With Edit_Enable the stored reply is cut with Mid from Edit_Start for
                        ' Edit_Length characters; a start below 1 raises an error, and the row
                        ' then fails.
                        tData = tData & Mid(EnvKeisoku.Red_Str(EnvNum), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum)) & Text_SEPARATOR
                    End If
                    CellPos = CellPos + 1
                    If Len(tData) < (Text_SpaceNum * CellPos) Then
                        tData = tData & Space((Text_SpaceNum * CellPos) - Len(tData))
                    End If
                ElseIf OutputFormat = 2 Then
                    For Dum = 1 To Dum1
                        If EnvKeisoku.Edit_Enable(EnvNum) = False Then
                            ' Excel splits the reply across cells: Data_Div 0 keeps the whole
                            ' reply in one cell, otherwise cell Dum gets piece Dum from
                            ' Get_DivData using Sep_Str. Any Edit_Enable cut then applies to that
                            ' piece.
                            If EnvKeisoku.Data_Div(EnvNum) = 0 Then
                                WorkData(Cnt) = EnvKeisoku.Red_Str(EnvNum)
                            Else
                                WorkData(Cnt) = Get_DivData(EnvKeisoku.Red_Str(EnvNum), Dum, EnvKeisoku.Sep_Str(EnvNum))
                            End If
                        Else
                            If EnvKeisoku.Data_Div(EnvNum) = 0 Then
                                WorkData(Cnt) = Mid(EnvKeisoku.Red_Str(EnvNum), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum))
                            Else
                                WorkData(Cnt) = Mid(Get_DivData(EnvKeisoku.Red_Str(EnvNum), Dum, EnvKeisoku.Sep_Str(EnvNum)), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum))
                            End If
                        End If
                        Cnt = Cnt + 1
                    Next Dum
                End If
            ElseIf DeviceList.Dev_kind(DevNo) = 3 Then
                If OutputFormat = 1 Then
                    ' Control devices record the command that was sent, not a reply.
                    tData = tData & EnvSeigyo.Wrt_Str(EnvNum) & Text_SEPARATOR
                    CellPos = CellPos + 1
                    If Len(tData) < (Text_SpaceNum * CellPos) Then
                        tData = tData & Space((Text_SpaceNum * CellPos) - Len(tData))
                    End If
                ElseIf OutputFormat = 2 Then
                    WorkData(Cnt) = EnvSeigyo.Wrt_Str(EnvNum)
                    Cnt = Cnt + 1
                End If
            End If
        Next Cnt1
        If OutputFormat = 1 Then
            ' tData is emptied after printing, so the caller's buffer starts fresh for the next
            ' row.
            PrintLine(FlNo, tData)
            tData = ""
        ElseIf OutputFormat = 2 Then
            Dim CommentData(0) As String
            Dum = 0
            ' The row goes to ExRow and the view scrolls to it; ExRow moves on only after a
            ' successful write.
            If DispResultInExcel(Dum, ExRow, WorkData, CommentData, False) = False Then
                Set_WrtData = False
                Exit Function
            End If
            ExcelScroll(ExRow)
            ExRow = ExRow + 1
        End If
		Exit Function
Err_Exit: 
		Set_WrtData = False
	End Function
	
	''' <summary>
	''' True when any controller device listed before position Idx in ExeProc(2) still has an active
	''' mark; Idx 1 always gives False.
	''' </summary>
	Private Function CheckBeforeMarkList(ByRef Idx As Short) As Boolean
		
		Dim Cnt, DvNum As Short
		
		CheckBeforeMarkList = False
		For Cnt = 1 To (Idx - 1)
			DvNum = ExeProc(2).Exe_Tbl(Cnt)
			If DeviceList.Dev_kind(DvNum) = 1 Then
				If Get_MarkStat(DvNum) = True Then
					CheckBeforeMarkList = True
					Exit Function
				End If
			End If
		Next 
		
	End Function
	
	''' <summary>
	''' Re-arms the marks of every controller device listed before position Idx in ExeProc(2), so
	''' their scans start over after a later controller has stepped.
	''' </summary>
	Private Sub SetBeforeMarkList(ByRef Idx As Short)
		
		Dim Cnt, DvNum As Short
		
		For Cnt = 1 To (Idx - 1)
			DvNum = ExeProc(2).Exe_Tbl(Cnt)
			If DeviceList.Dev_kind(DvNum) = 1 Then
				Call Set_MarkList(DvNum, True)
			End If
		Next 
		
	End Sub
End Module
