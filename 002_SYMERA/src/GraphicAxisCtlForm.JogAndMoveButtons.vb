' Jog, fixed-distance move, origin-return and speed-selection handlers for three axes (indices 0,
' 1, 2) of the axis-control form. Each handler that starts motion first calls Check_2Acc and
' leaves if it returns False, then acts on an AxisControll entry, then sets Acc_Flg back to False.
' Jog and move directions both come from GraphicAxisCtl.AxisDir for the current CtlNum, so a
' per-axis direction setting swaps the meaning of the plus and minus buttons. Move buttons work as
' press-and-release pairs: MouseDown clears Move_Stop_Flg and starts Move, and MouseUp sets the
' flag and redraws the current-position marker.
Imports System.Math
Imports System.Convert
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class GraphicAxisCtlForm
	Inherits System.Windows.Forms.Form

    Private Sub CmdYJOG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdYJOG.Click
        ' The button's position in the control array selects the direction: indices 0 and 1 are
        ' passed to GetJogDir as the first case, and any higher index as the second.
        Dim Index As Short = CmdYJOG.GetIndex(eventSender)

        ''//排他制御
        If (Check_2Acc() = False) Then Exit Sub

        Dim XJogPara As Boolean
        If (Index <= 1) Then
            ' The first argument is the axis slot, so Y jog uses AxisControll(1) and AxisDir
            ' column 1.
            XJogPara = GetJogDir(1, 0)
        Else
            XJogPara = GetJogDir(1, 1)
        End If

        ' The drive result is only reported; Acc_Flg is cleared below whether or not the jog
        ' started.
        If (AxisControll(1).JogDrive(XJogPara) = False) Then
            If (Langage) Then
                MsgBox("JOGエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("JOG error.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        ''//排他解除（Startだけ行う）
        Acc_Flg = False
    End Sub

    Private Sub CmdZJOG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdZJOG.Click
        Dim Index As Short = CmdZJOG.GetIndex(eventSender)

        ''//排他制御
        If (Check_2Acc() = False) Then Exit Sub

        Dim XJogPara As Boolean
        ' Z has only two cases here: index 0 goes to the first case and every other index goes to
        ' the second.
        If (Index = 0) Then
            XJogPara = GetJogDir(2, 0)
        Else
            XJogPara = GetJogDir(2, 1)
        End If

        If (AxisControll(2).JogDrive(XJogPara) = False) Then
            If (Langage) Then
                MsgBox("JOGエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("JOG error.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        ''//排他解除（Startだけ行う）
        Acc_Flg = False
    End Sub
    ''***************************************************************************
    ''' <summary>
    ''' JOGの移動方向を求める
    ''' </summary>
    ''' <param name="XYZ">軸ID</param>
    ''' <param name="index">ボタンインデックス 0:プラス移動, 1:マイナス移動</param>
    ''' <returns>True:プラス移動, False:マイナス移動</returns>
    Private Function GetJogDir(ByRef XYZ As Short, ByRef index As Short) As Boolean
        ' Index 0 returns AxisDir unchanged, and any other index returns its inverse. For example,
        ' AxisDir True with index 1 gives False, and AxisDir False with index 1 gives True.
        If (index = 0) Then
            If (GraphicAxisCtl.AxisDir(CtlNum, XYZ) = True) Then
                GetJogDir = True
            Else
                GetJogDir = False
            End If
        Else
            If (GraphicAxisCtl.AxisDir(CtlNum, XYZ) = True) Then
                GetJogDir = False
            Else
                GetJogDir = True
            End If
        End If
    End Function



    Private Sub CmdReturnOrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdReturnOrg.Click
        ' The control-array index is also the axis slot, so button 0 homes AxisControll(0), button
        ' 1 homes AxisControll(1), and so on.
        Dim Index As Short = CmdReturnOrg.GetIndex(eventSender)
        Dim XVAL As Single
        Dim YVAL As Single

        ''//排他制御
        If (Check_2Acc() = False) Then Exit Sub

        With AxisControll(Index)
            ' ReturnOrigin receives DwellFlg as False each time; the variable is reset on every
            ' click.
            Dim DwellFlg As Boolean = False
            If (.ReturnOrigin(DwellFlg)) = False Then
                If (Langage) Then
                    MsgBox("機械原点復帰エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    ' Langage True shows the Japanese literal; otherwise a text from the resource
                    ' table is shown.
                    MsgBox(My.Resources.str1022, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
            End If
        End With

        ''//排他解除（Startだけ行う）
        Acc_Flg = False

        ' The XY picture is redrawn in this order, zero line, then grid, then the marker for
        ' (CurX, CurY), so the marker is painted over the background. Refresh then forces the
        ' repaint.
        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(0, CurX, XVAL)
        ConvZahyoToPctZahyo(1, CurY, YVAL)
        DrawPoint(PctArea, XVAL, YVAL, &HFFFF00)
        PctArea.Refresh()

        ''//Zが指定軸の時は、ZもするINDEX:2のコントロール配列がZの制御を行っている
        If (Index = 2) Then
            DispZeroLine(PctAreaZ)
            DispGrid(PctAreaZ)
            ConvZahyoToPctZahyo(2, CurZ, YVAL)
            ' In the Z picture the horizontal position is always X_forPctAreaZ; only the vertical
            ' coordinate comes from CurZ.
            DrawPoint(PctAreaZ, X_forPctAreaZ, YVAL, &HFFFF00)
            PctAreaZ.Refresh()
        End If

    End Sub

    Private Sub CmdXMove_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CmdXMove.MouseDown
        ' Button, shift and twip coordinates are computed the same way in every mouse handler
        ' here; the move logic below uses only index.
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim index As Short = CmdXMove.GetIndex(eventSender)
        Dim MoveVal As Double


        ''//排他制御
        If (Check_2Acc() = False) Then Exit Sub

        ' The signed distance is worked out before Move_Stop_Flg is cleared and the move starts.
        MoveVal = GetMoveVal(0, index)

        ''//移動停止フラグを初期化
        AxisControll(0).Move_Stop_Flg = False

        With AxisControll(0)
            ' The trailing arguments are fixed as 0, 0, 0, False for every axis; only the distance
            ' changes between buttons.
            If (.Move(MoveVal, 0, 0, 0, False)) = False Then
                If (Langage) Then
                    MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
            End If
        End With

        ''//排他解除（Startだけ行う）
        Acc_Flg = False
    End Sub

    Private Sub CmdXMove_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CmdXMove.MouseUp
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim index As Short = CmdXMove.GetIndex(eventSender)

        Dim XVAL As Single
        Dim YVAL As Single

        '移動停止フラグセット
        AxisControll(0).Move_Stop_Flg = True

        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(0, CurX, XVAL)
        ConvZahyoToPctZahyo(1, CurY, YVAL)
        DrawPoint(PctArea, XVAL, YVAL, &HFFFF00)
        PctArea.Refresh()

    End Sub

    Private Sub CmdYMove_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CmdYMove.MouseDown
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim index As Short = CmdYMove.GetIndex(eventSender)

        Dim MoveVal As Double


        ''//排他制御
        If (Check_2Acc() = False) Then Exit Sub

        ' Axis slot 1 is used both for the distance lookup and for the AxisControll entry below.
        MoveVal = GetMoveVal(1, index)

        ''//移動停止フラグを初期化
        AxisControll(1).Move_Stop_Flg = False

        With AxisControll(1)
            If (.Move(MoveVal, 0, 0, 0, False)) = False Then
                If (Langage) Then
                    MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
            End If
        End With

        ''//排他解除（Startだけ行う）
        Acc_Flg = False
    End Sub

    Private Sub CmdYMove_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CmdYMove.MouseUp
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim index As Short = CmdYMove.GetIndex(eventSender)

        Dim XVAL As Single
        Dim YVAL As Single

        '移動停止フラグセット
        AxisControll(1).Move_Stop_Flg = True

        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(0, CurX, XVAL)
        ConvZahyoToPctZahyo(1, CurY, YVAL)
        DrawPoint(PctArea, XVAL, YVAL, &HFFFF00)
        PctArea.Refresh()

    End Sub

    Private Sub CmdZMove_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CmdZMove.MouseDown
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim index As Short = CmdZMove.GetIndex(eventSender)
        Dim MoveVal As Double

        ''//排他制御
        If (Check_2Acc() = False) Then Exit Sub

        ' The Z move uses axis slot 2, and its MouseUp handler redraws only the Z picture.
        MoveVal = GetMoveVal(2, index)

        ''//移動停止フラグを初期化
        AxisControll(2).Move_Stop_Flg = False

        With AxisControll(2)
            If (.Move(MoveVal, 0, 0, 0, False)) = False Then
                If (Langage) Then
                    MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
            End If
        End With

        ''//排他解除（Startだけ行う）
        Acc_Flg = False
    End Sub

    Private Sub CmdZMove_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CmdZMove.MouseUp
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim index As Short = CmdZMove.GetIndex(eventSender)

        Dim YVAL As Single

        '移動停止フラグセット
        AxisControll(2).Move_Stop_Flg = True

        DispZeroLine(PctAreaZ)
        DispGrid(PctAreaZ)
        ' YVAL receives the Z coordinate converted for the vertical axis of PctAreaZ.
        ConvZahyoToPctZahyo(2, CurZ, YVAL)
        DrawPoint(PctAreaZ, X_forPctAreaZ, YVAL, &HFFFF00)
        PctAreaZ.Refresh()

    End Sub

    ''' <summary>
    ''' Returns a signed distance for axis XYZ. As in GetJogDir, index 0 with AxisDir True, or index
    ''' 1 with AxisDir False, gives the positive branch, and the other two combinations give the
    ''' negative one. The size is mFRValue(XYZ), shortened by the current position only when
    ''' Check_OPT_Dev(Mark_Type) is True and the axis already sits on the side being moved toward.
    ''' </summary>
    Private Function GetMoveVal(ByRef XYZ As Short, ByRef index As Short) As Double
        If (index = 0) Then
            If (GraphicAxisCtl.AxisDir(CtlNum, XYZ) = True) Then
                If (Check_OPT_Dev(Mark_Type) = False) Then
                    GetMoveVal = mFRValue(XYZ)
                Else
                    If (AxisControll(XYZ).CurrentPosition >= 0) Then
                        ' Example: with mFRValue = 10 and CurrentPosition = 3, the result is 7,
                        ' which added to 3 lands at +10. From CurrentPosition = -2 the full 10 is
                        ' used.
                        GetMoveVal = mFRValue(XYZ) - AxisControll(XYZ).CurrentPosition
                    Else
                        GetMoveVal = mFRValue(XYZ)
                    End If
                End If
            Else
                If (Check_OPT_Dev(Mark_Type) = False) Then
                    GetMoveVal = mFRValue(XYZ)
                Else
                    If (AxisControll(XYZ).CurrentPosition <= 0) Then
                        ' Example: with mFRValue = 10 and CurrentPosition = -4, this gives 6, and
                        ' the negation below gives -6, which added to -4 reaches -10.
                        GetMoveVal = mFRValue(XYZ) - Abs(AxisControll(XYZ).CurrentPosition)
                    Else
                        GetMoveVal = mFRValue(XYZ)
                    End If
                End If

                ' The size is worked out as a positive number and then negated, so this branch
                ' always returns the negative of the value chosen above.
                GetMoveVal = GetMoveVal * -1
            End If
        Else
            If (GraphicAxisCtl.AxisDir(CtlNum, XYZ) = True) Then
                If (Check_OPT_Dev(Mark_Type) = False) Then
                    GetMoveVal = mFRValue(XYZ)
                Else
                    ' This is the same negative-side rule as the index 0 case, reached here
                    ' because AxisDir is True for a minus button.
                    If (AxisControll(XYZ).CurrentPosition <= 0) Then
                        GetMoveVal = mFRValue(XYZ) - Abs(AxisControll(XYZ).CurrentPosition)
                    Else
                        GetMoveVal = mFRValue(XYZ)
                    End If
                End If

                GetMoveVal = GetMoveVal * -1
            Else
                If (Check_OPT_Dev(Mark_Type) = False) Then
                    GetMoveVal = mFRValue(XYZ)
                Else
                    ' This is the positive-side rule again: an axis already at +3 with mFRValue 10
                    ' gets 7.
                    If (AxisControll(XYZ).CurrentPosition >= 0) Then
                        GetMoveVal = mFRValue(XYZ) - AxisControll(XYZ).CurrentPosition
                    Else
                        GetMoveVal = mFRValue(XYZ)
                    End If
                End If
            End If
        End If
    End Function
    Private Sub CmbSpeed_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbSpeed.SelectedIndexChanged
        Dim i As Short

        ' Selection changes raised while the form is loading are ignored; this happens before
        ' Check_2Acc, so there is no flag to release.
        If (FormLoadFlg = True) Then Exit Sub

        ''//排他制御
        If (Check_2Acc() = False) Then Exit Sub

        For i = 0 To AxisCnt - 1
            ' Slots whose AxisNo is 0 are skipped and get no speed setting.
            If (AxisControll(i).AxisNo = 0) Then Continue For

            ' The combo box's selected index is passed as the speed selector for each remaining
            ' axis slot in turn, from 0 to AxisCnt - 1.
            If (Set_Speed4(CShort(CmbSpeed.SelectedIndex), i) = False) Then
                If (Langage) Then
                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                ''//排他解除
                Acc_Flg = False
                ' Acc_Flg is cleared just before this early exit, so a failed axis does not leave
                ' the flag set. Slots after the failing one are not updated.
                Exit Sub
            End If
        Next

        ''//排他解除
        Acc_Flg = False
    End Sub
End Class
