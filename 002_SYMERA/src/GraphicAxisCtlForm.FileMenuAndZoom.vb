' Handles loading and saving the position grid, the zoom option buttons and the cursor readout for
' the axis graphic form. It also provides helpers for a one-shot flag, per-mark FR limits and
' switching the picture areas on and off. Load and save share one text format: a "[MemoryNum]n"
' header, then one "column,row1,row2,row3" line per grid column of DGV1. Both file handlers
' disable PctArea and PctAreaZ first and re-enable them through SetPctEnable on each way out. Zoom
' recomputes CurArea, CurAreaMove and CurOffset from GraphicAxisCtl.Area and the current position,
' then redraws both picture boxes.
Option Strict Off
Option Explicit On

#Region "'Import"
Imports VB = Microsoft.VisualBasic
#End Region

Partial Friend Class GraphicAxisCtlForm
	Inherits System.Windows.Forms.Form

#Region "'ModuleLevel Variables"

#End Region

    ''' <summary>
    ''' Acts as a one-shot gate: it returns True and sets Acc_Flg only when the flag was False.
    ''' Later calls return False, because Acc_Flg is never cleared in this method.
    ''' </summary>
    Private Function Check_2Acc() As Boolean
        If Acc_Flg Then
            Return False
        Else
            Acc_Flg = True
            Return True
        End If
    End Function

    ''' <summary>
    ''' Fills mFRValue for each configured axis slot according to Mark_Type. Slots whose
    ''' GraphicAxisCtl.Axis is 0 are left unchanged, and a Mark_Type that matches no branch changes
    ''' nothing.
    ''' </summary>
    Private Sub SetmFRValue()
        Dim Axis As Short
        Dim Cnt As Short

        If Mark_Type = 4 Then
            '任意軸座標 Code Edit (FR Table)
            For Cnt = 1 To AxisCnt
                Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                If Axis Then
                    ' A unit equal to either literal or to resource str194 takes the raw limit.
                    ' Any other unit scales the limit by the axis PulseRate; for example,
                    ' PulseRate 0.001 gives 99999 * 0.001 = 99.999.
                    If EnvController.unit(CtlNum, Axis) = "パルス" Or EnvController.unit(CtlNum, Axis) = "脈衝" Or EnvController.unit(CtlNum, Axis) = My.Resources.str194 Then
                        mFRValue(Cnt - 1) = 99999
                    Else
                        mFRValue(Cnt - 1) = 99999 * EnvController.PulseRate(CtlNum, Axis)
                    End If
                End If
            Next
        ElseIf Mark_Type = 5 Then
            '任意軸座標連続計測 Code Edit (FR Table)
            If EnvController.AnsMode(CtlNum) = True Then
                'ANS 計測時
                For Cnt = 1 To AxisCnt
                    Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                    If Axis Then
                        If EnvController.unit(CtlNum, Axis) = "パルス" Or EnvController.unit(CtlNum, Axis) = "脈衝" Or EnvController.unit(CtlNum, Axis) = My.Resources.str194 Then
                            mFRValue(Cnt - 1) = 99999
                        Else
                            mFRValue(Cnt - 1) = 99999 * EnvController.PulseRate(CtlNum, Axis)
                        End If
                    End If
                Next
            Else
                'SPG 計測時      //Patch1.25k-999
                For Cnt = 1 To AxisCnt
                    Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                    If Axis Then
                        If EnvController.unit(CtlNum, Axis) = "パルス" Or EnvController.unit(CtlNum, Axis) = "脈衝" Or EnvController.unit(CtlNum, Axis) = My.Resources.str194 Then
                            mFRValue(Cnt - 1) = 99999
                        Else
                            mFRValue(Cnt - 1) = 99999 * EnvController.PulseRate(CtlNum, Axis)
                        End If
                    End If
                Next
            End If
        ElseIf Mark_Type = 1 Or Mark_Type = 2 Or Mark_Type = 3 Then
            'X,Y断面曲線、Y,Z断面曲線、Z,X断面曲線 Code Edit (FR Table)
            For Cnt = 1 To AxisCnt
                Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                If Axis Then
                    If EnvController.unit(CtlNum, Axis) = "パルス" Or EnvController.unit(CtlNum, Axis) = "脈衝" Or EnvController.unit(CtlNum, Axis) = My.Resources.str194 Then
                        mFRValue(Cnt - 1) = 99999
                    Else
                        mFRValue(Cnt - 1) = 99999 * EnvController.PulseRate(CtlNum, Axis)
                    End If
                End If
            Next
        ElseIf Mark_Type = 6 Or Mark_Type = 7 Or Mark_Type = 9 Or Mark_Type = 24 Or Mark_Type = 71 Then
            '円（中心値）、円盤（中心値）、円筒（中心値）、PCLZON(B) Code Edit (FR Table)
            For Cnt = 1 To AxisCnt
                Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                If Axis Then
                    If EnvController.unit(CtlNum, Axis) = "パルス" Or EnvController.unit(CtlNum, Axis) = "脈衝" Or EnvController.unit(CtlNum, Axis) = My.Resources.str194 Then
                        mFRValue(Cnt - 1) = 99999
                    Else
                        mFRValue(Cnt - 1) = 99999 * EnvController.PulseRate(CtlNum, Axis)
                    End If
                End If
            Next
        ElseIf Mark_Type = 10 Or Mark_Type = 11 Or Mark_Type = 60 Or Mark_Type = 61 Then
            'Line、PCLZON Code Edit (FR Table)
            For Cnt = 1 To AxisCnt
                Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                If Axis Then
                    ' When LsLev is False for the axis, the raw 99999 is used whatever the unit
                    ' is; the unit test applies only when LsLev is True.
                    If EnvController.LsLev(CtlNum, Axis) Then
                        If EnvController.unit(CtlNum, Axis) = "パルス" Or EnvController.unit(CtlNum, Axis) = "脈衝" Or EnvController.unit(CtlNum, Axis) = My.Resources.str194 Then
                            mFRValue(Cnt - 1) = 99999
                        Else
                            mFRValue(Cnt - 1) = 99999 * EnvController.PulseRate(CtlNum, Axis)
                        End If
                    Else
                        mFRValue(Cnt - 1) = 99999
                    End If
                End If
            Next
        ElseIf Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 12 Then
            '平面Line Code Edit (FR Table)
            For Cnt = 1 To AxisCnt
                Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                If Axis Then
                    If EnvController.LsLev(CtlNum, Axis) Then
                        If EnvController.unit(CtlNum, Axis) = "パルス" Or EnvController.unit(CtlNum, Axis) = "脈衝" Or EnvController.unit(CtlNum, Axis) = My.Resources.str194 Then
                            mFRValue(Cnt - 1) = 99999
                        Else
                            mFRValue(Cnt - 1) = 99999 * EnvController.PulseRate(CtlNum, Axis)
                        End If
                    Else
                        ' Unlike the Line branch, a False LsLev here gives 999.999 instead of
                        ' 99999.
                        mFRValue(Cnt - 1) = 999.999
                    End If
                End If
            Next
        ElseIf Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 33 Or Mark_Type = 34 Then
            'アーク計測点１～４点目 Code Edit (FR Table)
            For Cnt = 1 To AxisCnt
                Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                If Axis Then
                    If EnvController.LsLev(CtlNum, Axis) Then
                        If EnvController.unit(CtlNum, Axis) = "パルス" Or EnvController.unit(CtlNum, Axis) = "脈衝" Or EnvController.unit(CtlNum, Axis) = My.Resources.str194 Then
                            mFRValue(Cnt - 1) = 99999
                        Else
                            mFRValue(Cnt - 1) = 99999 * EnvController.PulseRate(CtlNum, Axis)
                        End If
                    Else
                        ' In this branch a False LsLev gives 999999.
                        mFRValue(Cnt - 1) = 999999
                    End If
                End If
            Next
        ElseIf Mark_Type = 15 Then
            '平面SPT Code Edit (FR Table)
            For Cnt = 1 To AxisCnt
                Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                If Axis Then
                    If EnvController.unit(CtlNum, Axis) = "パルス" Or EnvController.unit(CtlNum, Axis) = "脈衝" Or EnvController.unit(CtlNum, Axis) = My.Resources.str194 Then
                        mFRValue(Cnt - 1) = 99999
                    Else
                        mFRValue(Cnt - 1) = 99999 * EnvController.PulseRate(CtlNum, Axis)
                    End If
                End If
            Next
        ElseIf Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
            'ｼﾞｬﾝﾌﾟ計測点１～４点目 Code Edit (FR Table)
            For Cnt = 1 To AxisCnt
                Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                If Axis Then
                    If EnvController.unit(CtlNum, Axis) = "パルス" Or EnvController.unit(CtlNum, Axis) = "脈衝" Or EnvController.unit(CtlNum, Axis) = My.Resources.str194 Then
                        ' This branch uses 32767 as the base instead of 99999 and scales it the
                        ' same way.
                        mFRValue(Cnt - 1) = 32767
                    Else
                        mFRValue(Cnt - 1) = 32767 * EnvController.PulseRate(CtlNum, Axis)
                    End If
                End If
            Next
        ElseIf Mark_Type = 62 Or Mark_Type = 63 Or Mark_Type = 64 Or Mark_Type = 65 _
        Or Mark_Type = 66 Or Mark_Type = 67 Or Mark_Type = 68 Or Mark_Type = 69 Then
            'up,down,left,right-side start1,arc2,4,PCLZONE Code Edit (FR Table)
            For Cnt = 1 To AxisCnt
                Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                If Axis Then
                    ' Here the unit decision is left to Chg_Unit2_Bio, which receives a base of
                    ' 9999999 together with the axis PulseRate and unit.
                    mFRValue(Cnt - 1) = Chg_Unit2_Bio(9999999.0#, EnvController.PulseRate(CtlNum, Axis),
                                                      EnvController.unit(CtlNum, Axis))
                End If
            Next
        ElseIf Mark_Type = 70 Then
            '任意３点測定 Code Edit (FR Table)
            For Cnt = 1 To AxisCnt
                Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                If Axis Then
                    If EnvController.unit(CtlNum, Axis) = "パルス" Or EnvController.unit(CtlNum, Axis) = "脈衝" Or EnvController.unit(CtlNum, Axis) = My.Resources.str194 Then
                        mFRValue(Cnt - 1) = 99999
                    Else
                        mFRValue(Cnt - 1) = 99999 * EnvController.PulseRate(CtlNum, Axis)
                    End If
                End If
            Next
        ElseIf Mark_Type = 72 Then
            '直交Line   //2.01N
            For Cnt = 1 To AxisCnt
                Axis = GraphicAxisCtl.Axis(CtlNum, Cnt - 1)
                If Axis Then
                    If EnvController.unit(CtlNum, Cnt) = "パルス" Or EnvController.unit(CtlNum, Cnt) = "脈衝" Or EnvController.unit(CtlNum, Cnt) = My.Resources.str194 Then
                        mFRValue(Cnt - 1) = 99999
                    Else
                        mFRValue(Cnt - 1) = 99999 * EnvController.PulseRate(CtlNum, Axis)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Flg is only read, never changed. On True it pumps window messages with DoEvents until
    ''' Check_Timer, given the start date, the start timer and 1.0, returns True, and only then
    ''' enables both picture boxes. On False it disables them at once.
    ''' </summary>
    Private Sub SetPctEnable(ByRef Flg As Boolean)
        If Flg = True Then
            Dim OrgTime As Single

            OrgTime = VB.Timer()
            Dim OrgDate As Object
            OrgDate = Today
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop Until Check_Timer(OrgDate, OrgTime, 1.0!)

            PctArea.Enabled = True
            PctAreaZ.Enabled = True
        Else
            PctArea.Enabled = False
            PctAreaZ.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reads a user-chosen position file into DGV1 and GraphicAxisCtl.MemoryNum. Cancelling the
    ''' dialog re-enables the picture areas and returns without touching the grid.
    ''' </summary>
    Public Sub mnuFileLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileLoad.Click
        Dim buf As String
        Dim Cnt As Short
        Dim FileNo As Short
        Dim lData As String
        Dim ArgData() As String
        Dim MemoryNum As Short

        'Grid Draw Disable Code 2006.07.24
        SetPctEnable(False)

        'Set OpenFileDialog Props
        With CDlFileOpen
            .Title = "Load Position File"
            .Filter = "Position File(*.sgp) | *.sgp"
            .CheckFileExists = True
            .CheckPathExists = True
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Else
                'Grid Draw Enable Code 2006.07.24
                SetPctEnable(True)

                Exit Sub
            End If
        End With

        ' Error trapping starts only after the dialog closes, so any later open, read or parse
        ' failure jumps to the message at MnuFileLoadClick_Err.
        On Error GoTo MnuFileLoadClick_Err

        FileNo = FreeFile()
        FileOpen(FileNo, CDlFileOpen.FileName, OpenMode.Input)

        lData = LineInput(FileNo)
        Cnt = InStr(lData, "]")

        If Cnt = 0 Then
            '書込み中キーを含まないファイルのとき
        Else
            ' Everything after the first "]" is the memory count: for a header of "[MemoryNum]5",
            ' InStr gives 11, Mid yields "5" and Val turns it into 5. A first line with no "]"
            ' skips the grid read and falls through into the error message block.
            buf = Mid(lData, Cnt + 1, Len(lData) - Cnt)

            'メモリ数Read
            MemoryNum = Val(buf)
            GraphicAxisCtl.MemoryNum(CtlNum) = MemoryNum

            'テーブルの生成
            ReadyDGV1()

            Do Until EOF(FileNo)
                lData = LineInput(FileNo)
                ' Each data line reads "column,row1,row2,row3": ArgData(0) picks the grid column
                ' and fields 1 to 3 fill rows 1 to 3. For example, "2,10.5,3,0" writes 10.5, 3 and
                ' 0 into column 2. A line with fewer than four fields raises an error, which jumps
                ' to the handler.
                ArgData = Split(lData, ",")
                For Cnt = 1 To 3
                    DGV1.Item(CInt(ArgData(0)), Cnt).Value = ArgData(Cnt)
                Next
            Loop

            FileClose(FileNo)

            'Grid Draw Enable Code 2006.07.24
            SetPctEnable(True)

            ' Exit Sub keeps the success path from running into the error block below.
            Exit Sub
        End If

