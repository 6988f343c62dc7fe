' Drives a step-by-step measurement over rows of an instruction worksheet: each button press moves
' the current row by the step in Keisu, runs DoMeas for that row, writes the results to the
' display workbook and puts the "no mark" text in the mark column. The Mark button sends the
' control string to the chosen interface object and writes the mark text into the same result row.
' The Origin button moves each axis back to its start position. Every command handler calls
' AllButtonDisable first and SetButton last, so the buttons reflect InstRow and DoFlg once the
' command finishes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class FrmMeasuringStep
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Row 1 is never measured, so row 2 is the first instruction row; SetButton compares InstRow
	''' against this value to enable Prev and Top.
	''' </summary>
	Const TOP_ROW As Short = 2
	
	''' <summary>
	''' Current worksheet row in the instruction sheet; it starts at 1, before any measurement, and
	''' MeasStep keeps it within 2..InstRowsCnt+1 after a move.
	''' </summary>
	Dim InstRow As Integer
	''' <summary>
	''' Column in the display sheet that holds the mark text, set on load to the column after the
	''' axis and result columns, e.g. 2 axes and 3 results give column 6.
	''' </summary>
	Dim MarkCol As Short
	
	''' <summary>
	''' Set only after a MeasStep reaches its end, and never cleared again, so Mark stays enabled
	''' from the first completed step onward.
	''' </summary>
	Dim DoFlg As Boolean
	
	''' <summary>
	''' Interface object chosen on load from the GPobj, RSobj or USBobj table; it stays Nothing when
	''' no mark device or an unknown interface type is set.
	''' </summary>
	Dim MarkIFIO As Object
	
    Dim ResultRow As Integer
	
	''' <summary>
	''' Row step applied by MeasStep: 1 for Next and Top, -1 for Prev, 0 to re-measure the current
	''' row.
	''' </summary>
	Dim Keisu As Short
	
	''' <summary>
	''' Maps an instruction row to the result row it was first written to, so re-measuring a row
	''' overwrites its earlier result instead of appending; 0 means not yet written.
	''' </summary>
	Dim ResultRowTbl() As Integer
	Dim ResultRowMax As Integer
	
    Private Sub Set_Fontvalue()

        ' Errors are ignored so that one control whose font cannot be changed does not stop the
        ' loop; only the form's direct child controls are visited.
        On Error Resume Next

        Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)
		Dim ctl As System.Windows.Forms.Control
		For	Each ctl In Controls
			ctl.Font = VB6.FontChangeGdiCharSet(ctl.Font, 128)
		Next ctl
    End Sub

	Private Sub CmbRead_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbRead.SelectedIndexChanged
		' Index 0 means a reply is read back after sending the mark string.
		If CmbRead.SelectedIndex = 0 Then
			Plan.MarkRead = True
		Else
			Plan.MarkRead = False
		End If
	End Sub
	
	Private Sub CmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExit.Click
		Me.Close()
	End Sub
	
	Private Sub CmdMark_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdMark.Click
		On Error GoTo ERR_HANDLER
		
		Dim ErrMsg As String
		Dim ErrStr As String
		Dim ErrTitle As String
		Dim pNo As String
		
		Dim wkstr As String
		
		If Langage = False Then
			ErrMsg = My.Resources.str1029
		Else
			ErrMsg = "制御文字列送信でエラーが発生しました。"
		End If
		
		Call AllButtonDisable()
		
		' Without a mark interface the send is skipped, but the mark text is still written to the
		' sheet.
		If MarkIFIO Is Nothing Then GoTo MARKEND
		
        If Not SetIniIFIO(MarkIFIO) Then
            Exl_Error(ErrMsg)
            Call SetButton()

            Exit Sub
        End If

        If MarkIFIO.SGIOWrite(Plan.MarkString) = False Then
            Exl_Error(ErrMsg)
            Call SetButton()

            Exit Sub
        End If
		If Plan.MarkRead = True Then
			wkstr = ""
			' The reply is read only to confirm that the read succeeds; its text in wkstr is not
			' used.
			If MarkIFIO.SGIORead(wkstr) = False Then
				Exl_Error(ErrMsg)
				Call SetButton()

				Exit Sub
			End If
		End If
