' Event handlers for a window that shows axis positions on two picture boxes, an XY view (PctArea)
' and a Z view (PctAreaZ), and sends motion commands to the axis controllers in AxisControll. The
' area buttons pan a view by changing CurOffset, then redraw in a fixed order: clear the image,
' draw the zero line, draw the grid, convert CurX/CurY/CurZ with ConvZahyoToPctZahyo, draw the
' position marker, and call DispCurArea. The motion buttons (move, reset, return to origin, jog)
' first require Check_2Acc to pass, then call the controllers and report failures with a message
' box. Move, reset, return to origin and jog clear Acc_Flg once their command has been issued. The
' shared state is CurOffset, CurArea, CurAreaMove, CurX/CurY/CurZ and the controller array.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form

#Region "位置制御用変数"
#End Region
#Region "各軸の制御用クラス配列"
#End Region
#Region "その他のグローバル変数"
    ''' <summary>
    ''' Puts the form and its controls on GDI character set 128. Only the form's direct children are
    ''' visited, not controls nested inside containers.
    ''' </summary>
    Private Sub Set_Fontvalue()
        ' Errors are skipped, so a control whose font can't be changed leaves the loop running for
        ' the rest.
        On Error Resume Next
        Dim TestOtCtl As Control
        Font = VB6.FontChangeGdiCharSet(Font, 128) '128:SHIFTJIS_CHARSET
        For Each TestOtCtl In Controls
            TestOtCtl.Font = VB6.FontChangeGdiCharSet(TestOtCtl.Font, 128)
        Next
    End Sub