MnuFileLoadClick_Err:
        MsgBox("Position File Read Error" + vbCrLf + vbCrLf & "(" & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        'Grid Draw Enable Code 2006.07.24
        SetPctEnable(True)

        ' The error path also closes FileNo, so a failure after FileOpen does not leave the file
        ' open.
        FileClose(FileNo)
    End Sub

    ''' <summary>
    ''' Writes the memory count and DGV1 in the format that mnuFileLoad_Click reads, so a saved file
    ''' loads back into the same columns and rows.
    ''' </summary>
    Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
        On Error Resume Next

        Dim buf As String
        Dim Cnt As Short
        Dim FileNo As Short

        'Grid Draw Disable Code 2006.07.24
        SetPctEnable(False)

        'Reset FilePath Data
        Cnt = InStrRev(EMSCurPath, "\")

        'Set SaveFileDialog Props
        With CDlFileSave
            .Title = "Save Position File"
            .Filter = "Position File(*.sgp) | *.sgp"
            .FileName = "SGPFile" 'Default File Name
            .OverwritePrompt = True 'Default 
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Else
                'Grid Draw Enable Code 2006.07.24
                SetPctEnable(True)

                Exit Sub
            End If
        End With

        ' From here on, failures go to MnuFileSaveClick_Err instead of being skipped by the Resume
        ' Next set above.
        On Error GoTo MnuFileSaveClick_Err

        FileNo = FreeFile()
        FileOpen(FileNo, CDlFileSave.FileName, OpenMode.Output)

        'Memory数の書き込み
        buf = "[MemoryNum]" & GraphicAxisCtl.MemoryNum(CtlNum)
        PrintLine(FileNo, buf)
        'データの書き込み
        For Cnt = 1 To DGV1.ColumnCount - 1
            ' Column 0 is not written. Each of columns 1 to ColumnCount - 1 becomes one line that
            ' starts with its column number, which is the key the loader uses to put rows 1 to 3
            ' back in place.
            buf = Cnt & "," & DGV1(Cnt, 1).Value & "," & DGV1(Cnt, 2).Value & "," & DGV1(Cnt, 3).Value
            PrintLine(FileNo, buf)
        Next

        FileClose(FileNo)

        'Grid Draw Enable Code 2006.07.24
        SetPctEnable(True)

        Exit Sub

MnuFileSaveClick_Err:
        MsgBox("Position File Write Error" + vbCrLf + vbCrLf & "(" & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        'Grid Draw Enable Code 2006.07.24
        SetPctEnable(True)

        FileClose(FileNo)
    End Sub

    ''' <summary>
    ''' Handles the zoom option-button array. The button index i sets a magnification of 2^i over
    ''' the full GraphicAxisCtl.Area, and the view is recentred on the current position.
    ''' </summary>
    Private Sub OptZoom_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptZoom.CheckedChanged
        ' CheckedChanged also fires for the button being unchecked, so only the newly checked
        ' button triggers a redraw.
        If eventSender.Checked Then
            Dim Index As Short = OptZoom.GetIndex(eventSender)

            '座標系を初期値にする Debug Code 2006.06.27
            G_PctArea.ResetTransform()
            ' ScaleTransform combines with the existing transform, so resetting first keeps one
            ' zoom step from compounding on the last.
            G_PctAreaZ.ResetTransform()

            'Clear Code 2006.06.27
            G_PctArea.Clear(PctArea.BackColor)
            G_PctAreaZ.Clear(PctAreaZ.BackColor)

            Dim Cnt As Short
            Dim DispRate As Short
            Dim strUnit As String

            ' Index 2 gives a DispRate of 4, so an Area of 200 gives a CurArea of 50 and a
            ' CurAreaMove of 12.5 before NumRound. An axis slot with AxisNo 0 is rounded using the
            ' literal unit instead of a configured one.
            DispRate = CShort(2 ^ Index)
            For Cnt = 0 To 2
                If AxisControll(Cnt).AxisNo = 0 Then
                    strUnit = "パルス"
                Else
                    strUnit = EnvController.unit(CtlNum, AxisControll(Cnt).AxisNo)
                End If

                CurArea(Cnt) = NumRound(GraphicAxisCtl.Area(CtlNum, Cnt) / DispRate, strUnit)
                CurAreaMove(Cnt) = NumRound(CurArea(Cnt) / 4, strUnit)
            Next

            'Optimize Code 2009.05.20
            G_PctArea.ScaleTransform(PctArea.Width / CurArea(0), PctArea.Height / CurArea(1))
            ' The Z box is scaled only vertically, with its x factor left at 1. For a
            ' 400-pixel-wide PctArea and a CurArea(0) of 50, the X scale is 8 pixels per unit.
            G_PctAreaZ.ScaleTransform(1.0!, PctAreaZ.Height / CurArea(2))

            'NumRound CurOffset Data Code 2006.06.19
            If AxisControll(0).AxisNo = 0 Then
                strUnit = "パルス"
            Else
                strUnit = EnvController.unit(CtlNum, AxisControll(0).AxisNo)
            End If
            ' Each offset puts the current position at the centre of the window: CurX 10 with
            ' CurArea 50 gives an offset of -15, so the view spans -15 to 35.
            CurOffset(0) = NumRound(CurX - CurArea(0) / 2, strUnit)
            If AxisControll(1).AxisNo = 0 Then
                strUnit = "パルス"
            Else
                strUnit = EnvController.unit(CtlNum, AxisControll(1).AxisNo)
            End If
            CurOffset(1) = NumRound(CurY - CurArea(1) / 2, strUnit)
            If AxisControll(2).AxisNo = 0 Then
                strUnit = "パルス"
            Else
                strUnit = EnvController.unit(CtlNum, AxisControll(2).AxisNo)
            End If
            CurOffset(2) = NumRound(CurZ - CurArea(2) / 2, strUnit)

            ' The old images are dropped first; then the zero lines, the grid and the cyan
            ' current-position points are drawn on the cleared surfaces.
            PctArea.Image = Nothing
            PctAreaZ.Image = Nothing
            DispZeroLine(PctArea)
            DispGrid(PctArea)
            DispZeroLine(PctAreaZ)
            DispGrid(PctAreaZ)

            Dim Px As Single
            Dim Py As Single
            Dim Pz As Single

            ConvZahyoToPctZahyo(0, CurX, Px)
            ConvZahyoToPctZahyo(1, CurY, Py)
            DrawPoint(PctArea, Px, Py, vbCyan) '//Patch1.41x-88

            ConvZahyoToPctZahyo(2, CurZ, Pz)
            ' On PctAreaZ the point is drawn at the fixed X_forPctAreaZ, because that box shows
            ' only the Z value.
            DrawPoint(PctAreaZ, X_forPctAreaZ, Pz, vbCyan) '//Patch1.41x-88

            DispCurArea()
        End If
    End Sub

    ''' <summary>
    ''' Shows the coordinate under the mouse. An axis slot with AxisNo 0 shows the current position
    ''' instead, and Z always shows CurZ because PctArea maps only X and Y.
    ''' </summary>
    Private Sub PctArea_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PctArea.MouseMove
        Dim Zx As Double
        Dim Zy As Double

        If AxisControll(0).AxisNo = 0 Then
            Zx = CurX
        Else
            Zx = ConvCursorToZahyo(0, eventArgs.X)
        End If
        If AxisControll(1).AxisNo = 0 Then
            Zy = CurY
        Else
            Zy = ConvCursorToZahyo(1, eventArgs.Y)
        End If
        LblCursor.Text = "Cursor (" & Zx & " , " & Zy & " , " & CurZ & ")"
    End Sub
End Class