MARKEND: 
		' With no Excel result file the cell write is skipped, but the buttons are still restored.
		If Plan.ExcelFileName = "" Then GoTo MARKEND2
        xlApp.workbooks(DispBookName).worksheets(NowDispSheetNo).Cells(ResultRow, MarkCol).value = Plan.MarkString
MARKEND2: 
		
		Call SetButton()
		
		Exit Sub
		
ERR_HANDLER: 
		Exl_Error(ErrMsg & vbCrLf & vbCrLf & "(CmdMark_Click " & Err.Number & " " & Err.Description & ")")
		Call SetButton()
	End Sub
	
	Private Sub CmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNext.Click
		' With a single instruction row, InstRow is reset to 1 so the step lands on row 2 again.
		If InstRowsCnt = 1 Then
			InstRow = 1
		End If
		Keisu = 1
		
		Call AllButtonDisable()
		
		Call MeasStep()
		
		Call SetButton()
	End Sub
	
	Private Sub CmdOrigin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOrigin.Click
		
		Dim i As Short
		Dim STR1021 As String
		Dim pNo As String
		Dim spd As Double
		Dim CMD As Boolean
		Dim procp1 As Object
		Dim procp2 As Object
		Dim procp3 As Object
		
		If Langage = False Then
			STR1021 = My.Resources.str1030
		Else
			STR1021 = "コントローラの通信処理でエラーが発生しました。"
		End If
		
		Call AllButtonDisable()
		
		' Axes with AxisIx -1 are skipped; AxisIx is 1-based, hence the -1 when indexing MarkCtl.
		For i = 0 To Plan.AxesCount - 1
			If Plan.Axis(i).AxisIx <> -1 Then
				If SetIniIFIO(MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).IOobj) = False Then
					Exl_Error(STR1021 & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
					Call SetButton()

                    Exit Sub
                End If
				MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).GetPosition()
				procp1 = CDec(Val(StartPosT(i)))
				procp2 = CDec(MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).CurrentPosition)
				' The move is relative: target minus current position in Decimal, e.g. start 10.5
				' and current 12.0 give Move(-1.5).
				procp3 = procp1 - procp2
				spd = procp3
				CMD = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Move(spd)
				' A failed move stops the remaining axes; a failed initialisation also skips the
				' loop's closing SetButton by calling it itself.
				If CMD = False Then
					Exl_Error(STR1021 & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
					Exit For
				End If
			End If
		Next 
		
		Call SetButton()
		
	End Sub
	
	Private Sub CmdPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPrev.Click
		Keisu = -1
		Call AllButtonDisable()
		Call MeasStep()
		
		Call SetButton()
	End Sub
	
	Private Sub CmdTop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdTop.Click
		InstRow = 1
		Keisu = 1
		Call AllButtonDisable()
		
		Call MeasStep()
		
		Call SetButton()
	End Sub
	
	Private Sub CmdNow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNow.Click
		Dim j As Short
		
		' Blanks the stored copy of the last measured instruction values before re-running the
		' current row with a step of 0.
		For j = 0 To UBound(OldInstStrT)
			OldInstStrT(j) = ""
		Next 
		Keisu = 0
		Call AllButtonDisable()
		
		Call MeasStep()
		
		Call SetButton()
	End Sub
	
	Private Sub FrmMeasuringStep_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error GoTo ERR_HANDLER

        If (StdModule.Langage = False) Then
            ' edit form
            Me.Text = My.Resources.str513 'ExcelStepDlg
            ' edit cmdtop
            Me.CmdTop.Text = My.Resources.str516 'Sente(TOP)
            ' edit cmdprev
            Me.CmdPrev.Text = My.Resources.str517 'Mae(Previous)
            ' edit cmdnext
            Me.CmdNext.Text = My.Resources.str518 'Tugi(Next)
            ' edit cmdnow
            Me.CmdNow.Text = My.Resources.str578 'genzaigyousi
            ' edit cmdmark
            Me.CmdMark.Text = My.Resources.str519 'Sousin
            ' edit cmdorigin
            Me.CmdOrigin.Text = My.Resources.str520 'Shitenfukki
            ' edit cmdexit
            Me.CmdExit.Text = My.Resources.str521 'Modoru
            ' edit frame1
            Me.Frame1.Text = My.Resources.str522 'stepseigyo
            ' edit label1
            Me.Label1.Text = My.Resources.str514 'Seigyomojiretu
            ' edit label2
            Me.Label2.Text = My.Resources.str523 'Sousingo
            Me.Label2.Height = VB6.TwipsToPixelsY(375)

            ' Item edit value
            VB6.SetItemString(Me.CmbRead, 0, My.Resources.str570)  'uketoru
            VB6.SetItemString(Me.CmbRead, 1, My.Resources.str571) 'uketorimasen

        End If

		MeasStepErr = False
		
		' Sized to InstRowsCnt+1 so the largest reachable InstRow can index it directly.
		ReDim ResultRowTbl(InstRowsCnt + 1)
		' Result rows start after row 1, because the first new result row is ResultRowMax+1 = 2.
		ResultRowMax = 1
		
		InstRow = 1
		
		MarkCol = Plan.AxesCount + ResultTCnt + 1
		
		TxtMark.Text = Plan.MarkString
		If Plan.MarkRead = True Then
			CmbRead.SelectedIndex = 0
		Else
			CmbRead.SelectedIndex = 1
		End If
		
		DoFlg = False
		
		' Without a mark device, MarkIFIO stays Nothing and CmdMark only writes the sheet.
		If Plan.MarkDevice = -1 Then GoTo Form_Load_FINISH
		
		Select Case DeviceList.Dev_IF(Plan.MarkDevice)
			
			Case 2
				MarkIFIO = GPobj(DeviceList.Dev_No(Plan.MarkDevice))
			Case 1
				MarkIFIO = RSobj(DeviceList.Dev_No(Plan.MarkDevice))
			Case 3
				MarkIFIO = USBobj(DeviceList.Dev_No(Plan.MarkDevice))
			Case Else
				GoTo Form_Load_FINISH
		End Select
		
Form_Load_FINISH: 
		If DispBookName <> "" Then
            xlApp.workbooks(DispBookName).worksheets(NowDispSheetNo).Activate()
        End If

        Call SetButton()
        
        If Langage = True Then
            Call Set_Fontvalue()
        End If
        
		Exit Sub
		
ERR_HANDLER: 
		
		If Langage = False Then
			MsgBox(My.Resources.str1031 & vbCrLf & vbCrLf & "(Form_Load " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
		Else
			MsgBox("Excel指示ステップ計測ウィンドウ表示でエラーが発生しました。" & vbCrLf & vbCrLf & "(Form_Load " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
		End If
		' FormClosing checks this flag and skips AfterMeasMain when loading failed.
		MeasStepErr = True
		
	End Sub
	
    Private Sub DispLblCount()
       
        If Langage = False Then 'English
            ' Shows the instruction number rather than the sheet row, e.g. row 3 of 5 rows shows
            ' "2/5".
            Me.LblCount.Text = CStr(InstRow - 1) & "/" & InstRowsCnt & " " & My.Resources.str1032
        Else 'Japanese
            Me.LblCount.Text = CStr(InstRow - 1) & "/" & InstRowsCnt & " 指示行"

        End If

    End Sub

    Private Function MeasStep() As Boolean
        On Error GoTo ERR_HANDLER
        Dim CmdRtn As Boolean
        Dim col As Short
        Dim ErrMsg As String
        Dim ErrStr As String
        Dim i As Short
        Dim ErrTitle As String
        Dim pNo As String
        CmdRtn = True
        MeasuredFlg = False
        ' InstRow is moved before the range checks, so an out-of-range move changes it without
        ' measuring.
        InstRow = InstRow + Keisu
      
        ' Reached at InstRow 1 with a step of 0, or from row 2 with Prev; the function returns
        ' False and InstRow is left below TOP_ROW.
        If InstRow < 2 Then Exit Function
        ' Stepping past the last row undoes one step, e.g. 3 rows, InstRow 4 plus 1 gives 5, which
        ' is reset to 4.
        If InstRow - 1 > InstRowsCnt Then
            InstRow = InstRow - 1

            Exit Function
        End If
        
        ' Reads AxesCount+1 cells from column 1 into InstStrT indices 0..AxesCount.
        For col = 1 To Plan.AxesCount + 1
            InstStrT(col - 1) = xlApp.workbooks(InstBookName).worksheets(NowInstSheetNo).Cells(InstRow, col).value
        Next col
        DispLblCount()
        For i = 0 To ResultTCnt - 1
            ResultT(i) = ""
        Next
        MeasuredFlg = False
        CmdRtn = DoMeas()
        ' On a failed measurement nothing is written and DoFlg is unchanged.
        If CmdRtn = False Then

            Exit Function
        End If
        OldInstStrT = VB6.CopyArray(InstStrT)

        If Plan.ExcelFileName = "" Then GoTo MEAS_EXC_END
        For i = 0 To UBound(TmpInstStrT)
            TmpInstStrT(i) = InstStrT(i)
        Next
        ' First visit takes the next free row, e.g. Next, Next gives rows 2 and 3 result rows 2
        ' and 3; after Top, row 2 rewrites result row 2.
        If ResultRowTbl(InstRow) = 0 Then
            ResultRowMax = ResultRowMax + 1
            ResultRow = ResultRowMax
            ResultRowTbl(InstRow) = ResultRow
        Else
            ResultRow = ResultRowTbl(InstRow)
        End If
        CmdRtn = DispResultInExcel(0, ResultRow, TmpInstStrT, ResultT, True)
        If CmdRtn = False Then
            If Langage = False Then
                ErrMsg = My.Resources.str1033
                Exl_Error(ErrMsg)
            Else
                ErrMsg = "測定結果のExcelへの書込みでエラーが発生しました。"
                Exl_Error(ErrMsg)
            End If

            Exit Function
        End If
        ' A fresh measurement replaces any earlier mark text in this row with the "no mark" string
        ' until Mark is pressed again.
        xlApp.workbooks(DispBookName).worksheets(NowDispSheetNo).Cells(ResultRow, MarkCol).value = Plan.NoMarkString
        Call ExcelScroll(ResultRow)

MEAS_EXC_END:
        DoFlg = True
        MeasStep = CmdRtn

        Exit Function

ERR_HANDLER:
        If Langage = False Then
            ErrMsg = My.Resources.str1034 & vbCrLf & vbCrLf & "(MeasStep " & Err.Number & " " & Err.Description & ")"
            Exl_Error(ErrMsg)

        Else
            ErrMsg = "Excel指示ステップ計測処理でエラーが発生しました。" & vbCrLf & vbCrLf & "(MeasStep " & Err.Number & " " & Err.Description & ")"
            Exl_Error(ErrMsg)

        End If
        Exit Function
    End Function

    Private Sub FrmMeasuringStep_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		MainForm.TxtMark.Text = Plan.MarkString
		
		' Setting this flag happens before AfterMeasMain runs; a failure there is recorded in
		' MeasStepErr.
		StopMeasFlg = True

        If Not MeasStepErr Then
            If AfterMeasMain() = False Then MeasStepErr = True
        End If

        ' Cancel is copied back unchanged, so closing is never blocked here.
        eventArgs.Cancel = Cancel

		
	End Sub
	
	Private Sub TxtMark_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtMark.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Commits the typed mark string to Plan when focus leaves the box; input is never
        ' rejected.
        Plan.MarkString = TxtMark.Text

        eventArgs.Cancel = Cancel


	End Sub
	
	Public Sub SetButton()
		
        Me.Cursor = System.Windows.Forms.Cursors.Default

		CmdMark.Enabled = DoFlg
		' Prev and Top need a row above TOP_ROW, Next needs InstRow within the last row, and Now
		' is off only before the first step.
		If InstRow <= TOP_ROW Then
			CmdPrev.Enabled = False
		Else
			CmdPrev.Enabled = True
		End If
		If InstRow > InstRowsCnt Then
			CmdNext.Enabled = False
		Else
			CmdNext.Enabled = True
		End If
		If InstRow > TOP_ROW Then
			CmdTop.Enabled = True
		Else
			CmdTop.Enabled = False
		End If
		If InstRow = 1 Then
			CmdNow.Enabled = False
		Else
			CmdNow.Enabled = True
		End If
        CmdOrigin.Enabled = True
		CmdExit.Enabled = True
		' TerminalEndFlg mirrors the enabled state: True here, False while AllButtonDisable has
		' everything locked.
		TerminalEndFlg = True
	End Sub
	
	Private Sub AllButtonDisable()


		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		CmdExit.Enabled = False
		CmdMark.Enabled = False
		CmdNext.Enabled = False
		CmdOrigin.Enabled = False
		CmdPrev.Enabled = False
		CmdTop.Enabled = False
		CmdNow.Enabled = False
		TerminalEndFlg = False
	End Sub
End Class