#End Region
#Region "エリアボタン"
    Private Sub CmdAreaCenter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaCenter.Click
        Dim PicX, PicY, PicZ As Single
        ' Each axis offset becomes minus half that axis's area, e.g. an area of 200 gives an
        ' offset of -100. The current position is not changed, only the view.
        CurOffset(0) = 0 - CurArea(0) / 2
        CurOffset(1) = 0 - CurArea(1) / 2
        CurOffset(2) = 0 - CurArea(2) / 2
        ' The image is cleared before redrawing, so the old zero line, grid and marker don't stay
        ' behind after the view moves. The Z view is redrawn here too because its offset also
        ' changed.
        PctArea.Image = Nothing
        DispZeroLine(PctArea)
        DispGrid(PctArea)
        PctAreaZ.Image = Nothing
        DispZeroLine(PctAreaZ)
        DispGrid(PctAreaZ)
        ConvZahyoToPctZahyo(0, CurX, PicX)
        ConvZahyoToPctZahyo(1, CurY, PicY)
        DrawPoint(PctArea, PicX, PicY, &HFFFF00)
        ConvZahyoToPctZahyo(2, CurZ, PicZ)
        DrawPoint(PctAreaZ, X_forPctAreaZ, PicZ, &HFFFF00)
        DispCurArea()
    End Sub
    '左
    Private Sub CmdAreaLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaLeft.Click
        Dim PicX, PicY As Single
        ' The sign of the step depends on the axis direction flag, so "left" moves the view the
        ' same way on screen whichever way the axis counts. Only the XY view is redrawn, since
        ' only CurOffset(0) changed.
        If GraphicAxisCtl.AxisDir(CtlNum, 0) Then
            CurOffset(0) = CurOffset(0) - CurAreaMove(0)
        Else
            CurOffset(0) = CurOffset(0) + CurAreaMove(0)
        End If
        PctArea.Image = Nothing
        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ' The marker is converted after the offset change, so it is placed against the new view.
        ConvZahyoToPctZahyo(0, CurX, PicX)
        ConvZahyoToPctZahyo(1, CurY, PicY)
        DrawPoint(PctArea, PicX, PicY, &HFFFF00)
        DispCurArea()
    End Sub
    '右
    Private Sub CmdAreaRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaRight.Click
        Dim PicX, PicY As Single
        ' Mirror of the left button: with the direction flag set, the X offset grows by one step
        ' of CurAreaMove(0).
        If GraphicAxisCtl.AxisDir(CtlNum, 0) Then
            CurOffset(0) = CurOffset(0) + CurAreaMove(0)
        Else
            CurOffset(0) = CurOffset(0) - CurAreaMove(0)
        End If
        PctArea.Image = Nothing
        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(0, CurX, PicX)
        ConvZahyoToPctZahyo(1, CurY, PicY)
        DrawPoint(PctArea, PicX, PicY, &HFFFF00)
        DispCurArea()
    End Sub
    '上
    Private Sub CmdAreaUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaUp.Click
        Dim PicX, PicY As Single
        ' Same scheme on the Y axis (index 1), with the signs the reverse of the down button.
        If GraphicAxisCtl.AxisDir(CtlNum, 1) Then
            CurOffset(1) = CurOffset(1) + CurAreaMove(1)
        Else
            CurOffset(1) = CurOffset(1) - CurAreaMove(1)
        End If
        PctArea.Image = Nothing
        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(0, CurX, PicX)
        ConvZahyoToPctZahyo(1, CurY, PicY)
        DrawPoint(PctArea, PicX, PicY, &HFFFF00)
        DispCurArea()
    End Sub
    '下
    Private Sub CmdAreaDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaDown.Click
        Dim PicX, PicY As Single
        ' Mirror of the up button on CurOffset(1).
        If GraphicAxisCtl.AxisDir(CtlNum, 1) Then
            CurOffset(1) = CurOffset(1) - CurAreaMove(1)
        Else
            CurOffset(1) = CurOffset(1) + CurAreaMove(1)
        End If
        PctArea.Image = Nothing
        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(0, CurX, PicX)
        ConvZahyoToPctZahyo(1, CurY, PicY)
        DrawPoint(PctArea, PicX, PicY, &HFFFF00)
        DispCurArea()
    End Sub
    Private Sub CmdAreaZUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaZUp.Click
        Dim PicZ As Single
        ' Z panning changes only CurOffset(2), so only the Z view is redrawn. The marker is drawn
        ' at the fixed column X_forPctAreaZ.
        If GraphicAxisCtl.AxisDir(CtlNum, 2) Then
            CurOffset(2) = CurOffset(2) + CurAreaMove(2)
        Else
            CurOffset(2) = CurOffset(2) - CurAreaMove(2)
        End If
        PctAreaZ.Image = Nothing
        DispZeroLine(PctAreaZ)
        DispGrid(PctAreaZ)
        ConvZahyoToPctZahyo(2, CurZ, PicZ)
        DrawPoint(PctAreaZ, X_forPctAreaZ, PicZ, &HFFFF00)
        DispCurArea()
    End Sub
    Private Sub CmdAreaZDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaZDown.Click
        Dim PicZ As Single
        ' Mirror of the Z up button.
        If GraphicAxisCtl.AxisDir(CtlNum, 2) Then
            CurOffset(2) = CurOffset(2) - CurAreaMove(2)
        Else
            CurOffset(2) = CurOffset(2) + CurAreaMove(2)
        End If
        PctAreaZ.Image = Nothing
        DispZeroLine(PctAreaZ)
        DispGrid(PctAreaZ)
        ConvZahyoToPctZahyo(2, CurZ, PicZ)
        DrawPoint(PctAreaZ, X_forPctAreaZ, PicZ, &HFFFF00)
        DispCurArea()
    End Sub
