Option Strict Off
Option Explicit On

Partial Friend Class GraphicAxisCtlForm
	Inherits System.Windows.Forms.Form

#Region "描画"
    ''' <summary>
    ''' What is drawn stays in the picture's Image, so "pic.Image = Nothing" clears the picture and
    ''' pic.Refresh shows it again. A cleared picture gets a new, empty image here.
    ''' </summary>
    Private Function PctImage(ByVal pic As PictureBox) As Graphics
        If pic.Image Is Nothing Then
            pic.Image = New Bitmap(pic.Width, pic.Height)
        End If
        PctImage = Graphics.FromImage(pic.Image)
    End Function

    ''' <summary>
    ''' Converts between the picture units of ConvZahyoToPctZahyo and pixels, by the same scale that
    ''' Load and OptZoom give G_PctArea and G_PctAreaZ (the Z picture keeps pixels across).
    ''' </summary>
    Private Function PctTransform(ByVal pic As PictureBox, ByVal X As Single, ByVal Y As Single, ByVal ToPixel As Boolean) As PointF
        Dim ScaleX, ScaleY As Single
        If pic Is PctAreaZ Then
            ScaleX = 1
            ScaleY = PctAreaZ.Height / CurArea(2)
        Else
            ScaleX = PctArea.Width / CurArea(0)
            ScaleY = PctArea.Height / CurArea(1)
        End If
        If ToPixel Then
            PctTransform = New PointF(X * ScaleX, Y * ScaleY)
        Else
            PctTransform = New PointF(X / ScaleX, Y / ScaleY)
        End If
    End Function

    ''' <summary>
    ''' The picture counts from the left and from the top. X grows to the right and Y and Z grow
    ''' upwards when AxisDir is True (the "+" end in GraphicAxisCtlSettingsForm).
    ''' </summary>
    Private Function PctReverse(ByVal Axis As Short) As Boolean
        If Axis = 0 Then
            PctReverse = Not GraphicAxisCtl.AxisDir(CtlNum, 0)
        Else
            PctReverse = GraphicAxisCtl.AxisDir(CtlNum, Axis)
        End If
    End Function

    ''' <summary>
    ''' Coordinate to picture position. CurOffset is the low end of the shown range and CurArea its
    ''' width, so with CurOffset -100 and CurArea 200 the value 0 lies in the middle.
    ''' </summary>
    Private Sub ConvZahyoToPctZahyo(ByVal Axis As Short, ByVal Value As Double, ByRef PicPos As Single)
        If PctReverse(Axis) Then
            PicPos = CurArea(Axis) - (Value - CurOffset(Axis))
        Else
            PicPos = Value - CurOffset(Axis)
        End If
    End Sub

    ''' <summary>
    ''' Pixel of the mouse (X for axis 0, Y for axes 1 and 2) to coordinate, rounded to the unit.
    ''' </summary>
    Private Function ConvCursorToZahyo(ByVal Axis As Short, ByVal Pixel As Integer) As Double
        Dim PicPos As Double
        If Axis = 0 Then
            PicPos = PctTransform(PctArea, Pixel, 0, False).X
        ElseIf Axis = 1 Then
            PicPos = PctTransform(PctArea, 0, Pixel, False).Y
        Else
            PicPos = PctTransform(PctAreaZ, 0, Pixel, False).Y
        End If
        If PctReverse(Axis) Then PicPos = CurArea(Axis) - PicPos
        ConvCursorToZahyo = NumRound(CurOffset(Axis) + PicPos, AxisUnit(Axis))
    End Function

    ''' <summary>
    ''' Pulses are whole numbers; the other units (μm, mm, degree) keep three decimals.
    ''' </summary>
    Private Function NumRound(ByVal Value As Double, ByVal Unit As String) As Double
        If Unit = "パルス" Or Unit = "脈衝" Or Unit = My.Resources.str194 Then
            NumRound = Math.Round(Value, 0)
        Else
            NumRound = Math.Round(Value, 3)
        End If
    End Function

    ''' <summary>
    ''' An unassigned direction counts as pulses, as in OptZoom_CheckedChanged.
    ''' </summary>
    Private Function AxisUnit(ByVal Axis As Short) As String
        If GraphicAxisCtl.Axis(CtlNum, Axis) = 0 Then
            AxisUnit = "パルス"
        Else
            AxisUnit = EnvController.unit(CtlNum, GraphicAxisCtl.Axis(CtlNum, Axis))
        End If
    End Function

    ''' <summary>
    ''' With Snap on, a clicked coordinate goes to the nearest grid line.
    ''' </summary>
    Private Function SnapZahyo(ByVal Axis As Short, ByVal Value As Double) As Double
        If GraphicAxisCtl.Snap(CtlNum) And GraphicAxisCtl.GridInterval(CtlNum) > 0 Then
            Value = NumRound(Math.Round(Value / GraphicAxisCtl.GridInterval(CtlNum)) * GraphicAxisCtl.GridInterval(CtlNum), AxisUnit(Axis))
        End If
        SnapZahyo = Value
    End Function

    ''' <summary>
    ''' Draws the line of one coordinate across the picture: upright for X, level for Y and Z.
    ''' </summary>
    Private Sub DrawPctLine(ByVal G As Graphics, ByVal LinePen As Pen, ByVal pic As PictureBox, ByVal Axis As Short, ByVal Value As Double)
        Dim PicPos As Single
        ConvZahyoToPctZahyo(Axis, Value, PicPos)
        If Axis = 0 Then
            PicPos = PctTransform(pic, PicPos, 0, True).X
            G.DrawLine(LinePen, PicPos, 0, PicPos, pic.Height)
        Else
            PicPos = PctTransform(pic, 0, PicPos, True).Y
            G.DrawLine(LinePen, 0, PicPos, pic.Width, PicPos)
        End If
    End Sub

    ''' <summary>
    ''' The zero lines in GridJikuColor: X and Y on PctArea, Z on PctAreaZ.
    ''' </summary>
    Private Sub DispZeroLine(ByVal pic As PictureBox)
        Dim G As Graphics = PctImage(pic)
        Dim LinePen As New Pen(ColorTranslator.FromOle(GraphicAxisCtl.GridJikuColor(CtlNum)))
        If pic Is PctAreaZ Then
            DrawPctLine(G, LinePen, pic, 2, 0)
        Else
            DrawPctLine(G, LinePen, pic, 0, 0)
            DrawPctLine(G, LinePen, pic, 1, 0)
        End If
        LinePen.Dispose()
        G.Dispose()
        pic.Invalidate()
    End Sub

    ''' <summary>
    ''' Grid lines in GridColor at every GridInterval inside the shown range, when Grid is on. The
    ''' line at 0 is left to DispZeroLine, which the callers draw first.
    ''' </summary>
    Private Sub DispGrid(ByVal pic As PictureBox)
        Dim Interval As Double = GraphicAxisCtl.GridInterval(CtlNum)
        Dim Axis As Short
        Dim Cnt As Double
        If GraphicAxisCtl.Grid(CtlNum) = False Or Interval <= 0 Then Exit Sub
        Dim G As Graphics = PctImage(pic)
        Dim LinePen As New Pen(ColorTranslator.FromOle(GraphicAxisCtl.GridColor(CtlNum)))
        For Axis = 0 To 2
            ' PctArea shows X and Y, PctAreaZ shows Z.
            If (pic Is PctAreaZ) = (Axis = 2) Then
                For Cnt = Math.Ceiling(CurOffset(Axis) / Interval) To Math.Floor((CurOffset(Axis) + CurArea(Axis)) / Interval)
                    If Cnt <> 0 Then DrawPctLine(G, LinePen, pic, Axis, Cnt * Interval)
                Next
            End If
        Next
        LinePen.Dispose()
        G.Dispose()
        pic.Invalidate()
    End Sub

    ''' <summary>
    ''' A round marker at a picture position; PointColor is an OLE (BGR) colour.
    ''' </summary>
    Private Sub DrawPoint(ByVal pic As PictureBox, ByVal X As Single, ByVal Y As Single, ByVal PointColor As Integer)
        Dim G As Graphics = PctImage(pic)
        Dim PointBrush As New SolidBrush(ColorTranslator.FromOle(PointColor))
        Dim P As PointF = PctTransform(pic, X, Y, True)
        G.FillEllipse(PointBrush, P.X - 3, P.Y - 3, 7, 7)
        PointBrush.Dispose()
        G.Dispose()
        pic.Invalidate()
    End Sub

    ''' <summary>
    ''' Shows the coordinates at the top left and the bottom right of the plots.
    ''' </summary>
    Private Sub DispCurArea()
        LblArea.Text = "Area   (" & ConvCursorToZahyo(0, 0) & " , " & ConvCursorToZahyo(1, 0) & " , " & ConvCursorToZahyo(2, 0) & _
            ")～(" & ConvCursorToZahyo(0, PctArea.Width) & " , " & ConvCursorToZahyo(1, PctArea.Height) & " , " & ConvCursorToZahyo(2, PctAreaZ.Height) & ")"
    End Sub

    ''' <summary>
    ''' Position memory: column n is memory n, rows 1 to 3 its X, Y and Z, as CmdMem, CmdMove and the
    ''' position file use them. Column 0 and row 0 (the fixed column and row of the old grid) stay
    ''' hidden, so no selection falls on them.
    ''' </summary>
    Private Sub ReadyDGV1()
        Dim Col As Short
        With DGV1
            .Columns.Clear()
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ColumnCount = GraphicAxisCtl.MemoryNum(CtlNum) + 1
            .RowCount = 4
            For Col = 1 To .ColumnCount - 1
                .Columns(Col).HeaderText = CStr(Col)
                .Columns(Col).Width = 70
                .Columns(Col).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .Rows(1).HeaderCell.Value = "X"
            .Rows(2).HeaderCell.Value = "Y"
            .Rows(3).HeaderCell.Value = "Z"
            If .ColumnCount > 1 Then .CurrentCell = .Item(1, 1)
            .Columns(0).Visible = False
            .Rows(0).Visible = False
        End With
    End Sub
#End Region

#Region "イベント"
    ''' <summary>
    ''' Load sets up the view but draws nothing; the plots get their first picture here. A load that
    ''' stopped early leaves FormLoadFlg True and the plots empty.
    ''' </summary>
    Private Sub GraphicAxisCtlForm_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Shown
        Dim PicX, PicY, PicZ As Single
        If FormLoadFlg Then Exit Sub
        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(0, CurX, PicX)
        ConvZahyoToPctZahyo(1, CurY, PicY)
        DrawPoint(PctArea, PicX, PicY, &HFFFF00)
        DispZeroLine(PctAreaZ)
        DispGrid(PctAreaZ)
        ConvZahyoToPctZahyo(2, CurZ, PicZ)
        DrawPoint(PctAreaZ, X_forPctAreaZ, PicZ, &HFFFF00)
    End Sub

    ''' <summary>
    ''' AxisCtlClass writes every position it reads into these boxes (0 X, 1 Y, 2 Z). The old point
    ''' is covered in the background colour, as CmdMove covers its target marker, and the point is
    ''' drawn at the new position.
    ''' </summary>
    Private Sub TextCurrentPos_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextCurrentPos.TextChanged
        Dim Index As Short = TextCurrentPos.GetIndex(eventSender)
        Dim PicX, PicY As Single
        ' Load reads the boxes into CurX, CurY and CurZ itself.
        If FormLoadFlg Then Exit Sub
        If Index = 2 Then
            ConvZahyoToPctZahyo(2, CurZ, PicY)
            DrawPoint(PctAreaZ, X_forPctAreaZ, PicY, ColorTranslator.ToOle(PctAreaZ.BackColor))
            CurZ = Val(TextCurrentPos(2).Text)
            DispZeroLine(PctAreaZ)
            DispGrid(PctAreaZ)
            ConvZahyoToPctZahyo(2, CurZ, PicY)
            DrawPoint(PctAreaZ, X_forPctAreaZ, PicY, &HFFFF00)
        Else
            ConvZahyoToPctZahyo(0, CurX, PicX)
            ConvZahyoToPctZahyo(1, CurY, PicY)
            DrawPoint(PctArea, PicX, PicY, ColorTranslator.ToOle(PctArea.BackColor))
            If Index = 0 Then
                CurX = Val(TextCurrentPos(0).Text)
            Else
                CurY = Val(TextCurrentPos(1).Text)
            End If
            DispZeroLine(PctArea)
            DispGrid(PctArea)
            ConvZahyoToPctZahyo(0, CurX, PicX)
            ConvZahyoToPctZahyo(1, CurY, PicY)
            DrawPoint(PctArea, PicX, PicY, &HFFFF00)
        End If
    End Sub

    ''' <summary>
    ''' Click-to-move in XY, moving the way CmdMove_Click does. An unassigned axis keeps its
    ''' coordinate.
    ''' </summary>
    Private Sub PctArea_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PctArea.MouseUp
        Dim PicX, PicY As Single
        Dim i As Short
        Dim MoveXY(1) As Double
        Dim MoveVal(4) As Double
        Dim MoveGrp(2, 2) As Double
        Dim Ret As Boolean = True

        If eventArgs.Button <> MouseButtons.Left Then Exit Sub
        '2列対応チェック
        If Check_2Acc() = False Then Exit Sub
        If AxisControll(0).AxisNo <> 0 Then MoveXY(0) = SnapZahyo(0, ConvCursorToZahyo(0, eventArgs.X)) - CurX
        If AxisControll(1).AxisNo <> 0 Then MoveXY(1) = SnapZahyo(1, ConvCursorToZahyo(1, eventArgs.Y)) - CurY
        ConvZahyoToPctZahyo(0, CurX + MoveXY(0), PicX)
        ConvZahyoToPctZahyo(1, CurY + MoveXY(1), PicY)
        DrawPoint(PctArea, PicX, PicY, &HFF00FF)
        If Mark_Type = 52 Or Mark_Type = 53 Then
            ' The group OMEC_AllGrp moves as a unit; every other assigned axis moves alone.
            For i = 0 To 1
                If AxisControll(i).AxisNo <> 0 Then MoveGrp(AxisControll(i).GrpNo, AxisControll(i).AxisNo) = MoveXY(i)
            Next
            If OMEC_AllGrp <> 0 Then
                Ret = AllAxisControll.MoveAllAxis(MoveGrp(OMEC_AllGrp, 1), MoveGrp(OMEC_AllGrp, 2), 0, 0, True)
            End If
            For i = 0 To 1
                If AxisControll(i).AxisNo <> 0 AndAlso AxisControll(i).GrpNo <> OMEC_AllGrp Then
                    Ret = AxisControll(i).Move(MoveXY(i), 0, 0, 0, True) And Ret
                End If
            Next
        Else
            For i = 0 To 1
                If AxisControll(i).AxisNo <> 0 Then MoveVal(AxisControll(i).AxisNo) = MoveXY(i)
            Next
            Ret = AllAxisControll.MoveAllAxis(MoveVal(1), MoveVal(2), MoveVal(3), MoveVal(4), True)
        End If
        If Ret = False Then
            If Langage Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        DrawPoint(PctArea, PicX, PicY, ColorTranslator.ToOle(PctArea.BackColor))
        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(0, CurX, PicX)
        ConvZahyoToPctZahyo(1, CurY, PicY)
        DrawPoint(PctArea, PicX, PicY, &HFFFF00)
        PctArea.Refresh()
        Acc_Flg = False
    End Sub

    Private Sub PctAreaZ_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PctAreaZ.MouseMove
        Dim Zz As Double
        If AxisControll(2).AxisNo = 0 Then
            Zz = CurZ
        Else
            Zz = ConvCursorToZahyo(2, eventArgs.Y)
        End If
        ' X and Y are the current position, because this view maps only the Z axis.
        LblCursor.Text = "Cursor (" & CurX & " , " & CurY & " , " & Zz & ")"
    End Sub

    ''' <summary>
    ''' Click-to-move in Z.
    ''' </summary>
    Private Sub PctAreaZ_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PctAreaZ.MouseUp
        Dim PicZ As Single
        Dim TargetZ As Double

        If eventArgs.Button <> MouseButtons.Left Or AxisControll(2).AxisNo = 0 Then Exit Sub
        '2列対応チェック
        If Check_2Acc() = False Then Exit Sub
        TargetZ = SnapZahyo(2, ConvCursorToZahyo(2, eventArgs.Y))
        ConvZahyoToPctZahyo(2, TargetZ, PicZ)
        DrawPoint(PctAreaZ, X_forPctAreaZ, PicZ, &HFF00FF)
        If AxisControll(2).Move(TargetZ - CurZ, 0, 0, 0, True) = False Then
            If Langage Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        DrawPoint(PctAreaZ, X_forPctAreaZ, PicZ, ColorTranslator.ToOle(PctAreaZ.BackColor))
        DispZeroLine(PctAreaZ)
        DispGrid(PctAreaZ)
        ConvZahyoToPctZahyo(2, CurZ, PicZ)
        DrawPoint(PctAreaZ, X_forPctAreaZ, PicZ, &HFFFF00)
        PctAreaZ.Refresh()
        Acc_Flg = False
    End Sub
#End Region
End Class
