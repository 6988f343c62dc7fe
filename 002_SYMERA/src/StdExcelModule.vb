' Runs measurements from an Excel instruction workbook. Each row of a sheet whose name starts with
' "Instruction" gives one command per mapped axis or controller column, plus a final column of
' wait and meter tokens. Results go to a result workbook, a separated text file, or both.
' ReadyFGridT reads the header row into MainForm.DGV and fills the shared Plan mapping; StartMeas
' checks the sheets, calls ReadyExcel, then runs MeasMain or the FrmMeasuringStep-driven
' MeasMainStep. Both first call BeforeMeasMain, which sizes the shared row arrays from
' ReadyExcel's counts before DoMeas fills them row by row.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports LangInt
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility.VB6
Module StdExcelModule
    ''' <summary>
    ''' Holds the whole plan for one instruction run, shared through the module-level Plan. The
    ''' VBFixedArray attributes only describe sizes; a Structure's arrays start as Nothing, so
    ''' Initialize must run (InitPlan does it) before MT or Axis is indexed. MTsCount and AxesCount
    ''' give how many leading entries are in use.
    ''' </summary>
    Public Structure PLAN_PARAM
        Dim type As Short            '測定形態  1:ExcelFileMain()     2:ExcelFileStep()
        Dim MTsCount As Short        '検出器数
        ''' <summary>
        ''' Meter k of a "#k" token in the measurement column is MT(k - 1), and its EnvIx selects
        ''' the EnvKeisoku settings used by DoKeisoku and by ReadyExcel's column counts.
        ''' </summary>
        <VBFixedArray(31)> Dim MT() As INST_DEV_MEAS '計測器

        Dim AxesCount As Short       '軸数
        ''' <summary>
        ''' Axis(i) belongs to instruction column i + 1. DevIx -1 means no device chosen, which
        ''' CheckExcelMeas rejects; AxisIx -1 means a device without an axis, whose column text is
        ''' sent as a raw command through DoSeigyo.
        ''' </summary>
        <VBFixedArray(256)> Dim Axis() As INST_DEV '機器

        Dim ExcelFileName As String '結果出力Excelブック名
        Dim CsvFileName As String   '結果出力テキストファイル名
        Dim Comment As String       'コメント文字列
        Dim InstructionFileName As String    '指示ファイル名
        ''' <summary>
        ''' When True every instruction sheet is run, each into its own result sheet, and
        ''' InstRowsCnt sums their rows; when False only the first instruction sheet is used.
        ''' </summary>
        Dim MultiSheet As Boolean    '複数シート

        ''' <summary>
        ''' Read by AfterMeasMain only for Excel-type plans; step plans do not move back here.
        ''' </summary>
        Dim ReturnToStartPosition As Boolean '計測開始座標へ復帰 

        Dim MarkDevice As Short
        Dim MarkString As String
        Dim NoMarkString As String
        Dim MarkRead As Boolean
        ''' <summary>
        ''' When True, an "R" command in DoMeas also sets that axis's StartPosT entry to "0", so a
        ''' later return to the start position aims at the new zero.
        ''' </summary>
        Dim ClearStartPosFlg As Boolean

        ''' <summary>
        ''' ReDim gives MT 32 elements (0 to 31) and Axis 257 (0 to 256), with every field zero.
        ''' </summary>
        Sub Initialize()
            ReDim MT(31)
            ReDim Axis(256)
        End Sub
    End Structure
    ''' <summary>
    ''' Every MarkCtl call that uses AxisIx passes AxisIx - 1, so AxisIx 1 reaches MarkCtl(EnvIx,
    ''' 0); AxisIx -1 marks a device without an axis.
    ''' </summary>
    Public Structure INST_DEV          '機器名称情報
        Dim DevIx As Short         '機器インデックス
        Dim EnvIx As Short         '環境インデックス
        Dim AxisIx As Short        '軸インデックス
    End Structure
    Public Structure INST_DEV_MEAS
        Dim DevIx As Short         '機器インデックス     
        Dim EnvIx As Short         '環境インデックス
    End Structure
    Public Structure USABLE_MEAS_T
        Dim Idx As Short       '測定器一覧のインデックス
        Dim UsedFlg As Boolean '測定器選択が使われたかどうか 
    End Structure

    ''' <summary>
    ''' Values of Plan.type: StartMeas runs MeasMain for PLAN_EXCEL and MeasMainStep for PLAN_STEP,
    ''' and the error prompts, the return to start, the text footer and the extra Mark column all
    ''' branch on it.
    ''' </summary>
    Public Const PLAN_EXCEL As Short = 1
    Public Const PLAN_STEP As Short = 2
    Public Plan As PLAN_PARAM

    Public ListMeasDevT(31) As Short             '測定器一覧用登録器テーブル
    Public UsableMeasT(31) As USABLE_MEAS_T      '測定器一覧用登録器テーブル
    ''' <summary>
    ''' ReadyFGridT offers entries 0 to UsableDevTNum - 1 and, on a first mapping, assigns them to
    ''' instruction columns in order.
    ''' </summary>
    Public UsableDevT(256) As INST_DEV       '機器一覧用登録器テーブル
    Public UsableDevTNum As Short                 '機器一覧用登録器数 0origin

    Public UMTcnt As Short
    Public LMDTix As Short
    ''' <summary>
    ''' The wait and retry loops in this module pump messages and check this flag, so setting it
    ''' True ends the current wait, the current row and the row loop of MeasMain.
    ''' </summary>
    Public StopMeasFlg As Boolean
    ''' <summary>
    ''' InstSheetCnt counts sheets whose names start with "Instruction"; InstRowsCnt is the
    ''' instruction row total shown as "n/total" during MeasMain.
    ''' </summary>
    Public InstSheetCnt As Short
    Public InstRowsCnt As Integer

    Public InstFile As String
    Public InstCurPath As String
    Public InstBookName As String
    Public NowInstSheetNo As Short
    ''' <summary>
    ''' 1-based worksheet indexes of the instruction sheets in workbook order, filled by StartMeas;
    ''' entry i pairs with result sheet DispSheetNoT(i).
    ''' </summary>
    Public InstSheetNoT() As Short
    Public NowInstRowCnt As Integer
    Public NowDispSheetNo As Short

    ''' <summary>
    ''' InstStrT(0 to AxesCount) holds the current row, one entry per axis column and the
    ''' measurement column last. DoMeas compares each entry with OldInstStrT to send only changed
    ''' commands. ResultT(0 to ResultTCnt - 1) holds the row's meter fields in ReadyExcel's column
    ''' order.
    ''' </summary>
    Public InstStrT() As String
    Public OldInstStrT() As String
    Public ResultT() As String
    ''' <summary>
    ''' Set True by DoMeas only when a "#k" token names a planned meter; rows without a reading are
    ''' written to neither output.
    ''' </summary>
    Public MeasuredFlg As Boolean
    Public StartPlanExcel As Boolean
    ''' <summary>
    ''' Text file number from FreeFile, set through WriteTextHeader's ByRef argument and used until
    ''' WriteTextFooter or StartMeas closes it.
    ''' </summary>
    Public FileNo As Short

    ''' <summary>
    ''' Number of instruction sheets MeasMain loops over: InstSheetCnt with MultiSheet, else 1.
    ''' </summary>
    Public InstCnt As Short
    Public TmpInstStrT() As String
    ''' <summary>
    ''' Axis positions as text, indexed like Plan.Axis and filled by SaveStartPos before the first
    ''' row; AfterMeasMain converts them with Val to move each axis back.
    ''' </summary>
    Public StartPosT() As String

    ''' <summary>
    ''' Tell ExcelClose whether the instruction book and result book were reached in this run;
    ''' StartMeas resets both to False before opening anything.
    ''' </summary>
    Public InstBookOpenFlg As Boolean
    Public DispBookOpenFlg As Boolean

    ''' <summary>
    ''' MeasStepErr stops a step run; EmdFileOpenFlg is True while the text file is open, so
    ''' StartMeas closes it only when no writer has closed it already.
    ''' </summary>
    Public MeasStepErr As Boolean
    Public EmdFileOpenFlg As Boolean

    ''' <summary>
    ''' With PlanDispErrFlg False, device errors in Excel runs are not shown and the run carries on;
    ''' PlanInstStartMsgFlg makes MeasMain ask before each sheet after the first.
    ''' </summary>
    Public PlanDispErrFlg As Boolean
    Public PlanInstStartMsgFlg As Boolean

    ''' <summary>
    ''' ResultPosT(k) is the first ResultT index for meter k (1 to 32), or -1 after ReadyExcel when
    ''' the meter is not in the plan.
    ''' </summary>
    Public ResultPosT(32) As Short
    ''' <summary>
    ''' ExlIFIO_Seigyo(i) is the interface object for instruction column i when its device has no
    ''' axis; ExlIFIO_Keisoku(k - 1) is the one for meter k. StartMeas fills both and StartMeasEnd
    ''' clears them.
    ''' </summary>
    Public ExlIFIO_Seigyo(256) As Object
    Public ExlIFIO_Keisoku(31) As Object
    Public UsableDevList(31) As Short
    Public CmbMarkTbl(32) As INST_DEV_MEAS

    Public Declare Function GetTickCount Lib "kernel32" () As Integer
    Public Declare Function SetWindowPos Lib "user32" _
    (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, _
    ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, _
    ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Public Const HWND_NOTOPMOST As Short = -2, HWND_TOPMOST As Short = -1
    Public Const SWP_NOACTIVATE As Integer = &H10
    Public Const SWP_SHOWWINDOW As Integer = &H40

    ''' <summary>
    ''' Excel's own enumeration values for window states and End directions, needed by name because
    ''' xlApp is late bound as an Object. xlMaxCol caps the header scans and the result width at 256
    ''' columns.
    ''' </summary>
    Public Const xlMaximized As Short = -4137
    Public Const xlMinimized As Short = -4140
    Public Const xlNormal As Short = -4143
    Public Const xlUp As Short = -4162
    Public Const xlDown As Short = -4121
    Public Const xlMaxCol As Short = 256
    ''' <summary>
    ''' Reads the header row of the first "Instruction" sheet into MainForm.DGV, one grid column per
    ''' axis column, and shows or assigns the device for each in row 0. The header row's last filled
    ''' cell is the measurement column, so it gets no grid column. The result is kept in Plan.Axis
    ''' and Plan.AxesCount, which StartMeas later checks against every sheet. ReadyFGridTEnd runs on
    ''' every exit after the open step.
    ''' </summary>
    Public Sub ReadyFGridT()

        'オブジェクト新規
        Dim logst As New DataGridViewComboBoxColumn
        On Error GoTo errExit
        Dim r, i As Short
        Dim ret As Short
        Dim Book_Name As String = ""

        ' Clears every cell first so values from a previously loaded file do not remain when the
        ' new file fails a check below.
        For r = 0 To MainForm.DGV.RowCount - 1
            For i = 0 To MainForm.DGV.ColumnCount - 1
                MainForm.DGV(i, r).Value = ""
            Next
        Next

        '対応機器用グリッドコンボボックスのセット
        If Langage Then
            logst.Items.Add("なし")
        Else
            logst.Items.Add(My.Resources.str151)
        End If
        For r = 0 To UsableDevTNum - 1
            '////////// for the axis ///////////
            If UsableDevT(r).AxisIx <> -1 Then
                logst.Items.Add(EnvController.AxisName(UsableDevT(r).EnvIx, UsableDevT(r).AxisIx))
            Else
                logst.Items.Add(DeviceList.Dev_Name(UsableDevT(r).DevIx))
            End If

        Next
        logst.DataPropertyName = "Device"

        Exl_ObjectCheck()

        ' Case 0 opens the book here and leaves ret at 0, which tells ReadyFGridTEnd to close it
        ' again; case 1 uses a book the user already has open and leaves it open; case 2 stops
        ' with a message.
        ret = Exl_CheckOpenBook(Plan.InstructionFileName, Book_Name)
        Select Case ret
            Case 0 									 'The workbook hasn't been opened yet
                xlApp.workbooks.Open(filename:=Plan.InstructionFileName)
                InstBookOpenFlg = True
            Case 1          'The workbook has been opened
                InstBookOpenFlg = True
            Case 2
                InstBookOpenFlg = False			'The workbook is dismissed or changed the name while handling the error.
                If Langage Then
                    MsgBox("ファイルが見つかりません" & vbCrLf & "(" & Plan.InstructionFileName & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1079 & vbCrLf & "(" & Plan.InstructionFileName & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                ReadyFGridTEnd(Book_Name, ret)
                Exit Sub
        End Select

        'ワークブックの指示シートの数を得る
        Dim NoM, ColCnt As Short
        NoM = -1
        InstSheetCnt = 0

        ' Counts the sheets whose names begin with "Instruction", such as "Instruction" and
        ' "Instruction2", and keeps the 1-based index of the first one in NoM for the header scan.
        For r = 1 To xlApp.worksheets.Count
            If Left(xlApp.worksheets(r).Name, Len("Instruction")) = "Instruction" Then
                InstSheetCnt += 1  'シート数のカウント
                If NoM = -1 Then
                    NoM = r
                End If
            End If
        Next

        If InstSheetCnt = 0 Then
            If Langage Then
                MsgBox(Plan.InstructionFileName & vbCrLf & "に[Instruction]シートがありません。", _
                MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("The [Instruction] sheet is not in " & vbCrLf & Plan.InstructionFileName & ".", _
                MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            With MainForm.DGV
                For r = 0 To .ColumnCount - 1
                    For i = 0 To .RowCount - 1
                        .Item(r, i).Value = ""
                    Next
                Next
            End With
            ReadyFGridTEnd(Book_Name, ret)
            Exit Sub
        End If

        'Excel表のカウント
        r = 1
        ' Walks row 1 until the first empty cell or past column 256. With headers in A to D and E
        ' empty, r ends at 5.
        While True
            If xlApp.worksheets(NoM).Cells(1, r).value = "" Then
                Exit While
            End If
            r += 1
            If r > xlMaxCol Then
                Exit While
            End If
        End While

        '0行目～xlMaxColは指示を表している
        If r <= 2 Then
            If Langage Then
                MsgBox(Plan.InstructionFileName & vbCrLf & "の形式が不正です。" & vbCrLf _
                                              & "指示ファイルを選択し直してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("The form of " & Plan.InstructionFileName & " is not right." & vbCrLf _
                                       & "Rechoose an instruction file.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ReadyFGridTEnd(Book_Name, ret)
            Exit Sub
        End If
        ' Axis columns are all filled headers except the last: r 5 gives ColCnt 3, and column D
        ' becomes the measurement column that MeasMain reads as InstStrT(AxesCount).
        ColCnt = r - 2

        ' The grid gets one row, row 0, for the device of each axis column; each header text is
        ' copied from the sheet and each cell starts at the no-device text.
        With MainForm.DGV
            .ColumnCount = ColCnt  '列数設定
            .Rows.Clear()
            .Rows.Add()
            For r = 0 To .ColumnCount - 1 '列幅は100に
                .Columns.Item(r).Width = 100
            Next
            If Langage Then
                .RowHeadersWidth = 100
            Else
                .RowHeadersWidth = 200
            End If

            .AllowUserToResizeColumns = True '列サイズ変更は使用可にする
            .ColumnHeadersVisible = True    '1行目（列見出し）表示
            .AllowUserToAddRows = False '行数不変
            .AllowUserToDeleteRows = False '行数不変
            .AllowUserToOrderColumns = False '行の並び換えは不可
            .AllowUserToResizeRows = False '行サイズ変更は不可
            .MultiSelect = False '複数行選択不能
            If Langage Then
                .TopLeftHeaderCell.Value = "指示列"
                .Rows.Item(0).HeaderCell.Value = "対応機器"
                For r = 0 To ColCnt - 1
                    With .Columns.Item(r)
                        .HeaderText = xlApp.worksheets(NoM).Cells(1, r + 1).value
                    End With

                    .Item(r, 0).Value = "なし"
                Next
            Else
                .TopLeftHeaderCell.Value = My.Resources.str573
                .Rows.Item(0).HeaderCell.Value = My.Resources.str574
                For r = 0 To ColCnt - 1
                    With .Columns.Item(r)
                        .HeaderText = xlApp.worksheets(NoM).Cells(1, r + 1).value
                    End With

                    .Item(r, 0).Value = My.Resources.str252
                Next
            End If

            ' Keeps the mapping from an earlier file for the columns that still exist and clears
            ' the rest. With AxesCount 5 and ColCnt 3, Axis(3) and Axis(4) become -1; with
            ' AxesCount 2 and ColCnt 4, the new Axis(2) and Axis(3) are cleared. AxesCount ends
            ' equal to ColCnt.
            If Plan.AxesCount <> 0 Then
                If Plan.AxesCount < ColCnt Then
                    For r = Plan.AxesCount To ColCnt - 1
                        Plan.Axis(r).DevIx = -1
                        Plan.Axis(r).AxisIx = -1
                        Plan.Axis(r).EnvIx = -1
                    Next
                    Plan.AxesCount = ColCnt
                ElseIf Plan.AxesCount > ColCnt Then
                    For r = ColCnt To Plan.AxesCount - 1
                        Plan.Axis(r).DevIx = -1
                        Plan.Axis(r).AxisIx = -1
                        Plan.Axis(r).EnvIx = -1
                    Next
                    Plan.AxesCount = ColCnt
                End If
            End If

            ' On a first mapping, columns take usable devices in order: with two usable devices
            ' and four columns, columns 0 and 1 get UsableDevT(0) and UsableDevT(1), and columns 2
            ' and 3 get none.
            If Plan.AxesCount = 0 Then
                For r = 0 To ColCnt - 1
                    If r > UsableDevTNum - 1 Then
                        If Langage Then
                            .Item(r, 0).Value = "なし"
                        Else
                            .Item(r, 0).Value = My.Resources.str252
                        End If
                        Plan.Axis(r).DevIx = -1
                        Plan.Axis(r).AxisIx = -1
                        Plan.Axis(r).EnvIx = -1
                    Else
                        ' The cell text comes from MainForm.CmbFGridT at position r + 1 while
                        ' Plan.Axis takes UsableDevT(r); the grid shows what the plan holds only
                        ' when that combo entry names UsableDevT(r).
                        .Item(r, 0).Value = GetItemString(MainForm.CmbFGridT, r + 1)
                        Plan.Axis(r) = UsableDevT(r)
                    End If
                Next
                Plan.AxesCount = ColCnt
            Else
                ' Otherwise shows the stored mapping: the no-device text for DevIx -1, the device
                ' name for a device without an axis, else the axis name.
                For r = 0 To Plan.AxesCount - 1
                    If Plan.Axis(r).DevIx = -1 Then
                        If Langage Then
                            .Item(r, 0).Value = "なし"
                        Else
                            .Item(r, 0).Value = My.Resources.str252
                        End If
                    Else
                        If Plan.Axis(r).AxisIx = -1 Then
                            .Item(r, 0).Value = DeviceList.Dev_Name(Plan.Axis(r).DevIx)
                        Else
                            .Item(r, 0).Value = EnvController.AxisName(Plan.Axis(r).EnvIx, Plan.Axis(r).AxisIx)
                        End If
                    End If
                Next
            End If
        End With

        ReadyFGridTEnd(Book_Name, ret)
        MainForm.DGV.Item(0, 0).Selected = True    '1回目の一番はじめのセルは、選択されていない
        Exit Sub
' Any runtime error above lands here; the message carries Err.Number and Err.Description, and
' ReadyFGridTEnd still closes a book opened here and releases xlApp.
errExit:
        If Langage Then
            MsgBox("指示ファイルの読み込みでエラーが発生しました。" & vbCrLf & vbCrLf _
                   & "(ReadyFGridT " & Err.Number & " " & Err.Description & ")", _
                   MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.str1082 & vbCrLf & vbCrLf _
                   & "(ReadyFGridT " & Err.Number & " " & Err.Description & ")", _
                   MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        ReadyFGridTEnd(Book_Name, ret)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Takes the book name and Exl_CheckOpenBook result from ReadyFGridT. Only result 0, a book
    ''' ReadyFGridT opened, is closed: with Excel's own prompt when Excel_CloseMsg is True,
    ''' otherwise saved without asking. Excel is quit only when ExlCreated shows this program
    ''' started it, and xlApp is released in either case. On Error Resume Next lets the later steps
    ''' run even when closing fails.
    ''' </summary>
    Public Sub ReadyFGridTEnd(ByRef NameInExcel As String, ByRef BookOpenFlg As Short)
        On Error Resume Next
        'Book_Nameの消去
        If BookOpenFlg = 0 Then
            Dim 対象 As Object

            For Each 対象 In xlApp.workbooks
                If 対象.Name = NameInExcel Then
                    If Excel_CloseMsg = True Then
                        対象.Close()
                    Else
                        対象.Close(savechanges:=True)
                    End If
                End If
            Next 対象

            If Excel_CloseMsg = False Then
                xlApp.DisplayAlerts = False
            End If
        End If

        If ExlCreated = True Then
            xlApp.Quit()
        End If
        Exl_ObjNothing()

    End Sub

    ''' <summary>
    ''' Entry point of a run. It checks the text output file, binds the interface objects for
    ''' controllers and meters, opens the instruction book, checks every sheet that will run against
    ''' Plan.AxesCount, counts rows, prepares the outputs with ReadyExcel and hands over to MeasMain
    ''' or MeasMainStep. After the overwrite question every exit goes through StartMeasEnd, so books
    ''' are closed and MainForm is shown again.
    ''' </summary>
    Public Sub StartMeas()
        On Error GoTo errExit
        Dim ret, File As Short
        Dim NoM, ColN As Short
        Dim NumI, i As Integer
        Dim Book_Name As String = ""
        Dim ans As Short

        'CsvFileNameが指定されていれば（=ファイルを出力するならば),同名のファイルが存在する時、書き換えるか、中止する。
        If Plan.CsvFileName <> "" Then
            ' Answering No returns before any flag, device or Excel book is touched, so nothing
            ' needs undoing.
            If Dir(Plan.CsvFileName) <> "" Then
                If Langage Then
                    ans = MsgBox("指定したテキストファイルは既に存在します。" & vbCrLf _
                                 & "[" & Plan.CsvFileName & "]" & vbCrLf _
                                 & "書き換えますか？", _
                                 MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, _
                                 My.Application.Info.Title)
                Else
                    ans = MsgBox(My.Resources.str1083 & vbCrLf _
                                 & "[" & Plan.CsvFileName & "]" & vbCrLf _
                                 & My.Resources.str1084, _
                                 MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, _
                                 My.Application.Info.Title)
                End If
                If ans = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        'ここから書き始める
        TerminalEndFlg = False
        ' StartPlanExcel stays True until StartMeasEnd; the two open flags start False so
        ' ExcelClose only handles books this run has reached.
        StartPlanExcel = True
        'エラー時にExcelを消去してよいか判定するためのフラグ
        InstBookOpenFlg = False
        DispBookOpenFlg = False


        ' Columns whose device has no axis get the interface object of its interface kind, picked
        ' by Dev_No, so DoMeas can send their text through DoSeigyo. Axis columns are skipped
        ' because DoMeas drives them through MarkCtl. An interface kind other than the three
        ' listed leaves the slot as it was.
        For ColN = 0 To Plan.AxesCount - 1
            If Plan.Axis(ColN).AxisIx = -1 Then 'それでも制御器だったらのObject
                Select Case DeviceList.Dev_IF(Plan.Axis(ColN).DevIx)
                    Case DIF.RS232C
                        ExlIFIO_Seigyo(ColN) = RSobj(DeviceList.Dev_No(Plan.Axis(ColN).DevIx))
                    Case DIF.GP_IB
                        ExlIFIO_Seigyo(ColN) = GPobj(DeviceList.Dev_No(Plan.Axis(ColN).DevIx))
                    Case DIF.USB
                        ExlIFIO_Seigyo(ColN) = USBobj(DeviceList.Dev_No(Plan.Axis(ColN).DevIx))
                End Select
            End If
        Next
        ' Meter k gets slot k - 1, the slot DoMeas passes to DoKeisoku for a "#k" token.
        For ColN = 0 To Plan.MTsCount - 1
            Select Case DeviceList.Dev_IF(Plan.MT(ColN).DevIx)
                Case DIF.RS232C
                    ExlIFIO_Keisoku(ColN) = RSobj(DeviceList.Dev_No(Plan.MT(ColN).DevIx))
                Case DIF.GP_IB
                    ExlIFIO_Keisoku(ColN) = GPobj(DeviceList.Dev_No(Plan.MT(ColN).DevIx))
                Case DIF.USB
                    ExlIFIO_Keisoku(ColN) = USBobj(DeviceList.Dev_No(Plan.MT(ColN).DevIx))
            End Select
        Next

        '日付の設定
        MeasStartTime = System.DateTime.Now

        'Excel表の存在チェック
        Exl_ObjectCheck()

        'この後はExcelアプリケーションはずっと変数xlApp で参照
        xlApp.Visible = True
        ' The same three cases as in ReadyFGridT, except that failures report through Exl_Error
        ' and end through StartMeasEnd, and the book name is kept in InstBookName for all later
        ' lookups.
        ret = Exl_CheckOpenBook(Plan.InstructionFileName, Book_Name)
        Select Case ret
            Case 0 									 'The workbook hasn't been opened yet
                xlApp.workbooks.Open(filename:=Plan.InstructionFileName)
                InstBookOpenFlg = True
            Case 1          'The workbook has been opened
                InstBookOpenFlg = True
            Case 2
                InstBookOpenFlg = False			'The workbook is dismissed or changed the name while handling the error.
                If Langage Then
                    Exl_Error("ファイルが見つかりません" & vbCrLf & "(" & Plan.InstructionFileName & ")")
                Else
                    Exl_Error(My.Resources.str1079 & vbCrLf & "(" & Plan.InstructionFileName & ")")
                End If
                StartMeasEnd()
                Exit Sub
        End Select

        InstBookName = Book_Name
        InstSheetCnt = 0
        With xlApp.workbooks(InstBookName)
            For ColN = 1 To .worksheets.Count
                If Left(.worksheets(ColN).Name, Len("Instruction")) = "Instruction" Then
                    InstSheetCnt += 1  'シート数のカウント
                End If
            Next ColN
            If InstSheetCnt = 0 Then
                If Langage Then
                    Exl_Error(Plan.InstructionFileName & vbCrLf & "に[Instruction]シートがありません。")
                Else
                    Exl_Error("The [Instruction] sheet is not in " & vbCrLf & Plan.InstructionFileName & ".")
                End If
                With MainForm.DGV
                    For ColN = 0 To .ColumnCount - 1
                        For i = 0 To .RowCount - 1
                            .Item(ColN, i).Value = ""
                        Next
                    Next
                End With
                StartMeasEnd()
                Exit Sub
            End If
            'ワークブックの指示シートの場所を得る
            ReDim InstSheetNoT(InstSheetCnt - 1)
            File = 0

            InstRowsCnt = 0
            For ColN = 1 To .worksheets.Count
                If Left(.worksheets(ColN).Name, Len("Instruction")) = "Instruction" Then
                    InstSheetNoT(File) = ColN
                    .worksheets(ColN).Activate()
                    ' Selects the cell reached by jumping up with End(xlUp) from the bottom cell
                    ' of column A, giving the last used row of that column.
                    .worksheets(ColN).Cells(.worksheets(ColN).Rows.Count, 1).End(xlUp).Select() 'select last row that has a value in "A" column 
                    NumI = xlApp.Selection.Row

                    ' A jump that lands on row 1 means column A is empty below the header, unless
                    ' the bottom cell itself holds a value, in which case the column is filled
                    ' down to the last row.
                    If NumI = 1 Then    '全ての行が空行の場合
                        If .worksheets(ColN).Cells(.worksheets(ColN).Rows.Count, 1).value <> "" Then
                            NumI = .worksheets(ColN).Rows.Count
                        End If
                    End If

                    ' Drops the header row: a last used row of 11 gives 10 instruction rows.
                    NumI -= 1

                    ' The first sheet sets the total; later sheets add to it only with MultiSheet,
                    ' so the total covers the sheets MeasMain will run.
                    If File = 0 Then
                        InstRowsCnt = NumI
                    Else
                        If Plan.MultiSheet = True Then
                            InstRowsCnt = InstRowsCnt + NumI
                        End If
                    End If
                    File += 1
                End If
            Next ColN

            NowInstSheetNo = InstSheetNoT(0)
            .worksheets(NowInstSheetNo).Activate()

            ' Checks only the sheets that will run: all instruction sheets with MultiSheet,
            ' otherwise just the first.
            If Plan.MultiSheet = True Then
                NoM = InstSheetCnt
            Else
                NoM = 1
            End If
            For File = 0 To NoM - 1
                '０行目で機器名を指定しているところは除き、座標指定情報のあるところまで捜し
                ColN = 1
                ' Same row-1 header scan as ReadyFGridT, for each checked sheet in turn.
                While True
                    If (.worksheets(InstSheetNoT(File)).Cells(1, ColN).value = "") Then
                        Exit While
                    End If
                    ColN += 1
                    If (ColN > xlMaxCol) Then
                        Exit While
                    End If
                End While

                If ColN <= 2 Then
                    If Langage Then
                        Exl_Error(Plan.InstructionFileName & vbCrLf & "の形式が不正です。" & vbCrLf _
                                          & "指示ファイルを選択し直してください。")
                    Else
                        Exl_Error("The form of " & Plan.InstructionFileName & " is not right." & vbCrLf _
                                           & "Rechoose an instruction file.")
                    End If
                    StartMeasEnd()
                    Exit Sub
                End If

                '列数の確認
                If ColN - 2 <> Plan.AxesCount Then
                    If Langage Then
                        If File = 0 Then
                            Exl_Error(Plan.InstructionFileName & vbCrLf & "の形式が変更されています。" & vbCrLf _
                                              & "指示ファイルを選択し直してください。")
                        Else
                            Exl_Error("座標指示シートすべてを処理する場合は、各シートの形式は同じにしてください。")
                        End If
                    Else
                        If File = 0 Then
                            Exl_Error("The form of " & Plan.InstructionFileName & " was changed." & vbCrLf _
                                              & "Rechoose an instruction file.")
                        Else
                            Exl_Error(My.Resources.str1085)
                        End If
                    End If
                    StartMeasEnd()
                    Exit Sub
                End If

            Next File
        End With '指示シートの場所の捜し終わり。

        ' A total of zero rows stops the run before any output file is created.
        If InstRowsCnt = 0 Then
            If Langage Then
                Exl_Error(Plan.InstructionFileName & vbCrLf & "指示内容がありません｡ ")
            Else
                Exl_Error(Plan.InstructionFileName & vbCrLf & "There are no contents of instructions.")
            End If

            StartMeasEnd()
            Exit Sub
        End If
        '表示の用意をしておく
        If ReadyExcel() = False Then
            StartMeasEnd()
            Exit Sub
        End If

        '表示ブックのブック窓の大きさを変える
        DispBookOpenFlg = True
        xlApp.windows(InstBookName).Activate()

        '計測が始まったら表示はひとまず小さくして、常に開始ブックがAcitveであるように
        With xlApp.ActiveWindow
            .WindowState = xlMinimized  '最小化
        End With
        If DispBookName <> "" Then
            With xlApp.windows(DispBookName)
                .WindowState = xlMaximized  '最大化
            End With
        End If
        ' MainForm stays hidden during the run; StartMeasEnd shows it again.
        MainForm.Hide()

        ' ExcelSizeBefore stores the window state that ExcelSizeAfter restores after the run.
        ExcelSizeBefore()

        ' Any other Plan.type runs nothing and goes straight to cleanup.
        Select Case Plan.type
            Case PLAN_EXCEL
                MeasMain()
            Case PLAN_STEP
                MeasMainStep()
        End Select

        ' The text file is still open when the run ended before WriteTextFooter closed it, for
        ' example after a DoMeas abort.
        If EmdFileOpenFlg = True Then
            FileClose(FileNo)
            EmdFileOpenFlg = False
        End If

        ExcelSizeAfter()
        StartMeasEnd()
        Exit Sub
' Runtime errors anywhere above report with their number and description and still clean up
' through StartMeasEnd.
errExit:
        If Langage Then
            Exl_Error("Excel指示計測でエラーが発生しました。" & vbCrLf & vbCrLf _
                                   & "(StartMeas " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1086 & vbCrLf & vbCrLf _
                                   & "(StartMeas " & Err.Number & " " & Err.Description & ")")
        End If
        StartMeasEnd()
    End Sub
    ''' <summary>
    ''' Ends a run. ExcelClose must run before Exl_ObjNothing because it works through xlApp. The
    ''' interface slots 0 to 31 of both tables are cleared, TerminalEndFlg is set back and MainForm
    ''' is shown.
    ''' </summary>
    Public Sub StartMeasEnd()
        StartPlanExcel = False
        ExcelClose()
        Exl_ObjNothing()
        Dim ColN As Short
        For ColN = 0 To 31
            ExlIFIO_Seigyo(ColN) = Nothing
            ExlIFIO_Keisoku(ColN) = Nothing
        Next

        TerminalEndFlg = True
        MainForm.Show()
    End Sub
    ''' <summary>
    ''' With Excel_Close set, closes every book open in the Excel instance, not only this run's, and
    ''' quits Excel when none remain. Otherwise, when the instruction and result files differ,
    ''' closes the instruction book if this run reached it and brings the result book forward; with
    ''' the same file nothing is closed. Errors jump to errHandle and are cleared rather than passed
    ''' to the caller.
    ''' </summary>
    Public Sub ExcelClose()
        '計測器にトリガをかけないので、Excelを書き換えて戻す必要のあるものは無し。
        '全てのExcelファイルを閉じる、により不要なデータは全て解放されるので、それで良しとする。
        On Error GoTo errHandle
        Dim 対象 As Object

        '常にExcelを表示するように
        xlApp.Visible = True

        '計測が開始されていたらExcelを閉じるか確認する
        If Excel_Close Then

            '計測に使われているワークブックを閉じる
            For Each 対象 In xlApp.workbooks
                ' Excel_CloseMsg True closes with Excel's usual handling of unsaved changes; False
                ' saves changes without asking.
                If Excel_CloseMsg = True Then
                    対象.Close()
                Else
                    対象.Close(savechanges:=True)
                End If
            Next 対象

            If Excel_CloseMsg = False Then
                xlApp.DisplayAlerts = False
            End If

            ' Excel is quit only when the loop left no book open.
            If xlApp.workbooks.Count = 0 Then
                Exl_Quit()
            End If
        Else
            'データブックの処理
            If Plan.InstructionFileName <> Plan.ExcelFileName Then

                If InstBookOpenFlg = True Then

                    '[指示データ]ファイルの処理を行う
                    '指示データファイルを閉じる
                    '内容は消さん
                    For Each 対象 In xlApp.workbooks
                        If 対象.Name = InstBookName Then
                            If Excel_CloseMsg = True Then
                                対象.Close()
                            Else
                                対象.Close(savechanges:=True)
                            End If
                        End If
                    Next 対象
                    If Excel_CloseMsg = False Then
                        xlApp.DisplayAlerts = False
                    End If

                End If

                '表示ファイルの処理を行う
                If DispBookName <> "" Then
                    '表示データファイルを手前に
                    If DispBookOpenFlg = True Then
                        xlApp.windows(DispBookName).Activate()
                    End If
                End If
            End If
        End If
        ' Leaves whichever window is now active maximized.
        If xlApp.windows.Count <> 0 Then
            xlApp.ActiveWindow.WindowState = xlMaximized
        End If
        Exit Sub
errHandle:
        Err.Clear()

    End Sub
    ''' <summary>
    ''' Prepares a step run and then waits: row handling happens through FrmMeasuringStep while this
    ''' function pumps messages until StopMeasFlg is True. Speeds and start positions are set with
    ''' the form's controls disabled, so nothing can be pressed mid-setup. Returns False when
    ''' preparation fails or a runtime error occurs, True after the wait ends.
    ''' </summary>
    Private Function MeasMainStep() As Boolean
        '計測処理
        On Error GoTo errExit
        MeasMainStep = True

        If BeforeMeasMain() = False Then
            MeasMainStep = False
            Exit Function
        End If
        Dim NumI As Short
        Dim dcmp As Object
        ' Clears entries 0 to AxesCount, the measurement column included, so the first row sends
        ' every non-empty command.
        For NumI = 0 To Plan.AxesCount
            OldInstStrT(NumI) = ""  '前の測定指令をクリア
        Next

        ' The step run starts on the first instruction sheet and the first result sheet.
        NowInstSheetNo = InstSheetNoT(0)
        NowDispSheetNo = DispSheetNoT(0)
        StopMeasFlg = False
        MeasStepErr = False
        FrmMeasuringStep.Show()

        ' The flag was just cleared, so True here means it was set while FrmMeasuringStep was
        ' being shown; the run ends before any controller is contacted.
        If MeasStepErr = True Then
            FrmMeasuringStep.Close()
            MainForm.Show()
            MeasMainStep = False
            Exit Function
        End If
        For Each dcmp In FrmMeasuringStep.Controls
            dcmp.Enabled = False
        Next dcmp
        If Langage Then
            FrmMeasuringStep.LblCount.Text = "ｺﾝﾄﾛｰﾗ速度設定中"
        Else
            FrmMeasuringStep.LblCount.Text = My.Resources.str1087
        End If
        FrmMeasuringStep.LblCount.Enabled = True
        ' Speeds are set first, then positions saved; either failure closes the form, shows
        ' MainForm and returns False with a message.
        If AxisSetSpeed() Then
            If SaveStartPos() = False Then
                MeasStepErr = True
                FrmMeasuringStep.Close()
                MainForm.Show()
                If Langage Then
                    MsgBox("コントローラ通信処理でエラーが発生しました。", _
                    MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1030, _
                     MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                MeasMainStep = False
                Exit Function
            End If
        Else
            MeasStepErr = True
            FrmMeasuringStep.Close()
            MainForm.Show()
            If Langage Then
                MsgBox("コントローラ速度設定でエラーが発生しました。", _
                MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1030, _
                MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            MeasMainStep = False
            Exit Function
        End If
        FrmMeasuringStep.LblCount.Text = ""
        ' When MeasStepErr is up only the exit button is usable; otherwise all controls come back
        ' and SetButton sets their individual states.
        If MeasStepErr = True Then
            FrmMeasuringStep.CmdExit.Enabled = True
        Else
            For Each dcmp In FrmMeasuringStep.Controls
                dcmp.Enabled = True
            Next dcmp
            FrmMeasuringStep.SetButton()
        End If

        ' Busy wait that keeps the form responsive; nothing in this function sets StopMeasFlg, so
        ' the exit depends on other code setting it.
        While StopMeasFlg = False
            Application.DoEvents()
        End While
        Exit Function
' Reports the error with its number and description and returns False; the form is not closed
' here.
errExit:
        If Langage Then
            MsgBox("Excel指示ステップ実行でエラーが発生しました。" & vbCrLf & vbCrLf _
           & "(MeasMainStep " & Err.Number & " " & Err.Description & ")", _
           MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.str1088 & vbCrLf & vbCrLf _
           & "(MeasMainStep " & Err.Number & " " & Err.Description & ")", _
           MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        MeasMainStep = False
        Exit Function
    End Function
    ''' <summary>
    ''' Runs an Excel-type plan. After BeforeMeasMain, speed setup and saving start positions, it
    ''' walks each instruction sheet from row 2 to the first row whose column A is empty, runs
    ''' DoMeas on each row, and writes measured rows to the result sheet and the text file.
    ''' Finishing, a stop, or a No at the sheet prompt leads to AfterMeasMain; a DoMeas abort or
    ''' write failure returns False without it.
    ''' </summary>
    Public Function MeasMain() As Boolean
        On Error GoTo errExit
        MeasMain = True

        If BeforeMeasMain() = False Then
            MeasMain = False
            Exit Function
        End If
        ' NowInstRowCnt counts rows across all sheets for the progress bar and the "n/total"
        ' label.
        NowInstRowCnt = 0
        StopMeasFlg = False

        ' CmdStop stays disabled during speed setup and is enabled just before the first row.
        FrmDuring.Show()
        FrmDuring.CmdStop.Enabled = False
        If Langage Then
            FrmDuring.LblRow.Text = "ｺﾝﾄﾛｰﾗ速度設定中"
        Else
            FrmDuring.LblRow.Text = My.Resources.str1087
        End If
        If AxisSetSpeed() = True Then
            If SaveStartPos() = False Then
                If Langage Then
                    Exl_Error("コントローラ通信処理でエラーが発生しました。")
                Else
                    Exl_Error(My.Resources.str1030)
                End If
                MeasMain = False
                Exit Function
            End If
        Else
            If Langage Then
                Exl_Error("コントローラ速度設定でエラーが発生しました。")
            Else
                Exl_Error(My.Resources.str1030)
            End If
            MeasMain = False
            Exit Function
        End If

        FrmDuring.LblRow.Text = ""
        FrmDuring.CmdStop.Enabled = True

        Dim ResultPos, File As Short
        Dim ColN As Short
        Dim NumI, InstRow As Integer
        Dim ans As Short
        ' InstCnt is 1 unless MultiSheet; sheet File uses InstSheetNoT(File - 1) and
        ' DispSheetNoT(File - 1).
        For File = 1 To InstCnt   '開始指示、停止指示、計測データ生成指示のシートが複数になった場合にも対応
            If File <> 1 Then
                ' Asked only from the second sheet on and only when PlanInstStartMsgFlg is set; No
                ' skips all remaining sheets but still runs AfterMeasMain.
                If PlanInstStartMsgFlg = True Then
                    If Langage Then
                        ans = MsgBox("次の座標指示シートの計測を開始しますか？" & vbCrLf & vbCrLf _
                                     & "開始する場合は「はい」を、終了する場合は「いいえ」をクリックしてください。", _
                                     MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                                     My.Application.Info.Title)
                    Else
                        ans = MsgBox(My.Resources.str591 & vbCrLf & vbCrLf _
                                     & My.Resources.str592, _
                                     MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                                     My.Application.Info.Title)
                    End If
                    If ans = MsgBoxResult.No Then
                        GoTo SkipMeasMain
                    End If

                End If
            End If

            ' NumI is the next result-sheet row; row 1 holds headers, so each sheet starts writing
            ' at row 2.
            NumI = 2 '1行目は開始、停止、計測データ生成指示


            ' Cleared per sheet so the first row of every sheet resends all its commands.
            For ColN = 0 To Plan.AxesCount
                OldInstStrT(ColN) = ""  '前の測定指令をクリア
            Next

            NowInstSheetNo = InstSheetNoT(File - 1)
            NowDispSheetNo = DispSheetNoT(File - 1)
            InstRow = 2 '指示は2行目から

            'ブックの表示設定
            If DispBookName <> "" Then
                ' The result sheet of the current instruction sheet is activated so new rows
                ' appear there.
                xlApp.workbooks(DispBookName).worksheets(NowDispSheetNo).Activate()
            End If

            ' The loop ends on a stop, past the sheet's last row, or at the first empty cell in
            ' column A: with rows 2 to 11 filled and row 12 empty, ten rows run.
            While True

                Application.DoEvents()
                'ストップの場合にExcel停止
                If StopMeasFlg = True Then
                    Exit While
                End If

                If InstRow > _
                xlApp.workbooks(InstBookName).worksheets(NowInstSheetNo).Rows.Count Then
                    Exit While
                End If
                If CStr(xlApp.workbooks(InstBookName).worksheets(NowInstSheetNo).Cells(InstRow, 1).value) = "" Then
                    Exit While  '成功
                End If


                ' Reads columns 1 to AxesCount + 1 into InstStrT(0 to AxesCount); the last entry
                ' is the measurement column that DoMeas hands to SetKeisokuT.
                For ResultPos = 1 To Plan.AxesCount + 1
                    InstStrT(ResultPos - 1) = _
                        xlApp.workbooks(InstBookName).worksheets(NowInstSheetNo).Cells(InstRow, ResultPos).value
                Next
                NowInstRowCnt = NowInstRowCnt + 1
                FrmDuring.PBar1.Value = NowInstRowCnt

                If Langage Then
                    FrmDuring.LblRow.Text = NowInstRowCnt & "/" & InstRowsCnt & " 指示行"
                Else
                    FrmDuring.LblRow.Text = NowInstRowCnt & "/" & InstRowsCnt & My.Resources.str1089
                End If

                '計測の準備
                For ResultPos = 0 To ResultTCnt - 1
                    ResultT(ResultPos) = ""
                Next
                MeasuredFlg = False

                '計測処理
                If DoMeas() = False Then
                    MeasMain = False
                    FrmDuring.Close()
                    Exit Function
                End If

                ' OldInstStrT takes this row's commands so DoMeas on the next row sends only
                ' columns whose text changed.
                OldInstStrT = CopyArray(InstStrT)
                'コピーの仕方は注意
                For ResultPos = 0 To UBound(TmpInstStrT)
                    TmpInstStrT(ResultPos) = InstStrT(ResultPos)
                Next

                'Excel表への測定結果書込み
                If Plan.ExcelFileName <> "" And MeasuredFlg = True Then   'Excelに記録を残す
                    If DispResultInExcel(File - 1, NumI, TmpInstStrT, ResultT, True) = False Then
                        If Langage Then
                            Exl_Error("測定結果のExcelへの書込みでエラーが発生しました。")
                        Else
                            Exl_Error(My.Resources.str1033)
                        End If
                        MeasMain = False
                        Exit Function
                    End If

                    ExcelScroll(NumI)
                    NumI += 1   '測定が成功したら次の行へ
                End If
                'テキストファイルへの測定結果書込み
                If Plan.CsvFileName <> "" And MeasuredFlg = True Then
                    If WriteText(FileNo) = False Then
                        MeasMain = False
                        Exit Function
                    End If
                End If

                InstRow += 1
            End While
        Next File
' Reached after all sheets or from the sheet prompt's No.
SkipMeasMain:
        If AfterMeasMain() = False Then
            MeasMain = False
            Exit Function
        End If
        FrmDuring.Close()
        Exit Function
' Reports the error and returns False; FrmDuring stays open and AfterMeasMain does not run.
errExit:
        If Langage Then
            Exl_Error("Excel指示計測でエラーが発生しました。" & vbCrLf & vbCrLf _
                      & "(MeasMain " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1086 & vbCrLf & vbCrLf _
                      & "(MeasMain " & Err.Number & " " & Err.Description & ")")
        End If
        MeasMain = False
        Exit Function
    End Function
    ''' <summary>
    ''' Runs one instruction row. First each column whose text differs from OldInstStrT is sent:
    ''' axis columns move to a numeric target or run "H", "R", "RH" or "STOP", other axis text is
    ''' ignored, and device columns send their text through DoSeigyo. Then SetKeisokuT splits the
    ''' measurement column into tokens run in order: "Wn" waits, "#k" reads meter k into ResultT.
    ''' Returns False only on Abort or a runtime error; a stop returns True early.
    ''' </summary>
    Public Function DoMeas() As Boolean

        'Excelの指示行から計測を実行する
        'ステップ計測要求も含まれる

        Dim ErrMsg As String
        Dim StopTime As Single
        Dim EnvNum As Short
        Dim StrArray(65) As String
        Dim k As Short
        Dim ColN, ResultPos As Short
        Dim StrResultHdTmp() As String
        Dim posS, PosNow, RelativePos As Object
        Dim MovePos As Double

        On Error GoTo errExit

        ' Each failure prompt goes through DispMeasErr2, whose result follows MsgBoxResult: 3
        ' (Abort) returns False, 4 (Retry) jumps back to errRetry, and 5 (Ignore) or any other
        ' value carries on with the next step.
        DoMeas = True

        If Langage Then
            ErrMsg = "コントローラ通信処理でエラーが発生しました。"
        Else
            ErrMsg = My.Resources.str1030
        End If

        'セットアップ

errRetry:

        ' A retry restarts at the first column. OldInstStrT still holds the previous row, so every
        ' changed column is sent again, including those that already succeeded, and the
        ' measurement tokens run again from the start.
        For EnvNum = 0 To Plan.AxesCount - 1

            System.Windows.Forms.Application.DoEvents()

            If StopMeasFlg = True Then
                Exit Function
            End If

            ' Unchanged columns are skipped: if X stays "10" while Y goes from "0" to "5", only Y
            ' moves.
            If InstStrT(EnvNum) <> OldInstStrT(EnvNum) Then

                If Plan.Axis(EnvNum).AxisIx <> -1 Then        '機器に軸が対応する場合

                    ' The axis's interface is initialized before each command; a failure prompts
                    ' like any other device error.
                    If SetIniIFIO(MarkCtl(Plan.Axis(EnvNum).EnvIx, Plan.Axis(EnvNum).AxisIx - 1).IOobj) = False Then
                        Select Case DispMeasErr2(ErrMsg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(EnvNum).DevIx) & ")")
                            Case 5
                            Case 3
                                DoMeas = False
                                Exit Function
                            Case 4
                                GoTo errRetry
                        End Select
                    End If

                    '座標を指定する指令なら
                    If IsNumeric(InstStrT(EnvNum)) Then
                        ' Longer numeric text, such as "12345.678901", moves nothing and raises no
                        ' prompt.
                        If Len(InstStrT(EnvNum)) <= 10 Then     'MCRTで桁溢れするためサイズ制限を追加

                            '台の現在位置の取得
                            If HighSpeedFlg = False Then
                                MarkCtl(Plan.Axis(EnvNum).EnvIx, Plan.Axis(EnvNum).AxisIx - 1).GetPosition()
                            End If
                            '台の現在位置から指定された座標に移動量を取得
                            posS = CDec(Val(InstStrT(EnvNum)))
                            PosNow = CDec(MarkCtl(Plan.Axis(EnvNum).EnvIx, Plan.Axis(EnvNum).AxisIx - 1).CurrentPosition)

                            RelativePos = posS - PosNow
                            MovePos = RelativePos

                            '移動を行わせる
                            If MarkCtl(Plan.Axis(EnvNum).EnvIx, Plan.Axis(EnvNum).AxisIx - 1).Move(MovePos) = False Then
                                Select Case DispMeasErr2(ErrMsg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(EnvNum).DevIx) & ")")
                                    Case 5
                                    Case 3
                                        DoMeas = False
                                        Exit Function
                                    Case 4
                                        GoTo errRetry
                                End Select

                            End If
                        End If

                    Else
                        '座標によらない指令では
                        Select Case InstStrT(EnvNum)
                            Case "H" '原点復帰なら
                                If MarkCtl(Plan.Axis(EnvNum).EnvIx, Plan.Axis(EnvNum).AxisIx - 1).ReturnOrigin() = False Then
                                    Select Case DispMeasErr2(ErrMsg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(EnvNum).DevIx) & ")")
                                        Case 5
                                        Case 3
                                            DoMeas = False
                                            Exit Function
                                        Case 4
                                            GoTo errRetry
                                    End Select
                                End If
                            Case "R"    'パルスリセットなら
                                If MarkCtl(Plan.Axis(EnvNum).EnvIx, Plan.Axis(EnvNum).AxisIx - 1).ResetPosition() = False Then
                                    Select Case DispMeasErr2(ErrMsg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(EnvNum).DevIx) & ")")
                                        Case 5
                                        Case 3
                                            DoMeas = False
                                            Exit Function
                                        Case 4
                                            GoTo errRetry
                                    End Select
                                End If

                                ' Reached after a successful reset or an ignored failure; Abort
                                ' and Retry leave before this.
                                If Plan.ClearStartPosFlg = True Then
                                    StartPosT(EnvNum) = "0"
                                End If
                            Case "RH"
                                '台の現在位置の取得
                                If HighSpeedFlg = False Then
                                    MarkCtl(Plan.Axis(EnvNum).EnvIx, Plan.Axis(EnvNum).AxisIx - 1).GetPosition()
                                End If
                                PosNow = CDec(MarkCtl(Plan.Axis(EnvNum).EnvIx, Plan.Axis(EnvNum).AxisIx - 1).CurrentPosition)
                                ' ReturnLogicalOrigin receives the current position, read back
                                ' first unless HighSpeedFlg is set.
                                MovePos = PosNow
                                If MarkCtl(Plan.Axis(EnvNum).EnvIx, Plan.Axis(EnvNum).AxisIx - 1).ReturnLogicalOrigin(MovePos) = False Then
                                    Select Case DispMeasErr2(ErrMsg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(EnvNum).DevIx) & ")")
                                        Case 5
                                        Case 3
                                            DoMeas = False
                                            Exit Function
                                        Case 4
                                            GoTo errRetry
                                    End Select
                                End If
                            Case "STOP"
                                ' Calls the stop button's handler as if it were clicked; the stop
                                ' check just below ends the row when that handler has set
                                ' StopMeasFlg.
                                FrmDuring.CmdStop_Click(Nothing, New System.EventArgs())
                            Case Else
                        End Select

                    End If

                    System.Windows.Forms.Application.DoEvents()
                    If StopMeasFlg = True Then
                        Exit Function
                    End If

                ElseIf InstStrT(EnvNum) <> "" Then

                    ' A column mapped to a device without an axis sends its text unchanged through
                    ' the slot StartMeas bound; empty text sends nothing.
                    If DoSeigyo(ExlIFIO_Seigyo(EnvNum), Plan.Axis(EnvNum).EnvIx, InstStrT(EnvNum)) = False Then
                        If Langage Then
                            Select Case DispMeasErr2("制御器通信処理でエラーが発生しました。" & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(EnvNum).DevIx) & ")")
                                Case 5
                                Case 3
                                    DoMeas = False
                                    Exit Function
                                Case 4
                                    GoTo errRetry
                            End Select
                        Else
                            Select Case DispMeasErr2(My.Resources.str1070 & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(EnvNum).DevIx) & ")")
                                Case 5
                                Case 3
                                    DoMeas = False
                                    Exit Function
                                Case 4
                                    GoTo errRetry
                            End Select
                        End If
                    End If
                End If
            End If
        Next EnvNum

        If StopMeasFlg = True Then
            Exit Function
        End If
        '計測データの設定
        If SetKeisokuT(InstStrT(Plan.AxesCount), StrArray) = False Then
            If Langage Then
                Select Case DispMeasErr2("指示ファイル：計測列　指定文字列エラー。")
                    Case 5
                    Case 3
                        DoMeas = False
                        Exit Function
                    Case 4
                        GoTo errRetry
                End Select
            Else
                Select Case DispMeasErr2(My.Resources.str1107)
                    Case 5
                    Case 3
                        DoMeas = False
                        Exit Function
                    Case 4
                        GoTo errRetry
                End Select
            End If
        End If

        ' Tokens run in order until the first empty slot, which ends the row with True.
        For EnvNum = 1 To UBound(StrArray)
            If StrArray(EnvNum) = "" Then
                Exit Function
            End If
            ' "W5" gives StopTime 5 from the digits after the W. Tokens that passed SetKeisokuT's
            ' checks are never 0; a W token that failed them and was ignored can give 0, which
            ' skips the wait.
            If Left(StrArray(EnvNum), 1) = "W" Then
                StopTime = 0
                'wより後の値で指定秒分待つ
                StopTime = CSng(Val(Mid(StrArray(EnvNum), 2, Len(StrArray(EnvNum)) - 1)))

                If StopTime <> 0 Then
                    Dim StartTime As Single
                    Dim baseTime As Object
                    'StopTimeより短かい時間をTimerを使って細かく指定する
                    StartTime = CSng(VB.Timer())
                    baseTime = Today()

                    While True
                        System.Windows.Forms.Application.DoEvents()
                        If StopMeasFlg = True Then
                            Exit Function
                        End If
                        If Check_Timer(baseTime, StartTime, StopTime) = True Then
                            Exit While
                        End If
                    End While
                End If
                System.Windows.Forms.Application.DoEvents()
                If StopMeasFlg = True Then
                    Exit Function
                End If
            Else
                '計測
                If Left(StrArray(EnvNum), 1) = "#" Then
                    k = CShort(Val(Mid(StrArray(EnvNum), 2, Len(StrArray(EnvNum)) - 1)))
                End If
                ' k must name a planned meter: with two meters "#3" gets the measurement-column
                ' error prompt.
                If k >= 1 And k <= Plan.MTsCount Then
                    MeasuredFlg = True
                    ' Sized to the meter's field count, with one slot when Data_Div is 0.
                    If EnvKeisoku.Data_Div(Plan.MT(k - 1).EnvIx) = 0 Then
                        ReDim StrResultHdTmp(0)
                    Else
                        ReDim StrResultHdTmp(EnvKeisoku.Data_Div(Plan.MT(k - 1).EnvIx) - 1)
                    End If
                    If DoKeisoku(ExlIFIO_Keisoku(k - 1), Plan.MT(k - 1).EnvIx, StrResultHdTmp) = False Then
                        If Langage Then
                            Select Case DispMeasErr2("計測器通信処理でエラーが発生しました。" & vbCrLf & "(" & DeviceList.Dev_Name(Plan.MT(k - 1).DevIx) & ")")
                                Case 5
                                Case 3
                                    DoMeas = False
                                    Exit Function
                                Case 4
                                    GoTo errRetry
                            End Select
                        Else
                            Select Case DispMeasErr2(My.Resources.str1069 & vbCrLf & "(" & DeviceList.Dev_Name(Plan.MT(k - 1).DevIx) & ")")
                                Case 5
                                Case 3
                                    DoMeas = False
                                    Exit Function
                                Case 4
                                    GoTo errRetry
                            End Select
                        End If
                    End If
                    ' Fields go to ResultT from the meter's first result column. With meters of
                    ' Data_Div 0 and 3, ResultPosT(1) is 0 and ResultPosT(2) is 1, so "#2" fills
                    ' ResultT(1) to ResultT(3); copying stops at the end of ResultT.
                    ResultPos = ResultPosT(k)
                    For ColN = 0 To UBound(StrResultHdTmp)    '連続出力の加入
                        ResultT(ResultPos) = StrResultHdTmp(ColN)
                        ResultPos = ResultPos + 1
                        If ResultPos > UBound(ResultT) Then
                            Exit For
                        End If
                    Next ColN
                    If StopMeasFlg = True Then
                        Exit Function
                    End If
                Else
                    If Langage Then
                        Select Case DispMeasErr2("指示ファイル：計測列　指定文字列エラー。")
                            Case 5
                            Case 3
                                DoMeas = False
                                Exit Function
                            Case 4
                                GoTo errRetry
                        End Select
                    Else
                        Select Case DispMeasErr2(My.Resources.str1107)
                            Case 5
                            Case 3
                                DoMeas = False
                                Exit Function
                            Case 4
                                GoTo errRetry
                        End Select
                    End If
                End If
            End If
        Next EnvNum

        Exit Function
' Runtime errors in the row report with Err details and return False, which makes MeasMain stop.
errExit:
        If Langage Then
            Exl_Error("Excel指示計測でエラーが発生しました。" & vbCrLf & vbCrLf _
                      & "(DoMeas " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1086 & vbCrLf & vbCrLf _
                      & "(DoMeas " & Err.Number & " " & Err.Description & ")")
        End If
        DoMeas = False
        Exit Function
    End Function
    ''' <summary>
    ''' Splits the measurement column into W and # tokens in Tbl(1 to UBound) and checks them.
    ''' Returns True for valid input and False at the first violation, leaving the tokens placed so
    ''' far. KeisokuStr is ByRef, so the caller's InstStrT entry is upper-cased too.
    ''' </summary>
    Private Function SetKeisokuT(ByRef KeisokuStr As String, ByRef Tbl() As String) As Boolean
        Dim EnvNum, TmpTblIx As Short
        Dim WaitSet As Boolean
        Dim tmpstr, now_char, save_char As String

        SetKeisokuT = True

        KeisokuStr = UCase(KeisokuStr)

        For EnvNum = 1 To UBound(Tbl)
            Tbl(EnvNum) = ""
        Next

        WaitSet = False     '待ち指定があったかどうか。

        ' Non-empty text that does not start with W or #, such as "X1", returns True with an empty
        ' table, so the row runs no wait and no meter.
        If KeisokuStr <> "" AndAlso (Left(KeisokuStr, 1) <> "W" And Left(KeisokuStr, 1) <> "#") Then
            Exit Function
        End If

        ' Tokens start at index 1; index 0 is never filled.
        TmpTblIx = 1
        tmpstr = ""

        ' Walks character by character: "W2#1#3" becomes "W2", "#1", "#3". A new W or # closes the
        ' pending token, which must hold at least one digit.
        For EnvNum = 1 To Len(KeisokuStr)
            now_char = Mid(KeisokuStr, EnvNum, 1)
            Select Case now_char
                Case "W", "#"
                    If tmpstr = "" Then
                        tmpstr = now_char
                    Else
                        ' A letter with no digits, as in "W#1" or "##", fails because the closed
                        ' token has length 1.
                        If Len(tmpstr) <= 1 Then
                            SetKeisokuT = False
                            Exit Function
                        End If
                        If Left(tmpstr, 1) = "#" Then
                            WaitSet = True
                        End If
                        If TmpTblIx > UBound(Tbl) Then
                            SetKeisokuT = False
                            Exit Function
                        End If
                        Tbl(TmpTblIx) = tmpstr
                        TmpTblIx = TmpTblIx + 1
                        tmpstr = now_char
                    End If
                ' Digits must follow a W or #: "1#2" fails on its first character.
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    save_char = Left(tmpstr, 1)
                    If save_char = "W" Or save_char = "#" Then
                        tmpstr = tmpstr & now_char
                    Else
                        SetKeisokuT = False
                        Exit Function
                    End If
                ' Any other character, such as a space, a dot or a comma, fails: "W1.5" is
                ' rejected.
                Case Else
                    SetKeisokuT = False
                    Exit Function
            End Select
        Next EnvNum

        ' Closes the final pending token with the same length and space checks.
        If tmpstr <> "" Then
            If Len(tmpstr) <= 1 Then
                SetKeisokuT = False
                Exit Function
            End If
            If Left(tmpstr, 1) = "#" Then
                WaitSet = True
            End If
            If TmpTblIx > UBound(Tbl) Then
                SetKeisokuT = False
                Exit Function
            End If
            Tbl(TmpTblIx) = tmpstr
            TmpTblIx = TmpTblIx + 1

        End If

        ' With no # token every planned meter is read after the waits: "W2" with two meters gives
        ' "W2", "#1", "#2", and an empty column gives "#1", "#2".
        If WaitSet = False Then
            For EnvNum = 1 To Plan.MTsCount
                If TmpTblIx > UBound(Tbl) Then
                    SetKeisokuT = False
                    Exit Function
                End If
                Tbl(TmpTblIx) = "#" & CStr(EnvNum)
                TmpTblIx = TmpTblIx + 1
            Next
        End If

        ' Wait tokens must be at most five characters with a numeric value from 1 to 3600: "W10"
        ' passes, while "W0", "W3601" and "W00010" fail.
        For EnvNum = 1 To UBound(Tbl)
            If Left(Tbl(EnvNum), 1) = "W" Then
                If Len(Tbl(EnvNum)) > 5 Then
                    SetKeisokuT = False
                    Exit For
                End If
                tmpstr = Mid(Tbl(EnvNum), 2, Len(Tbl(EnvNum)) - 1)
                If IsNumeric(tmpstr) = False Then
                    SetKeisokuT = False
                    Exit For
                End If
                If Val(tmpstr) < 1 Or Val(tmpstr) > 3600 Then
                    SetKeisokuT = False
                    Exit For
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Derives the result layout and prepares the result book. FixedColT(1 to AxesCount) names each
    ''' axis column, ResultPosT gives each meter's first ResultT index, and ResultTCnt counts all
    ''' meter fields. With two axes and meters of Data_Div 0 and 3, ResultPosT(1) is 0,
    ''' ResultPosT(2) is 1 and ResultTCnt is 4, six columns in all. Returns True at once, with
    ''' DispBookName empty, when only a text file is wanted.
    ''' </summary>
    Public Function ReadyExcel() As Boolean
        Dim EnvNum As Short

        On Error GoTo errExit

        ReadyExcel = True

        '固定列の項目名をベースとなるExcelブックからデータブックに転記
        ReDim FixedColT(Plan.AxesCount)
        For EnvNum = 1 To Plan.AxesCount
            If Plan.Axis(EnvNum - 1).AxisIx = -1 Then
                FixedColT(EnvNum) = DeviceList.Dev_Name(Plan.Axis(EnvNum - 1).DevIx)
            Else
                FixedColT(EnvNum) = EnvController.AxisName(Plan.Axis(EnvNum - 1).EnvIx, Plan.Axis(EnvNum - 1).AxisIx)
            End If
        Next EnvNum
        FixedColTCnt = Plan.AxesCount

        ' Meters beyond MTsCount keep -1.
        For EnvNum = 1 To 32
            ResultPosT(EnvNum) = -1
        Next

        ResultTCnt = 0
        ' A meter with Data_Div 0 still takes one column.
        For EnvNum = 0 To Plan.MTsCount - 1  'データの先頭位置
            ResultPosT(EnvNum + 1) = ResultTCnt
            If EnvKeisoku.Data_Div(Plan.MT(EnvNum).EnvIx) = 0 Then
                ResultTCnt += 1
            Else
                ResultTCnt += EnvKeisoku.Data_Div(Plan.MT(EnvNum).EnvIx)
            End If
        Next

        ' A row must fit in 256 columns; step plans need one more for the Mark column.
        If (FixedColTCnt + ResultTCnt) > xlMaxCol Then  '2003の計測データは最大列(256)
            If Langage Then
                Exl_Error("データ数がExcelの列範囲の最大値(256個)を超えています。")
            Else
                Exl_Error(My.Resources.str1074)
            End If
            ReadyExcel = False
            Exit Function
        End If

        If Plan.type = PLAN_STEP Then
            If FixedColTCnt + ResultTCnt + 1 > xlMaxCol Then  '2003の計測データは最大列(256個)
                If Langage Then
                    Exl_Error("データ数がExcelの列範囲の最大値(256個)を超えています。")
                Else
                    Exl_Error(My.Resources.str1074)
                End If
                ReadyExcel = False
                Exit Function
            End If
        End If

        ' One result sheet, or one per instruction sheet with MultiSheet, matching InstCnt in
        ' BeforeMeasMain.
        If Plan.MultiSheet = False Then
            ReDim DispSheetNoT(0)
            DispSheetCnt = 1
        Else
            ReDim DispSheetNoT(InstSheetCnt - 1)
            DispSheetCnt = InstSheetCnt
        End If

        DispBookName = ""

        If Plan.ExcelFileName = "" Then
            Exit Function  'テキストファイルのみに書く場合
        End If
        ' ReadyExcelFile reads the module-level ExcelFileName set here.
        ExcelFileName = Plan.ExcelFileName
        If ReadyExcelFile() = False Then
            ReadyExcel = False
            Exit Function
        End If
        ' Step plans add a Mark header after the last data column of the first result sheet only.
        With xlApp.workbooks(DispBookName).worksheets(DispSheetNoT(0))
            If Plan.type = PLAN_STEP Then
                EnvNum = FixedColTCnt + ResultTCnt + 1
                If Langage Then
                    .Cells(1, EnvNum).value = "マーク"
                Else
                    .Cells(1, EnvNum).value = "Mark"
                End If
                .Cells(1, EnvNum).Interior.ColorIndex = 40
                .Cells(1, EnvNum).BorderAround(, , , RGB(0, 0, 0))
            End If
        End With

        Exit Function

errExit:
        If Langage Then
            Exl_Error("測定データの出力先ファイルの準備でエラーが発生しました。" & vbCrLf & vbCrLf _
            & "(ReadyExcel " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1090 & vbCrLf & vbCrLf _
            & "(ReadyExcel " & Err.Number & " " & Err.Description & ")")
        End If
        ReadyExcel = False
        Exit Function
    End Function
    ''' <summary>
    ''' Writes one text line: the axis commands, then every ResultT field, each followed by
    ''' Text_SEPARATOR.
    ''' </summary>
    Public Function WriteText(ByRef FileNo As Short) As Boolean
        Dim TmpMsg, PrintLineMsg As String
        Dim B As Short
        On Error GoTo errExit
        WriteText = True
        TmpMsg = ""
        For B = 0 To Plan.AxesCount - 1
            TmpMsg = TmpMsg & InstStrT(B) & Text_SEPARATOR
        Next
        For B = 0 To ResultTCnt - 1
            TmpMsg = TmpMsg & ResultT(B) & Text_SEPARATOR
        Next
        ' Removes the final character, the separator after the last field, so "10", "5" and "1.23"
        ' come out joined by two separators with none at the end.
        PrintLineMsg = Mid(TmpMsg, 1, Len(TmpMsg) - 1)
        PrintLine(FileNo, PrintLineMsg)
        Exit Function
errExit:
        If Langage Then
            Exl_Error("テキストファイルの書込みでエラーが発生しました。" & vbCrLf & vbCrLf _
                      & "(WriteText " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1071 & vbCrLf & vbCrLf _
                      & "(WriteText " & Err.Number & " " & Err.Description & ")")
        End If
        ' On failure the file is closed and EmdFileOpenFlg cleared, so StartMeas does not close it
        ' a second time.
        FileClose(FileNo)
        EmdFileOpenFlg = False
        WriteText = False
        Exit Function
    End Function
    ''' <summary>
    ''' Opens Plan.CsvFileName for output, replacing any earlier content, and writes the header
    ''' block: version, start time, settings file, comment, axis count, instruction file, a blank
    ''' field line, the result field count, then one title per axis column followed by "Data".
    ''' FixedColT must already be filled, which ReadyExcel does before BeforeMeasMain calls this.
    ''' </summary>
    Public Function WriteTextHeader(ByRef FileNo As Short) As Boolean
        Dim TmpMsg As String
        Dim B As Short
        Dim FSMsg As String
        On Error GoTo errExit

        WriteTextHeader = True

        '新たに新規番号のテキストファイルを生成
        FileNo = FreeFile()
        FileOpen(FileNo, Plan.CsvFileName, OpenMode.Output)
        EmdFileOpenFlg = True
        TmpMsg = "[Version]" & Text_SEPARATOR & My.Application.Info.Title & " " _
                             & My.Application.Info.Version.Major & "." _
                             & My.Application.Info.Version.Minor & "." _
                             & My.Application.Info.Version.Revision
        PrintLine(FileNo, TmpMsg)
        If Langage Then
            TmpMsg = "測定日" & Text_SEPARATOR & MeasStartTime
            PrintLine(FileNo, TmpMsg)
            ' The settings file path is written only when EMSFile is set; otherwise the field is
            ' empty.
            If EMSFile = "" Then
                TmpMsg = "設定ファイル名" & Text_SEPARATOR & ""
                PrintLine(FileNo, TmpMsg)
            Else
                TmpMsg = "設定ファイル名" & Text_SEPARATOR & EMSCurPath
                PrintLine(FileNo, TmpMsg)
            End If
            TmpMsg = "コメント" & Text_SEPARATOR & Plan.Comment
            PrintLine(FileNo, TmpMsg)
            TmpMsg = "[軸情報]" & Text_SEPARATOR & CStr(Plan.AxesCount)
            PrintLine(FileNo, TmpMsg)
            TmpMsg = "指示ファイル名" & Text_SEPARATOR & Plan.InstructionFileName
            PrintLine(FileNo, TmpMsg)
            TmpMsg = Text_SEPARATOR & ""

            PrintLine(FileNo, TmpMsg)
            TmpMsg = "[測定データ]" & Text_SEPARATOR & CStr(ResultTCnt)
            PrintLine(FileNo, TmpMsg)
        Else
            TmpMsg = My.Resources.str1075 & Text_SEPARATOR & MeasStartTime
            PrintLine(FileNo, TmpMsg)
            If EMSFile = "" Then
                TmpMsg = My.Resources.str1091 & Text_SEPARATOR & ""
                PrintLine(FileNo, TmpMsg)
            Else
                TmpMsg = My.Resources.str1091 & Text_SEPARATOR & EMSCurPath
                PrintLine(FileNo, TmpMsg)
            End If
            TmpMsg = My.Resources.str510 & Text_SEPARATOR & Plan.Comment
            PrintLine(FileNo, TmpMsg)
            TmpMsg = My.Resources.str1092 & Text_SEPARATOR & CStr(Plan.AxesCount)
            PrintLine(FileNo, TmpMsg)
            TmpMsg = My.Resources.str1094 & Text_SEPARATOR & Plan.InstructionFileName
            PrintLine(FileNo, TmpMsg)
            TmpMsg = Text_SEPARATOR & ""

            PrintLine(FileNo, TmpMsg)
            TmpMsg = My.Resources.str1093 & Text_SEPARATOR & CStr(ResultTCnt)
            PrintLine(FileNo, TmpMsg)
        End If

        FSMsg = ""
        ' Axis columns add their unit in brackets; device columns add the instruction marker.
        For B = 0 To Plan.AxesCount - 1
            If Plan.Axis(B).AxisIx <> -1 Then
                FSMsg = FSMsg & FixedColT(B + 1) & "(" & EnvController.unit(Plan.Axis(B).EnvIx, Plan.Axis(B).AxisIx) & ")" & Text_SEPARATOR
            Else
                If Langage Then
                    FSMsg = FSMsg & FixedColT(B + 1) & "(命令)" & Text_SEPARATOR
                Else
                    FSMsg = FSMsg & FixedColT(B + 1) & My.Resources.str1095 & Text_SEPARATOR
                End If
            End If
        Next
        FSMsg = FSMsg & "Data"
        PrintLine(FileNo, FSMsg)

        Exit Function
errExit:
        If Langage Then
            Exl_Error("テキストファイルの書込みでエラーが発生しました。" & vbCrLf & vbCrLf _
                      & "(WriteTextHeader " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1071 & vbCrLf & vbCrLf _
                      & "(WriteTextHeader " & Err.Number & " " & Err.Description & ")")
        End If
        FileClose(FileNo)
        EmdFileOpenFlg = False
        WriteTextHeader = False
        Exit Function
    End Function
    ''' <summary>
    ''' Appends a blank line, the start and stop times and the duration, then closes the file.
    ''' MeasStopTime and MeasDiffTime must be set first, which AfterMeasMain does just before
    ''' calling it.
    ''' </summary>
    Public Function WriteTextFooter(ByRef FileNo As Short) As Boolean
        Dim Msg As String
        Dim TimeStr As String
        On Error GoTo errExit

        WriteTextFooter = True

        PrintLine(FileNo, "")
        ' Hour, Minute and Second are not zero-padded: 9:05:03 is written as 9:5:3.
        TimeStr = Hour(MeasStartTime) & ":" & Minute(MeasStartTime) & ":" & Second(MeasStartTime)
        If Langage Then
            Msg = "測定開始時刻" & Text_SEPARATOR & TimeStr
            PrintLine(FileNo, Msg)

            TimeStr = Hour(MeasStopTime) & ":" & Minute(MeasStopTime) & ":" & Second(MeasStopTime)
            Msg = "測定終了時刻" & Text_SEPARATOR & TimeStr
            PrintLine(FileNo, Msg)
            TimeStr = MeasDiffTime.ToString
            Msg = "測定時間" & Text_SEPARATOR & TimeStr
            PrintLine(FileNo, Msg)
        Else
            Msg = My.Resources.str1076 & Text_SEPARATOR & TimeStr
            PrintLine(FileNo, Msg)

            TimeStr = Hour(MeasStopTime) & ":" & Minute(MeasStopTime) & ":" & Second(MeasStopTime)
            Msg = My.Resources.str1077 & Text_SEPARATOR & TimeStr
            PrintLine(FileNo, Msg)
            TimeStr = MeasDiffTime.ToString
            Msg = My.Resources.str1078 & Text_SEPARATOR & TimeStr
            PrintLine(FileNo, Msg)
        End If

        FileClose(FileNo)
        EmdFileOpenFlg = False

        Exit Function
errExit:
        If Langage Then
            Exl_Error("テキストファイルの書込みでエラーが発生しました。" & vbCrLf & vbCrLf _
                      & "(WriteTextFooter " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1071 & vbCrLf & vbCrLf _
                      & "(WriteTextFooter " & Err.Number & " " & Err.Description & ")")
        End If
        ' Any write failure closes the file and clears EmdFileOpenFlg before returning False.
        FileClose(FileNo)
        EmdFileOpenFlg = False
        WriteTextFooter = False
        Exit Function
    End Function
    ''' <summary>
    ''' Reads one meter: writes its trigger string, waits Read_Wait, reads the reply and cuts it at
    ''' the interface delimiter. The outer loop triggers Dummy_Num + 1 times, each trigger getting
    ''' up to Retry_Num + 1 attempts and stopping at the first success; only the last reading is
    ''' kept. The reading is split into fields, optionally trimmed, and copied into EditDataT up to
    ''' its bound. TimeOutFlg True means the last attempt succeeded, and it is the return value.
    ''' </summary>
    Public Function DoKeisoku(ByRef IF_IO As Object, ByRef EnvNum As Short, ByRef EditDataT() As String) As Boolean
        Dim ldIdx As Short
        Dim ReadStr As String
        Dim TimeOutFlg As Boolean
        Dim Counter As Short
        Dim TimerSEC, TimerSTR As Single
        Dim NowTmrVal As Object
        Dim k As Short
        Dim StrArray() As String

        On Error GoTo errExit

        DoKeisoku = True

        ' A meter with no trigger string returns True and leaves EditDataT untouched.
        If EnvKeisoku.Wrt_Str(EnvNum) = "" Then Exit Function
        If SetIniIFIO(IF_IO) = False Then
            DoKeisoku = False
            Exit Function
        End If

        ' Cleared first so no reading from an earlier call is returned when no attempt stores one.
        EnvKeisoku.Red_Str(EnvNum) = ""
        '測定トリガ
        For ldIdx = 0 To EnvKeisoku.Dummy_Num(EnvNum)
            If StopMeasFlg = True Then
                Exit For
            End If
            For Counter = 0 To EnvKeisoku.Retry_Num(EnvNum)
                If StopMeasFlg = True Then
                    Exit For
                End If
                TimeOutFlg = True
                If IF_IO.SGIOWrite(EnvKeisoku.Wrt_Str(EnvNum)) = False Then
                    TimeOutFlg = False
                Else
                    TimeOutFlg = True
                    '測定タイムアウトを待機
                    TimerSEC = EnvKeisoku.Read_Wait(EnvNum)
                    TimerSTR = CSng(VB.Timer())
                    NowTmrVal = Today()
                    While True
                        System.Windows.Forms.Application.DoEvents()
                        If Check_Timer(NowTmrVal, TimerSTR, TimerSEC) = True Then
                            Exit While
                        End If
                    End While

                    '測定データの取込み
                    ReadStr = ""

                    If IF_IO.SGIORead(ReadStr) = False Then
                        TimeOutFlg = False
                    Else
                        TimeOutFlg = True
                    End If
                    ' A reply is stored only when the delimiter is found in it; with no delimiter
                    ' set nothing is stored, so ReadStr below ends empty.
                    If IF_IO.Delimiter <> "" Then
                        k = InStr(1, ReadStr, IF_IO.Delimiter)
                        If k <> 0 Then
                            ReadStr = Mid(ReadStr, 1, k - 1)
                            EnvKeisoku.Red_Str(EnvNum) = ReadStr
                        End If
                    End If
                End If

                ' The retry pause runs only after a failure and only when both Retry_Interval and
                ' Retry_Num are positive; a stop ends it early.
                If TimeOutFlg = False And EnvKeisoku.Retry_Interval(EnvNum) > 0 And EnvKeisoku.Retry_Num(EnvNum) > 0 Then
                    'リトライ間隔を待機
                    TimerSEC = EnvKeisoku.Retry_Interval(EnvNum)
                    TimerSTR = CSng(VB.Timer())
                    NowTmrVal = Today()
                    While True
                        System.Windows.Forms.Application.DoEvents()
                        If StopMeasFlg = True Then
                            Exit While
                        End If
                        If Check_Timer(NowTmrVal, TimerSTR, TimerSEC) = True Then
                            Exit While
                        End If
                    End While
                End If

                If TimeOutFlg = True Then
                    Exit For
                End If

            Next Counter
        Next ldIdx

        If TimeOutFlg = True Then
            ReadStr = EnvKeisoku.Red_Str(EnvNum)
        Else
            ReadStr = ""
        End If

        ' An empty reading still yields one empty field; Data_Div 0 keeps the whole reading as one
        ' field, otherwise it is split on Sep_Str.
        If ReadStr = "" Then
            ReDim StrArray(0)
            StrArray(0) = ""
        Else
            If EnvKeisoku.Data_Div(EnvNum) = 0 Then
                ReDim StrArray(0)
                StrArray(0) = ReadStr
            Else
                StrArray = Split(ReadStr, EnvKeisoku.Sep_Str(EnvNum))
            End If
        End If

        ' Each field is cut to Edit_Length characters from Edit_Start and a trailing ".0" is
        ' removed: "+012.0" with start 2 and length 5 becomes "012.0", then "012".
        If ReadStr <> "" AndAlso EnvKeisoku.Edit_Enable(EnvNum) = True Then
            For ldIdx = 0 To UBound(StrArray)
                StrArray(ldIdx) = Mid(StrArray(ldIdx), _
                                EnvKeisoku.Edit_Start(EnvNum), _
                                EnvKeisoku.Edit_Length(EnvNum))

                If Len(StrArray(ldIdx)) >= 2 Then   '0を削除する機能の追加
                    If Right(StrArray(ldIdx), 2) = ".0" Then
                        StrArray(ldIdx) = Mid(StrArray(ldIdx), _
                                                1, _
                                                Len(StrArray(ldIdx)) - 2)
                    End If
                End If
            Next
        End If

        ' Fields beyond the bound of EditDataT are dropped.
        For ldIdx = 0 To UBound(StrArray)
            If ldIdx > UBound(EditDataT) Then
                Exit For
            End If
            EditDataT(ldIdx) = StrArray(ldIdx)
        Next

        DoKeisoku = TimeOutFlg
        Exit Function
errExit:
        DoKeisoku = False
        Exit Function
    End Function
    ''' <summary>
    ''' Sends one controller command. When Red_Str is set for the controller, one reply is read, cut
    ''' at the delimiter and must equal Red_Str, otherwise the result is False. Then it waits
    ''' Wait_Time times 0.1, so 25 becomes 2.5, in the units Check_Timer compares. A stop during the
    ''' wait returns True.
    ''' </summary>
    Public Function DoSeigyo(ByRef IF_IO As Object, ByRef EnvNum As Short, ByRef WriteStr As String) As Boolean
        '制御コマンド制御関数
        Dim ReadStr As String
        Dim StopTime, StartTime As Single
        Dim NowTmrVal As Object
        Dim idx As Short
        On Error GoTo errExit

        DoSeigyo = True

        If WriteStr = "" Then Exit Function
        If SetIniIFIO(IF_IO) = False Then
            DoSeigyo = False
            Exit Function
        End If
        If IF_IO.SGIOWrite(WriteStr) = False Then
            DoSeigyo = False
            Exit Function
        End If
        If EnvSeigyo.Red_Str(EnvNum) <> "" Then
            ReadStr = ""

            If IF_IO.SGIORead(ReadStr) = False Then    '最後の#x79のみの一文字を返す仕様
                DoSeigyo = False
                Exit Function
            End If

            If IF_IO.Delimiter <> "" Then
                idx = InStr(1, ReadStr, IF_IO.Delimiter)
                If idx <> 0 Then
                    ReadStr = Mid(ReadStr, 1, idx - 1)
                End If
            End If

            If StrComp(EnvSeigyo.Red_Str(EnvNum), ReadStr) <> 0 Then
                DoSeigyo = False
                Exit Function '指示ファイル-制御先頭記載のエラー
            End If
        End If
        StopTime = CSng(EnvSeigyo.Wait_Time(EnvNum) * 0.1)

        If StopTime = 0 Then Exit Function
        StartTime = CSng(VB.Timer())
        NowTmrVal = Today()
        While True
            System.Windows.Forms.Application.DoEvents()
            If StopMeasFlg = True Then
                Exit Function
            End If
            If Check_Timer(NowTmrVal, StartTime, StopTime) = True Then
                Exit Function               '待ち時間超え
            End If
        End While

        Exit Function
errExit:
        DoSeigyo = False
        Exit Function
    End Function
    ''' <summary>
    ''' Writes the text header when a text file is wanted, sets InstCnt, and sizes the row arrays
    ''' from AxesCount and ResultTCnt; ReadyExcel must have run first for ResultTCnt and FixedColT.
    ''' ReDim discards previous contents.
    ''' </summary>
    Public Function BeforeMeasMain() As Boolean

        On Error GoTo errExit
        BeforeMeasMain = True

        'テキストファイルのヘッダー書込み処理
        If Plan.CsvFileName <> "" Then
            If WriteTextHeader(FileNo) = False Then
                BeforeMeasMain = False
                Exit Function
            End If
        End If

        If Plan.MultiSheet = True Then
            InstCnt = InstSheetCnt
        Else
            InstCnt = 1
        End If

        ' InstStrT and OldInstStrT hold AxesCount + 1 entries, the last for the measurement
        ' column.
        ReDim InstStrT(Plan.AxesCount)
        ReDim OldInstStrT(Plan.AxesCount) 'zeroは、識別用なので捨てる
        ReDim ResultT(ResultTCnt - 1)
        ReDim TmpInstStrT(Plan.AxesCount - 1)
        ReDim StartPosT(Plan.AxesCount)

        Exit Function
errExit:
        If Langage Then
            Exl_Error("Excel指示計測でエラーが発生しました。" & vbCrLf & vbCrLf _
                      & "(BeforeMeasMain " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1086 & vbCrLf & vbCrLf _
                      & "(BeforeMeasMain " & Err.Number & " " & Err.Description & ")")
        End If
        BeforeMeasMain = False
        Exit Function
    End Function
    ''' <summary>
    ''' Stores each axis column's position as returned by GetPosition into StartPosT; device columns
    ''' are skipped. The first interface failure returns False.
    ''' </summary>
    Public Function SaveStartPos() As Boolean
        Dim ColN As Short
        SaveStartPos = True
        For ColN = 0 To Plan.AxesCount - 1
            If Plan.Axis(ColN).AxisIx <> -1 Then
                If SetIniIFIO(MarkCtl(Plan.Axis(ColN).EnvIx, Plan.Axis(ColN).AxisIx - 1).IOobj) = False Then
                    SaveStartPos = False
                    Exit Function
                End If
                StartPosT(ColN) = _
                    MarkCtl(Plan.Axis(ColN).EnvIx, Plan.Axis(ColN).AxisIx - 1).GetPosition()
            End If
        Next
    End Function
    ''' <summary>
    ''' Sets speeds once per device: COMIdxT marks a DevIx as done, so a device with several axis
    ''' columns gets one Exe_Speed call. Axis columns whose ControllerType is one of the listed
    ''' values are skipped. Before Exe_Speed the interfaces of MarkCtl axes 0 to 3 of that
    ''' environment are initialized. Any failure returns False.
    ''' </summary>
    Public Function AxisSetSpeed() As Boolean       '軸速度設定
        Dim idx As Short
        Dim COMIdxT(32) As Boolean
        Dim i As Short

        AxisSetSpeed = True
        For idx = 1 To 32
            COMIdxT(idx) = False
        Next

        For idx = 0 To Plan.AxesCount - 1
            If Plan.Axis(idx).AxisIx <> -1 AndAlso (EnvController.ControllerType(Plan.Axis(idx).EnvIx) <> 12 _
            And EnvController.ControllerType(Plan.Axis(idx).EnvIx) <> 13 And EnvController.ControllerType(Plan.Axis(idx).EnvIx) <> 14 _
            And EnvController.ControllerType(Plan.Axis(idx).EnvIx) <> 31 And EnvController.ControllerType(Plan.Axis(idx).EnvIx) <> 32 _
            And EnvController.ControllerType(Plan.Axis(idx).EnvIx) <> 33 And EnvController.ControllerType(Plan.Axis(idx).EnvIx) <> 34 _
            And EnvController.ControllerType(Plan.Axis(idx).EnvIx) <> 70) _
            Then
                If COMIdxT(Plan.Axis(idx).DevIx) = False Then
                    For i = 0 To 3
                        If SetIniIFIO(MarkCtl(Plan.Axis(idx).EnvIx, i).IOobj) = False Then
                            AxisSetSpeed = False
                            Exit Function
                        End If
                    Next i
                    If Exe_Speed(Plan.Axis(idx).DevIx, Plan.Axis(idx).EnvIx) = False Then
                        AxisSetSpeed = False
                        Exit For
                    End If
                    COMIdxT(Plan.Axis(idx).DevIx) = True
                End If
            End If
        Next idx
    End Function
    ''' <summary>
    ''' Finishes a run. For Excel plans with ReturnToStartPosition it moves each axis back by its
    ''' start position minus its current one; then it sets the stop time and duration, fills the
    ''' Title sheet and writes the instruction file name into row 5, and for Excel plans writes the
    ''' text footer.
    ''' </summary>
    Public Function AfterMeasMain() As Boolean

        On Error GoTo errExit
        AfterMeasMain = True

        Dim NumI As Short
        Dim 対象Book As Object
        Dim ws As Object
        Dim startpos As Object
        Dim diffv As Object
        Dim devv As Object
        Dim MovePos As Double

        '計測開始座標に移動するか、しないかを選択できる
        If Plan.type = PLAN_EXCEL Then
            If Plan.ReturnToStartPosition = True Then

                For NumI = 0 To Plan.AxesCount - 1
                    If Plan.Axis(NumI).AxisIx <> -1 Then
                        If Langage Then
                            FrmDuring.LblRow.Text = "計測開始座標に復帰中"
                        Else
                            FrmDuring.LblRow.Text = My.Resources.str1096
                        End If
                        If SetIniIFIO(MarkCtl(Plan.Axis(NumI).EnvIx, Plan.Axis(NumI).AxisIx - 1).IOobj) = False Then
                            If Langage Then
                                ' DispMeasErr returns True for Yes, which stops returning the
                                ' remaining axes; No goes on with this axis and the next.
                                If DispMeasErr("計測開始座標に復帰中にエラーが発生しました。") = True Then Exit For
                            Else
                                If DispMeasErr(My.Resources.str1097) = True Then Exit For
                            End If
                        End If

                        '台の現在位置と開始時位置との距離を取得

                        If HighSpeedFlg = False Then
                            MarkCtl(Plan.Axis(NumI).EnvIx, Plan.Axis(NumI).AxisIx - 1).GetPosition()
                        End If


                        ' StartPosT holds text, so Val converts it; a start of 0 and a current
                        ' 15.3 give a move of -15.3.
                        startpos = CDec(Val(StartPosT(NumI)))
                        devv = CDec(MarkCtl(Plan.Axis(NumI).EnvIx, Plan.Axis(NumI).AxisIx - 1).CurrentPosition)
                        diffv = startpos - devv
                        MovePos = diffv

                        '制御を実行
                        If MarkCtl(Plan.Axis(NumI).EnvIx, Plan.Axis(NumI).AxisIx - 1).Move(MovePos) = False Then
                            If Langage Then
                                If DispMeasErr("計測開始座標に復帰中にエラーが発生しました。") = True Then Exit For
                            Else
                                If DispMeasErr(My.Resources.str1097) = True Then Exit For
                            End If
                        End If
                    End If
                Next
            End If
        End If

        ' Set before the Title sheet and the footer, which both print them.
        MeasStopTime = System.DateTime.Now
        MeasDiffTime = MeasStopTime - MeasStartTime

        If Plan.ExcelFileName <> "" Then
            Comment = Plan.Comment
            '指示内容の転記
            DispTitleInExcel()
            ' Writes into the result book's Title sheet, which DispTitleInExcel has just created
            ' or refreshed.
            For Each 対象Book In xlApp.workbooks
                If 対象Book.Name = DispBookName Then
                    For Each ws In 対象Book.worksheets
                        If ws.Name = "Title" Then
                            If Langage Then
                                ws.Cells(5, 1).value = "指示ファイル名"
                            Else
                                ws.Cells(5, 1).value = My.Resources.str1094
                            End If

                            ws.Cells(5, 2).value = Plan.InstructionFileName
                            Exit For
                        End If
                    Next ws
                    Exit For
                End If
            Next 対象Book
        End If

        'テキストファイルのフッダー書込み処理
        If Plan.type = PLAN_EXCEL Then
            If Plan.CsvFileName <> "" Then

                If WriteTextFooter(FileNo) = False Then
                    AfterMeasMain = False
                    Exit Function
                End If
            End If
        End If
        Exit Function
errExit:
        If Langage Then
            Exl_Error("Excel指示計測終了処理でエラーが発生しました。" & vbCrLf & vbCrLf _
                      & "(AfterMeasMain " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1098 & vbCrLf & vbCrLf _
                      & "(AfterMeasMain " & Err.Number & " " & Err.Description & ")")
        End If
        AfterMeasMain = False
        Exit Function
    End Function
    ''' <summary>
    ''' Resets Plan to an empty Excel-type plan: every meter and axis entry to -1, empty file names,
    ''' single sheet, return to start on, no mark device, error prompts shown and no prompt between
    ''' sheets. Also clears the instruction file box on MainForm.
    ''' </summary>
    Public Sub InitPlan()
        Dim w_col As Short
        Plan.type = PLAN_EXCEL
        Plan.MTsCount = 0
        Plan.Initialize()
        For w_col = 0 To UBound(Plan.MT)
            Plan.MT(w_col).DevIx = -1
            Plan.MT(w_col).EnvIx = -1
        Next
        Plan.AxesCount = 0
        For w_col = 0 To UBound(Plan.Axis)
            Plan.Axis(w_col).DevIx = -1
            Plan.Axis(w_col).EnvIx = -1
            Plan.Axis(w_col).AxisIx = -1
        Next
        Plan.ExcelFileName = ""
        Plan.CsvFileName = ""
        Plan.Comment = ""
        Plan.InstructionFileName = ""
        Plan.MultiSheet = False
        Plan.ReturnToStartPosition = True
        Plan.MarkDevice = -1
        Plan.MarkString = ""
        Plan.NoMarkString = ""
        Plan.MarkRead = False
        MainForm.TxtInstFile.Text = ""
        PlanDispErrFlg = True
        PlanInstStartMsgFlg = False
        Plan.ClearStartPosFlg = False
    End Sub
    ''' <summary>
    ''' Keeps Plan in step after a device list entry is removed: indexes above DelDevNo move down by
    ''' one and take their EnvIx again from DeviceList. Deleting device 2 turns DevIx 5 into 4 and
    ''' leaves DevIx 1 as it is.
    ''' </summary>
    Public Sub Update_Plan_MTAxis(ByRef DelDevNo As Short)
        Dim NumI As Short
        For NumI = 0 To Plan.MTsCount - 1
            If Plan.MT(NumI).DevIx > DelDevNo Then
                Plan.MT(NumI).DevIx -= 1
                Plan.MT(NumI).EnvIx = DeviceList.Dev_Env(Plan.MT(NumI).DevIx)
            End If
        Next
        For NumI = 0 To Plan.AxesCount - 1
            If Plan.Axis(NumI).DevIx > DelDevNo Then
                Plan.Axis(NumI).DevIx -= 1
                Plan.Axis(NumI).EnvIx = DeviceList.Dev_Env(Plan.Axis(NumI).DevIx)
            End If
        Next

        If Plan.MarkDevice > DelDevNo Then
            Plan.MarkDevice -= 1
        End If
    End Sub
    ''' <summary>
    ''' Checks a plan before a run in this order: instruction file named, at least one axis column,
    ''' every axis column mapped, at least one meter, every device ready. The first failure shows
    ''' its message and returns False.
    ''' </summary>
    Public Function CheckExcelMeas() As Boolean
        CheckExcelMeas = False

        If Plan.InstructionFileName = "" Then        '指示ファイルが空白?
            If Langage Then
                MsgBox("指示ファイルを指定してください。", _
                MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1057, _
                MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Function
        End If

        If Plan.AxesCount = 0 Then
            If Langage Then
                MsgBox(Plan.InstructionFileName & vbCrLf & "の形式が不正です。" & vbCrLf & "指示ファイルを選択し直してください。", _
                MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("The form of " & Plan.InstructionFileName & " is not right." & vbCrLf _
                       & "Rechoose an instruction file.", _
                        MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Function
        End If
        Dim NumI As Short
        For NumI = 0 To Plan.AxesCount - 1
            If Plan.Axis(NumI).DevIx = -1 Then
                If Langage Then
                    MsgBox("対応機器を指定してください。", _
                    MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1099, _
                    MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Exit Function
            End If
        Next

        If Plan.MTsCount = 0 Then
            If Langage Then
                MsgBox("計測器を指定してください。", _
                MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1100, _
                 MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Function
        End If

        If CheckExcelComm() = False Then
            If Langage Then
                MsgBox("通信できない機器が存在します。", _
                MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1045, _
                MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Function
        End If

        CheckExcelMeas = True
    End Function
    ''' <summary>
    ''' True only when every axis and meter device is mapped and its state is SET_OK, and, for step
    ''' plans with a mark device, that device too.
    ''' </summary>
    Public Function CheckExcelComm() As Boolean
        Dim ColN As Short
        CheckExcelComm = False
        For ColN = 0 To Plan.AxesCount - 1
            If Plan.Axis(ColN).DevIx = -1 Then
                Exit Function
            End If
            If DeviceList.Dev_State(Plan.Axis(ColN).DevIx) <> DCOM.SET_OK Then
                Exit Function
            End If
        Next
        For ColN = 0 To Plan.MTsCount - 1
            If Plan.MT(ColN).DevIx = -1 Then
                Exit Function
            End If
            If DeviceList.Dev_State(Plan.MT(ColN).DevIx) <> DCOM.SET_OK Then
                Exit Function
            End If
        Next
        If Plan.type = PLAN_STEP Then
            If Plan.MarkDevice <> -1 Then
                If DeviceList.Dev_State(Plan.MarkDevice) <> DCOM.SET_OK Then
                    Exit Function
                End If
            End If
        End If
        CheckExcelComm = True
    End Function
    ''' <summary>
    ''' Passes Set_IO_Ini's result through unchanged.
    ''' </summary>
    Public Function SetIniIFIO(ByRef IFIO As Object) As Boolean
        SetIniIFIO = True
        If Set_IO_Ini(IFIO) = False Then
            SetIniIFIO = False
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Decides how DoMeas reacts to a device error and returns a MsgBoxResult value. Step plans
    ''' only show the message and return 5 (Ignore). Excel plans ask Abort, Retry or Ignore when
    ''' PlanDispErrFlg is set, and otherwise return Ignore without asking. Any other plan type
    ''' returns 0, which no caller case matches, so DoMeas carries on.
    ''' </summary>
    Public Function DispMeasErr2(ByRef Msg As String) As Short
        If Plan.type = PLAN_STEP Then
            Exl_Error(Msg)
            DispMeasErr2 = 5
        ElseIf Plan.type = PLAN_EXCEL Then
            If PlanDispErrFlg = True Then
                FrmDuring.Show()
                If Langage Then
                    DispMeasErr2 = MsgBox(Msg & vbCrLf _
                                         & vbCrLf _
                                         & "[中止]　 …計測を中断します" & vbCrLf _
                                         & "[再試行]…現在行を再試行します" & vbCrLf _
                                         & "[無視]　 …エラーを無視して計測を続けます", _
                                          MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Critical, _
                                          My.Application.Info.Title)
                Else
                    DispMeasErr2 = MsgBox(Msg & vbCrLf _
                                     & vbCrLf _
                                     & My.Resources.str1108 & vbCrLf _
                                     & My.Resources.str1109 & vbCrLf _
                                     & My.Resources.str1110, _
                                     MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Critical, _
                                     My.Application.Info.Title)
                End If
            Else
                DispMeasErr2 = 5
            End If
        End If
    End Function
    ''' <summary>
    ''' True means stop: Excel plans ask Yes or No when PlanDispErrFlg is set; step plans show the
    ''' message and return False, as do Excel plans with prompts off.
    ''' </summary>
    Public Function DispMeasErr(ByRef Msg As String) As Boolean
        If Plan.type = PLAN_STEP Then
            Exl_Error(Msg)
            DispMeasErr = False
        ElseIf Plan.type = PLAN_EXCEL Then
            If PlanDispErrFlg = True Then
                FrmDuring.Show()
                If Langage Then
                    Select Case MsgBox(Msg & vbCrLf _
                                                          & "計測を中断しますか？" _
                                                          , MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        Case MsgBoxResult.Yes
                            DispMeasErr = True
                        Case MsgBoxResult.No
                            DispMeasErr = False
                    End Select
                Else
                    Select Case MsgBox(Msg & vbCrLf _
                                                          & My.Resources.str1102 _
                                                          , MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        Case MsgBoxResult.Yes
                            DispMeasErr = True
                        Case MsgBoxResult.No
                            DispMeasErr = False
                    End Select
                End If
            Else
                DispMeasErr = False
            End If
        End If
    End Function

    '**********************************************************
    'Excelアプリケーションの生成・解放と結果ブックへの書込み
    '**********************************************************
    ''' <summary>
    ''' WindowState of Excel before ExcelSizeBefore minimized it, restored by ExcelSizeAfter.
    ''' </summary>
    Private ExcelWindowStateBefore As Integer

    ''' <summary>
    ''' Creates the Excel application in xlApp when there is none. ExlCreated records that this
    ''' program created it, so ReadyFGridTEnd may quit it.
    ''' </summary>
    Public Sub Exl_ObjectCheck()
        If xlApp Is Nothing Then
            xlApp = CreateObject("Excel.Application")
            ExlCreated = True
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 when the book of FileName (its full path) is open in xlApp, 0 when it is not open
    ''' but the file exists, and 2 when the file is gone. BookName gets the book name, the file name
    ''' without its folder, as Excel names the book.
    ''' </summary>
    Public Function Exl_CheckOpenBook(ByRef FileName As String, ByRef BookName As String) As Short
        Dim 対象 As Object
        On Error GoTo errExit
        ' The default name is the part after the last "\" or "/": "dir\inst.xls" gives "inst.xls".
        ' The full-path match ignores case, and an open match replaces the name with Excel's own.
        BookName = Mid(FileName, System.Math.Max(InStrRev(FileName, "\"), InStrRev(FileName, "/")) + 1)
        For Each 対象 In xlApp.workbooks
            If UCase(対象.FullName) = UCase(FileName) Then
                BookName = 対象.Name
                Exl_CheckOpenBook = 1
                Exit Function
            End If
        Next 対象
        If Dir(FileName) = "" Then
            Exl_CheckOpenBook = 2
        Else
            Exl_CheckOpenBook = 0
        End If
        Exit Function
' Any error, for example with no xlApp, is reported as a missing file.
errExit:
        Exl_CheckOpenBook = 2
    End Function
    ''' <summary>
    ''' Run-time failures in this module report through this one critical box titled with the
    ''' application name.
    ''' </summary>
    Public Sub Exl_Error(ByRef Msg As String)
        MsgBox(Msg, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub
    ''' <summary>
    ''' Releases xlApp. Excel itself keeps running unless Exl_Quit or Quit was called before.
    ''' </summary>
    Public Sub Exl_ObjNothing()
        xlApp = Nothing
        ExlCreated = False
    End Sub
    Public Sub Exl_Quit()
        On Error Resume Next
        xlApp.Quit()
    End Sub
    ''' <summary>
    ''' True when an Excel application can be created. The test instance is quit again.
    ''' </summary>
    Public Function ExcelCheck() As Boolean
        Dim xlTest As Object
        On Error GoTo errExit
        xlTest = CreateObject("Excel.Application")
        xlTest.Quit()
        ExcelCheck = True
        Exit Function
errExit:
        ExcelCheck = False
    End Function
    ''' <summary>
    ''' Opens the result book ExcelFileName, or adds a new book for the new-book marker, and sets
    ''' DispBookName. Each of the DispSheetCnt result sheets gets the header row: FixedColT(1 to
    ''' FixedColTCnt), then one column per meter field (ResultTCnt in all). A new book's first sheet
    ''' takes the first results; other result sheets are added after the last sheet, so the sheet
    ''' numbers of an instruction book that is also the result book stay as they were.
    ''' </summary>
    Public Function ReadyExcelFile() As Boolean
        Dim SheetNo, ColN, MTNo, DivNo As Short
        Dim NewBook As Boolean
        On Error GoTo errExit
        ReadyExcelFile = True

        ' Either new-book marker adds a blank book instead of opening a file; result 1, a book
        ' already open, needs no action.
        NewBook = (ExcelFileName = "新規ﾌﾞｯｸ" Or ExcelFileName = "New book")
        If NewBook Then
            DispBookName = xlApp.workbooks.Add().Name
        Else
            Select Case Exl_CheckOpenBook(ExcelFileName, DispBookName)
                Case 0
                    xlApp.workbooks.Open(filename:=ExcelFileName)
                Case 2
                    If Langage Then
                        Exl_Error("ファイルが見つかりません" & vbCrLf & "(" & ExcelFileName & ")")
                    Else
                        Exl_Error(My.Resources.str1079 & vbCrLf & "(" & ExcelFileName & ")")
                    End If
                    DispBookName = ""
                    ReadyExcelFile = False
                    Exit Function
            End Select
        End If

        With xlApp.workbooks(DispBookName)
            For SheetNo = 0 To DispSheetCnt - 1
                ' Other sheets are appended at the end, so DispSheetNoT takes the new sheet count
                ' as the sheet's index.
                If NewBook And SheetNo = 0 Then
                    DispSheetNoT(SheetNo) = 1
                Else
                    .worksheets.Add(After:=.worksheets(.worksheets.Count))
                    DispSheetNoT(SheetNo) = .worksheets.Count
                End If
                With .worksheets(DispSheetNoT(SheetNo))
                    For ColN = 1 To FixedColTCnt
                        .Cells(1, ColN).value = FixedColT(ColN)
                    Next
                    ColN = FixedColTCnt
                    If ResultTCnt > 0 Then
                        For MTNo = 0 To Plan.MTsCount - 1
                            ' Headers follow the same column order as ResultPosT: a meter with
                            ' Data_Div 3 gets "name:Data1" to "name:Data3", and one with Data_Div
                            ' 0 gets "name:Data1".
                            For DivNo = 1 To System.Math.Max(EnvKeisoku.Data_Div(Plan.MT(MTNo).EnvIx), CShort(1))
                                ColN += 1
                                .Cells(1, ColN).value = DeviceList.Dev_Name(Plan.MT(MTNo).DevIx) & ":Data" & DivNo
                            Next
                        Next
                    End If
                    For ColN = 1 To FixedColTCnt + ResultTCnt
                        .Cells(1, ColN).Interior.ColorIndex = 40
                        .Cells(1, ColN).BorderAround(, , , RGB(0, 0, 0))
                    Next
                End With
            Next
        End With
        Exit Function
errExit:
        If Langage Then
            Exl_Error("測定データの出力先ファイルの準備でエラーが発生しました。" & vbCrLf & vbCrLf _
            & "(ReadyExcelFile " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1090 & vbCrLf & vbCrLf _
            & "(ReadyExcelFile " & Err.Number & " " & Err.Description & ")")
        End If
        ReadyExcelFile = False
    End Function
    ''' <summary>
    ''' Writes one result row into result sheet DispSheetNoT(Sheet): Inst() from column 1, and,
    ''' when Flag is set, Result() in the columns after it.
    ''' </summary>
    Public Function DispResultInExcel(ByVal Sheet As Short, ByVal Row As Integer, ByRef Inst() As String, ByRef Result() As String, ByVal Flag As Boolean) As Boolean
        Dim ColN As Short
        On Error GoTo errExit
        With xlApp.workbooks(DispBookName).worksheets(DispSheetNoT(Sheet))
            For ColN = 0 To UBound(Inst)
                .Cells(Row, ColN + 1).value = Inst(ColN)
            Next
            If Flag Then
                For ColN = 0 To UBound(Result)
                    ' Results start right after the instruction values: with Inst(0 to 2) in
                    ' columns 1 to 3, Result(0) lands in column 4, matching ReadyExcelFile's
                    ' headers.
                    .Cells(Row, UBound(Inst) + ColN + 2).value = Result(ColN)
                Next
            End If
        End With
        DispResultInExcel = True
        Exit Function
errExit:
        DispResultInExcel = False
    End Function
    ''' <summary>
    ''' Fills the "Title" sheet of the result book, added after the last sheet when the book has
    ''' none: version, date, settings file, Comment, and start time, stop time and duration in rows
    ''' 6 to 8. Row 5 is left for the instruction file name, which AfterMeasMain writes.
    ''' </summary>
    Public Sub DispTitleInExcel()
        Dim TitleSheet As Object = Nothing
        Dim ws As Object
        If DispBookName = "" Then Exit Sub
        With xlApp.workbooks(DispBookName)
            ' Sheet names are unique in a book, so at most one sheet matches.
            For Each ws In .worksheets
                If ws.Name = "Title" Then TitleSheet = ws
            Next ws
            If TitleSheet Is Nothing Then
                TitleSheet = .worksheets.Add(After:=.worksheets(.worksheets.Count))
                TitleSheet.Name = "Title"
            End If
        End With
        With TitleSheet
            .Cells(1, 1).value = "[Version]"
            .Cells(1, 2).value = My.Application.Info.Title & " " & My.Application.Info.Version.Major & "." _
                                 & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision
            If Langage Then
                .Cells(2, 1).value = "測定日"
                .Cells(3, 1).value = "設定ファイル名"
                .Cells(4, 1).value = "コメント"
                .Cells(6, 1).value = "測定開始時刻"
                .Cells(7, 1).value = "測定終了時刻"
                .Cells(8, 1).value = "測定時間"
            Else
                .Cells(2, 1).value = My.Resources.str1075
                .Cells(3, 1).value = My.Resources.str1091
                .Cells(4, 1).value = My.Resources.str510
                .Cells(6, 1).value = My.Resources.str1076
                .Cells(7, 1).value = My.Resources.str1077
                .Cells(8, 1).value = My.Resources.str1078
            End If
            .Cells(2, 2).value = CStr(MeasStartTime)
            If EMSFile = "" Then
                .Cells(3, 2).value = ""
            Else
                .Cells(3, 2).value = EMSCurPath
            End If
            .Cells(4, 2).value = Comment
            .Cells(6, 2).value = Format(MeasStartTime, "HH:mm:ss")
            .Cells(7, 2).value = Format(MeasStopTime, "HH:mm:ss")
            .Cells(8, 2).value = MeasDiffTime.ToString
        End With
    End Sub
    ''' <summary>
    ''' ExcelDisplayMode 0 scrolls the result window to Row. Modes 1 and 2 do not scroll.
    ''' </summary>
    Public Sub ExcelScroll(ByVal Row As Integer)
        ' Errors from a closed or renamed window are ignored so scrolling never stops a run.
        On Error Resume Next
        If ExcelDisplayMode = 0 And DispBookName <> "" Then
            xlApp.windows(DispBookName).ScrollRow = Row
        End If
    End Sub
    ''' <summary>
    ''' ExcelDisplayMode 2 minimizes Excel while the measurement runs.
    ''' </summary>
    Public Sub ExcelSizeBefore()
        On Error Resume Next
        If ExcelDisplayMode = 2 Then
            ExcelWindowStateBefore = xlApp.WindowState
            xlApp.WindowState = xlMinimized
        End If
    End Sub
    ''' <summary>
    ''' Restores the Excel window minimized by ExcelSizeBefore, and fits the column widths of the
    ''' result sheets to their contents.
    ''' </summary>
    Public Sub ExcelSizeAfter()
        Dim SheetNo As Short
        On Error Resume Next
        If ExcelDisplayMode = 2 Then
            xlApp.WindowState = ExcelWindowStateBefore
        End If
        If DispBookName = "" Then Exit Sub
        For SheetNo = 0 To DispSheetCnt - 1
            ' Each result sheet is fitted in turn; errors are ignored.
            xlApp.workbooks(DispBookName).worksheets(DispSheetNoT(SheetNo)).Columns.AutoFit()
        Next
    End Sub

End Module