#End Region
#Region "移動、初期化ボタン"
    Private Sub CmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub
    '----------------------------------------------------------------------------
    '   内容    : 相対座標追加
    '   引数    : 
    '----------------------------------------------------------------------------
    Private Sub CmdMem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdMem.Click
        Dim Col As Short
        ' Column 0 is never written, and rows 1 to 3 of the selected column get the current X, Y
        ' and Z. Row 0 is left as it is.
        If DGV1.CurrentCell.ColumnIndex = 0 Then Exit Sub
        Col = CShort(DGV1.CurrentCell.ColumnIndex)
        DGV1(Col, 1).Value = CurX
        DGV1(Col, 2).Value = CurY
        DGV1(Col, 3).Value = CurZ
    End Sub
    Private Sub CmdMove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdMove.Click
        Dim PicX, PicY, PicZ As Single
        Dim i As Short
        Dim MoveVal(4) As Double
        Dim MoveX, MoveY, MoveZ As Double
        Dim TargetX, TargetY, TargetZ As Double
        Dim MoveGrp1(2) As Double
        Dim MoveGrp2(2) As Double

        ' i holds the selected column only until the targets are read. Later it is reused as a
        ' loop counter over the axes.
        i = CShort(DGV1.CurrentCell.ColumnIndex)
        ' Nothing is done when all three cells of the column are blank. A column with at least one
        ' value goes on.
        If DGV1(i, 1).FormattedValue.ToString() = "" And DGV1(i, 2).FormattedValue.ToString() = "" And DGV1(i, 3).FormattedValue.ToString() = "" Then Exit Sub
        '2列対応チェック
        If Check_2Acc() = False Then Exit Sub
        TargetX = Val(DGV1(i, 1).Value)
        TargetY = Val(DGV1(i, 2).Value)
        TargetZ = Val(DGV1(i, 3).Value)
        ' An axis whose AxisNo is 0 has no controller assigned, so its marker keeps the current
        ' coordinate instead of the target.
        If AxisControll(0).AxisNo = 0 Then
            ConvZahyoToPctZahyo(0, CurX, PicX)
        Else
            ConvZahyoToPctZahyo(0, TargetX, PicX)
        End If
        If AxisControll(1).AxisNo = 0 Then
            ConvZahyoToPctZahyo(1, CurY, PicY)
        Else
            ConvZahyoToPctZahyo(1, TargetY, PicY)
        End If
        ' Draws the target marker before the move is sent, in a different color from the
        ' current-position marker.
        DrawPoint(PctArea, PicX, PicY, &HFF00FF)
        If AxisControll(2).AxisNo <> 0 Then
            ConvZahyoToPctZahyo(2, TargetZ, PicZ)
            DrawPoint(PctAreaZ, X_forPctAreaZ, PicZ, &HFF00FF)
        End If
        ' The commands are relative: each delta is target minus current, e.g. target X 30 with
        ' CurX 12 sends 18.
        MoveX = TargetX - CurX
        MoveY = TargetY - CurY
        MoveZ = TargetZ - CurZ
        ' For Mark_Type 52 or 53, the axes are split into two groups by GrpNo. Within each group,
        ' AxisNo (which must be 1 or 2 here, as the arrays end at index 2) selects the slot for
        ' the delta.
        If Mark_Type = 52 Or Mark_Type = 53 Then
            For i = 1 To 2
                MoveGrp1(i) = 0
                MoveGrp2(i) = 0
            Next
            If AxisControll(0).AxisNo <> 0 Then
                If AxisControll(0).GrpNo = 1 Then
                    MoveGrp1(AxisControll(0).AxisNo) = MoveX
                Else
                    MoveGrp2(AxisControll(0).AxisNo) = MoveX
                End If
            End If
            If AxisControll(1).AxisNo <> 0 Then
                If AxisControll(1).GrpNo = 1 Then
                    MoveGrp1(AxisControll(1).AxisNo) = MoveY
                Else
                    MoveGrp2(AxisControll(1).AxisNo) = MoveY
                End If
            End If
            If AxisControll(2).AxisNo <> 0 Then
                If AxisControll(2).GrpNo = 1 Then
                    MoveGrp1(AxisControll(2).AxisNo) = MoveZ
                Else
                    MoveGrp2(AxisControll(2).AxisNo) = MoveZ
                End If
            End If
            ' The group named by OMEC_AllGrp moves together through one MoveAllAxis call using its
            ' two slots. For any other value of OMEC_AllGrp, no group call is made and every
            ' assigned axis moves one by one below.
            If OMEC_AllGrp = 1 Then
                If AllAxisControll.MoveAllAxis(MoveGrp1(1), MoveGrp1(2), 0, 0, True) = False Then
                    If Langage Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
            ElseIf OMEC_AllGrp = 2 Then
                If AllAxisControll.MoveAllAxis(MoveGrp2(1), MoveGrp2(2), 0, 0, True) = False Then
                    If Langage Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
            End If
            ' Each assigned axis outside the OMEC_AllGrp group is moved alone with its own delta.
            ' A failure shows a message but the remaining axes are still moved.
            For i = 0 To 2
                If AxisControll(i).AxisNo <> 0 AndAlso AxisControll(i).GrpNo <> OMEC_AllGrp Then
                    If AxisControll(i).GrpNo = 1 Then
                        If AxisControll(i).Move(MoveGrp1(AxisControll(i).AxisNo), 0, 0, 0, True) = False Then
                            If Langage Then
                                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If
                        End If
                    Else
                        If AxisControll(i).Move(MoveGrp2(AxisControll(i).AxisNo), 0, 0, 0, True) = False Then
                            If Langage Then
                                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If
                        End If
                    End If
                End If
            Next
        Else
            ' In the normal mode, AxisNo 1 to 4 picks the argument slot of a single MoveAllAxis
            ' call. E.g. X on AxisNo 2 and Y on AxisNo 1 with Z unassigned sends (MoveY, MoveX, 0,
            ' 0). Two axes with the same AxisNo leave only the later delta.
            For i = 1 To 4
                MoveVal(i) = 0
            Next
            If AxisControll(0).AxisNo <> 0 Then
                MoveVal(AxisControll(0).AxisNo) = MoveX
            End If
            If AxisControll(1).AxisNo <> 0 Then
                MoveVal(AxisControll(1).AxisNo) = MoveY
            End If
            If AxisControll(2).AxisNo <> 0 Then
                MoveVal(AxisControll(2).AxisNo) = MoveZ
            End If
            If AllAxisControll.MoveAllAxis(MoveVal(1), MoveVal(2), MoveVal(3), MoveVal(4), True) = False Then
                If Langage Then
                    MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
            End If
        End If
        ' The target marker is drawn over with &HFFFFFF instead of clearing the image. The zero
        ' line and grid are then drawn again because that overdraw can cover them.
        DrawPoint(PctArea, PicX, PicY, &HFFFFFF)
        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ' The position is converted again from CurX and CurY as they stand after the move command.
        ConvZahyoToPctZahyo(0, CurX, PicX)
        ConvZahyoToPctZahyo(1, CurY, PicY)
        DrawPoint(PctArea, PicX, PicY, &HFFFF00)
        PctArea.Refresh()
        ' PicZ still holds the target marker position from before the move, set under the same
        ' condition, so that marker is the one drawn over. PicY is then reused for the new Z
        ' position.
        If AxisControll(2).AxisNo <> 0 Then
            DrawPoint(PctAreaZ, X_forPctAreaZ, PicZ, &HFFFFFF)
            DispZeroLine(PctAreaZ)
            DispGrid(PctAreaZ)
            ConvZahyoToPctZahyo(2, CurZ, PicY)
            DrawPoint(PctAreaZ, X_forPctAreaZ, PicY, &HFFFF00)
            PctAreaZ.Refresh()
        End If
        ' Cleared even when a move command failed, because errors only show a message and never
        ' leave the handler.
        Acc_Flg = False
    End Sub
    '----------------------------------------------------------------------------
    '   内容    : XYZ初期化
    '             論理原点に現在座標を設定
    '   引数    : 
    '   戻り    : 
    '----------------------------------------------------------------------------
    Private Sub CmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdReset.Click
        ' Index 0, 1 or 2 picks the X, Y or Z reset button and the matching controller.
        Dim Index As Short = CmdReset.GetIndex(eventSender)
        Dim PicX, PicY, PicZ As Single
        '2列対応チェック
        If Check_2Acc() = False Then Exit Sub
        Select Case Index
            Case 0
                ' Moving the offset by the current coordinate before zeroing it keeps the
                ' coordinate minus the offset unchanged. E.g. CurX 20 with offset -50 gives 70
                ' before, and 0 with offset -70 gives 70 after.
                CurOffset(0) = CurOffset(0) - CurX
                CurX = 0
                PctArea.Image = Nothing
                DispZeroLine(PctArea)
                DispGrid(PctArea)
                ConvZahyoToPctZahyo(0, CurX, PicX)
                ConvZahyoToPctZahyo(1, CurY, PicY)
                DrawPoint(PctArea, PicX, PicY, &HFFFF00)
                DispCurArea()
            Case 1
                CurOffset(1) = CurOffset(1) - CurY
                CurY = 0
                PctArea.Image = Nothing
                DispZeroLine(PctArea)
                DispGrid(PctArea)
                ConvZahyoToPctZahyo(0, CurX, PicX)
                ConvZahyoToPctZahyo(1, CurY, PicY)
                DrawPoint(PctArea, PicX, PicY, &HFFFF00)
                DispCurArea()
            Case 2
                CurOffset(2) = CurOffset(2) - CurZ
                CurZ = 0
                PctAreaZ.Image = Nothing
                DispZeroLine(PctAreaZ)
                DispGrid(PctAreaZ)
                ConvZahyoToPctZahyo(2, CurZ, PicZ)
                DrawPoint(PctAreaZ, X_forPctAreaZ, PicZ, &HFFFF00)
                DispCurArea()
        End Select
        ' The display is already updated before the controller reset. It is not reverted when
        ' ResetPosition fails.
        If AxisControll(Index).ResetPosition() = False Then
            If Langage Then
                MsgBox("論理原点設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1021, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        Acc_Flg = False
    End Sub
    '----------------------------------------------------------------------------
    '   内容    : 論理原点に返却
    '   引数    : 
    '   戻り    : 
    '----------------------------------------------------------------------------
    Private Sub CmdROrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdROrg.Click
        Dim Index As Short = CmdROrg.GetIndex(eventSender)
        Dim PicX, PicY As Single
        '2列対応チェック
        If Check_2Acc() = False Then Exit Sub
        ' The extra parentheses pass CurrentPosition as an expression, so even a ByRef parameter
        ' could not write back into the property. A failure shows the relative move error text.
        If AxisControll(Index).ReturnLogicalOrigin((AxisControll(Index).CurrentPosition), 0, 0, 0) = False Then
            If Langage Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        Acc_Flg = False
        ' The XY view is redrawn without clearing its image, so earlier drawings stay under the
        ' new marker. The Z view is redrawn only for the Z button.
        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(0, CurX, PicX)
        ConvZahyoToPctZahyo(1, CurY, PicY)
        DrawPoint(PctArea, PicX, PicY, &HFFFF00)
        PctArea.Refresh()
        If Index = 2 Then
            DispZeroLine(PctAreaZ)
            DispGrid(PctAreaZ)
            ConvZahyoToPctZahyo(2, CurZ, PicY)
            DrawPoint(PctAreaZ, X_forPctAreaZ, PicY, &HFFFF00)
            PctAreaZ.Refresh()
        End If
    End Sub
    '----------------------------------------------------------------------------
    '   内容    : 停止ボタン処理
    '   引数    : 
    '----------------------------------------------------------------------------
    Private Sub CmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStop.Click
        Dim Index As Short = CmdStop.GetIndex(eventSender)
        ' The X and Y stop flags are set only for axes that are configured for this CtlNum, so an
        ' unassigned axis is left untouched.
        If GraphicAxisCtl.Axis(CtlNum, 0) <> 0 Then
            AxisControll(0).Move_Stop_Flg = True
        End If
        If GraphicAxisCtl.Axis(CtlNum, 1) <> 0 Then
            AxisControll(1).Move_Stop_Flg = True
        End If
    End Sub
    Private Sub CmdZStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdZStop.Click
        Dim Index As Short = CmdZStop.GetIndex(eventSender)
        ' Unlike the XY stop, the Z flag is set without checking that a Z axis is configured.
        AxisControll(2).Move_Stop_Flg = True
    End Sub
    Private Sub CmdXJOG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdXJOG.Click
        Dim Index As Short = CmdXJOG.GetIndex(eventSender)
        Dim DirecV As Boolean
        Dim axis1, axis2 As Short
        '2列対応チェック
        If Check_2Acc() = False Then Exit Sub
        ' Buttons 0 and 1 pass (0, 0) to GetJogDir, and every higher index passes (0, 1). Either
        ' way the result drives only controller 0.
        If Index <= 1 Then
            axis1 = 0
            axis2 = 0
            DirecV = GetJogDir(axis1, axis2)
        Else
            axis2 = 0
            axis1 = 1
            DirecV = GetJogDir(axis2, axis1)
        End If
        ' The failure message has a literal English text here, where the other handlers use a
        ' resource string.
        If AxisControll(0).JogDrive(DirecV) = False Then
            If Langage Then
                MsgBox("JOGエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("JOG error.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        Acc_Flg = False
    End Sub
#End Region
End Class
