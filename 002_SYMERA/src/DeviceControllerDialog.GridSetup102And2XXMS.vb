' Prepares the axis-parameter grid for three controller families by showing one of six
' DataGridView controls and hiding the other five, then laying out its cells. Each routine works
' in the same order. It clears the old cell text and resets position and size. It then sets the
' row and column counts, sizes the columns and rows, and locks structural editing. Next it writes
' group labels into column 0, colours columns 0 and 1 by group, and numbers the axis columns in
' row 0. Finally it names each parameter row in column 1 and locks the header row and label
' columns. The 2XX and MS routines pick the axis-column count from d_MarkType, and for some types
' they widen the grid and the whole form and move frames and buttons. Langage chooses between
' built-in Japanese text and resource strings, and both branches fill the same cells.
Option Strict Off
Option Explicit On

Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

	'--- MarkType型(旧版とデフォルトは同じ)

	' ＦＧｒｉｄ(102)初期化
	Private Sub ReadyFGrid102()
		' Lays out FGrid102 with 18 rows and 4 columns, with its parameters in three groups: rows
		' 1-5, 6-9 and 10-16.
		Dim i As Short
		Dim j As Short

		' Only one grid is shown at a time, so whichever Ready routine ran last decides which grid
		' the dialog displays.
		Me.FGridMINI.Visible = False
		Me.FGridCSG.Visible = False
		Me.FGrid102.Visible = True
		Me.FGrid2XX.Visible = False
		Me.FGridMS.Visible = False
        Me.FGridOMEC.Visible = False

        With Me.FGrid102
            ' This clearing pass runs before RowCount and ColumnCount are set, so it walks the
            ' grid's previous dimensions; on an empty grid the loops do nothing.
            For i = 0 To .RowCount - 1
                For j = 0 To .ColumnCount - 1
                    .Item(j, i).Value = ""
                Next j
            Next i
            .Location = New System.Drawing.Point(3, 3)
            .Size = New System.Drawing.Size(379, 345)
            ' The first two columns hold labels, so ColumnCount is two plus the number of axis
            ' columns; here 4 gives axis columns 2 and 3.
            .ColumnCount = 4 '余裕は２列です(予備)
            .RowCount = 18

            ' Widths total 50 + 110 + 2 × 100 = 360, inside the 379-wide grid set above.
            .Columns.Item(0).Width = 50
            .Columns.Item(1).Width = 110
            For i = 2 To .ColumnCount - 1
                .Columns.Item(i).Width = 100
            Next i

            For i = 0 To .RowCount - 1
                .Rows.Item(i).Height = 20
            Next i

            .RowHeadersVisible = False
            .ColumnHeadersVisible = False

            ' Rows and columns are fixed by this code; the user can only change cell values.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False

            .MultiSelect = False

            ' Each group's column-0 cells are replaced by new BorderBottomNone cells, and the
            ' group label is written afterwards into the middle row (3 of 1-5, 7 of 6-9, 13 of
            ' 10-16). This keeps the text on the new cell object rather than on the one being
            ' replaced.
            If Langage = True Then
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
                For i = 1 To 5
                    FGrid102(0, i) = New BorderBottomNone
                Next i
                .Item(0, 3).Value = "固有"
                For i = 6 To 9
                    FGrid102(0, i) = New BorderBottomNone
                Next i
                .Item(0, 7).Value = "操作用"
                For i = 10 To 16
                    FGrid102(0, i) = New BorderBottomNone
                Next i
                .Item(0, 13).Value = "計測用"
            Else
                .Item(0, 0).Value = My.Resources.str539
                For i = 1 To 5
                    FGrid102(0, i) = New BorderBottomNone
                Next i
                .Item(0, 3).Value = My.Resources.str540
                For i = 6 To 9
                    FGrid102(0, i) = New BorderBottomNone
                Next i
                .Item(0, 7).Value = My.Resources.str541
                For i = 10 To 16
                    FGrid102(0, i) = New BorderBottomNone
                Next i
                .Item(0, 13).Value = My.Resources.str542
            End If

            ' j runs over columns 0 and 1 only, so the label and name cells take the group colour
            ' while the axis columns are not coloured here; the row ranges match the column-0
            ' groups.
            For j = 0 To 1
                For i = 1 To 5
                    .Item(j, i).Style.BackColor = KOYUU_COL
                Next i
                For i = 6 To 9
                    .Item(j, i).Style.BackColor = SOUSA_COL
                Next i
                For i = 10 To 16
                    .Item(j, i).Style.BackColor = KEISOKU_COL
                Next i
            Next j
            If Langage = True Then
                ' Axis numbering starts at 1 in column 2, so column 3 becomes axis 2.
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = "第" + CStr(i - 1) + "軸"
                Next i
                ' The row numbers used for these names must stay in step with the group ranges
                ' used for the labels and colours above.
                .Item(1, 0).Value = "軸"
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "1ﾊﾟﾙｽ移動量"
                .Item(1, 4).Value = "単位"
                .Item(1, 5).Value = "機械原点"
                .Item(1, 6).Value = "駆動速度1(SFR)"
                .Item(1, 7).Value = "駆動速度2(SFR)"
                .Item(1, 8).Value = "駆動速度3(SFR)"
                .Item(1, 9).Value = "駆動速度4(SFR)"
                .Item(1, 10).Value = "最小速度"
                .Item(1, 11).Value = "最大速度"
                .Item(1, 12).Value = "加速時間"
                .Item(1, 13).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 14).Value = "移動距離"
                .Item(1, 15).Value = "順番"
                .Item(1, 16).Value = "移動後の復帰"
            Else
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = My.Resources.str560 + CStr(i - 1)
                Next i
                .Item(1, 0).Value = My.Resources.str543
                .Item(1, 1).Value = My.Resources.str544
                .Item(1, 2).Value = My.Resources.str545
                .Item(1, 3).Value = My.Resources.str546
                .Item(1, 4).Value = My.Resources.str547
                .Item(1, 5).Value = My.Resources.str548
                .Item(1, 6).Value = My.Resources.str549
                .Item(1, 7).Value = My.Resources.str550
                .Item(1, 8).Value = My.Resources.str551
                .Item(1, 9).Value = My.Resources.str552
                .Item(1, 10).Value = My.Resources.str553
                .Item(1, 11).Value = My.Resources.str554
                .Item(1, 12).Value = My.Resources.str555
                .Item(1, 13).Value = My.Resources.str556
                .Item(1, 14).Value = My.Resources.str557
                .Item(1, 15).Value = My.Resources.str558
                .Item(1, 16).Value = My.Resources.str559
            End If
            ' After these three settings, only cells at row 1 or below in column 2 or beyond stay
            ' editable, which are the per-axis values.
            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True '．Columns(0)は＃をなくす
            .Columns(1).ReadOnly = True    '．Columns(1)は軸をなくす
        End With
    End Sub

    ' ＦＧｒｉｄ(2xx)初期化
    Private Sub ReadyFGrid2XX()
        ' Lays out FGrid2XX with 17 rows. It has no 機械原点 row, so every group sits one row higher
        ' than in FGrid102 (rows 1-4, 5-8 and 9-15).
        Dim i As Short
        Dim j As Short
        Me.FGridMINI.Visible = False
        Me.FGridCSG.Visible = False
        Me.FGrid102.Visible = False
        Me.FGrid2XX.Visible = True
        Me.FGridMS.Visible = False
        Me.FGridOMEC.Visible = False
        With Me.FGrid2XX
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
            .Location = New System.Drawing.Point(3, 3)
            .Size = New System.Drawing.Size(379, 345)

            ' RowCount is fixed before the Select Case. A d_MarkType that matches no case leaves
            ' ColumnCount at whatever the grid already had.
            .RowCount = 17
            Select Case d_MarkType
                Case 15 '"MOTOR1-5RC"
                    ' Three columns leave a single axis column.
                    .ColumnCount = 3 '余裕は２列です(予備)
                Case 6, 7, 62, 63, 64, 65, 71
                    .ColumnCount = 4 '余裕は２列です(予備)
                Case 9, 24, 66, 67, 68, 69
                    ' These types get four axis columns, and the grid grows from the 379 × 345 set
                    ' above to 564 × 340, enough for 50 + 110 + 4 × 100 = 560. The form instead
                    ' widens from its current width, so each call adds another 185, while its
                    ' height is set to 520.
                    .ColumnCount = 6 '余裕は２列です(予備)
                    .Size = New Size(.Size.Width + 185, 340)
                    Size = New Size(Size.Width + 185, 520)
                    ' FrameInterval moves to x 385, level with FrameAnsMode. OK goes under it at
                    ' FrameGraphic's top plus 7, and Cancel sits 90 pixels to the right of OK.
                    FrameInterval.Location = New System.Drawing.Point(385, FrameAnsMode.Location.Y)
                    OKButton.Location = New System.Drawing.Point(FrameInterval.Location.X, FrameGraphic.Location.Y + 7)
                    CancelButton_Renamed.Location = New System.Drawing.Point(OKButton.Location.X + 90, FrameGraphic.Location.Y + 7)
                Case 72
                    .ColumnCount = 3 '余裕は２列です(予備)   ４軸目なし 
            End Select
            .Columns.Item(0).Width = 50
            .Columns.Item(1).Width = 110
            For i = 2 To .ColumnCount - 1
                .Columns.Item(i).Width = 100
            Next i

            For i = 0 To .RowCount - 1
                .Rows.Item(i).Height = 20
            Next i

            .RowHeadersVisible = False
            .ColumnHeadersVisible = False

            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False

            .MultiSelect = False

            If Langage = True Then
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
                ' The group labels go to rows 2, 6 and 12, the middle rows of 1-4, 5-8 and 9-15.
                For i = 1 To 4
                    FGrid2XX(0, i) = New BorderBottomNone
                Next i
                .Item(0, 2).Value = "固有"
                For i = 5 To 8
                    FGrid2XX(0, i) = New BorderBottomNone
                Next i
                .Item(0, 6).Value = "操作用"
                For i = 9 To 15
                    FGrid2XX(0, i) = New BorderBottomNone
                Next i
                .Item(0, 12).Value = "計測用"
            Else
                .Item(0, 0).Value = My.Resources.str539
                For i = 1 To 4
                    FGrid2XX(0, i) = New BorderBottomNone
                Next i
                .Item(0, 2).Value = My.Resources.str540
                For i = 5 To 8
                    FGrid2XX(0, i) = New BorderBottomNone
                Next i
                .Item(0, 6).Value = My.Resources.str541
                For i = 9 To 15
                    FGrid2XX(0, i) = New BorderBottomNone
                Next i
                .Item(0, 12).Value = My.Resources.str542
            End If

            For j = 0 To 1
                For i = 1 To 4
                    .Item(j, i).Style.BackColor = KOYUU_COL
                Next i
                For i = 5 To 8
                    .Item(j, i).Style.BackColor = SOUSA_COL
                Next i
                ' The last group is coloured up to RowCount - 1 rather than a fixed row, so it
                ' follows the RowCount set above.
                For i = 9 To .RowCount - 1
                    .Item(j, i).Style.BackColor = KEISOKU_COL
                Next i
            Next j
            If Langage = True Then
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = "第" + CStr(i - 1) + "軸"
                Next i
                .Item(1, 0).Value = "軸"
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
                .Item(1, 2).Value = "軸名称"
                ' The row 3 caption depends on Check_Bio_Dev for MarkType, not d_MarkType. The
                ' extra parentheses pass MarkType by value, so the call cannot change it.
                If Check_Bio_Dev((MarkType)) Then
                    .Item(1, 3).Value = "最小分解能(μｍ)"
                Else
                    .Item(1, 3).Value = "1ﾊﾟﾙｽ移動量"
                End If
                .Item(1, 4).Value = "単位"
                .Item(1, 5).Value = "駆動速度1(SFR)"
                .Item(1, 6).Value = "駆動速度2(SFR)"
                .Item(1, 7).Value = "駆動速度3(SFR)"
                .Item(1, 8).Value = "駆動速度4(SFR)"
                .Item(1, 9).Value = "最小速度"
                .Item(1, 10).Value = "最大速度"
                .Item(1, 11).Value = "加速時間"
                .Item(1, 12).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 13).Value = "移動距離"
                .Item(1, 14).Value = "順番"
                .Item(1, 15).Value = "移動後の復帰"
            Else
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = My.Resources.str560 + CStr(i - 1)
                Next i
                .Item(1, 0).Value = My.Resources.str543
                .Item(1, 1).Value = My.Resources.str544
                .Item(1, 2).Value = My.Resources.str545
                If Check_Bio_Dev((MarkType)) Then
                    .Item(1, 3).Value = My.Resources.str594 + "(um)"
                Else
                    .Item(1, 3).Value = My.Resources.str546
                End If
                .Item(1, 4).Value = My.Resources.str547
                ' str548 is not used because this grid has no 機械原点 row; rows 5-15 take str549
                ' onward, as rows 6-16 do in FGrid102.
                .Item(1, 5).Value = My.Resources.str549
                .Item(1, 6).Value = My.Resources.str550
                .Item(1, 7).Value = My.Resources.str551
                .Item(1, 8).Value = My.Resources.str552
                .Item(1, 9).Value = My.Resources.str553
                .Item(1, 10).Value = My.Resources.str554
                .Item(1, 11).Value = My.Resources.str555
                .Item(1, 12).Value = My.Resources.str556
                .Item(1, 13).Value = My.Resources.str557
                .Item(1, 14).Value = My.Resources.str558
                .Item(1, 15).Value = My.Resources.str559
            End If
            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True '．Columns(0)は＃をなくす
            .Columns(1).ReadOnly = True    '．Columns(1)は軸をなくす
        End With
    End Sub

    ' ＦＧｒｉｄ(MS)初期化
    Private Sub ReadyFGridMS()
        ' Lays out FGridMS with 18 rows and the same group ranges as FGrid102. An extra 制御方法 row
        ' at 3 pushes 1ﾊﾟﾙｽ移動量 and 単位 down to rows 4 and 5.
        Dim i As Short
        Dim j As Short
        Me.FGridMINI.Visible = False
        Me.FGridCSG.Visible = False
        Me.FGrid102.Visible = False
        Me.FGrid2XX.Visible = False
        Me.FGridMS.Visible = True
        Me.FGridOMEC.Visible = False
        With Me.FGridMS
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
            .Location = New System.Drawing.Point(3, 3)
            .Size = New System.Drawing.Size(379, 345)
            ' ColumnCount is chosen here, before RowCount is set below. Case Else catches every
            ' other d_MarkType, so this grid always receives a column count.
            Select Case d_MarkType
                Case 12, 33
                    ' Three axis columns need 50 + 110 + 3 × 100 = 460, and the grid grows to 529
                    ' wide. The form and both buttons shift 150 to the right of their current
                    ' positions, so repeated calls keep moving them.
                    .ColumnCount = 5 '余裕は２列です(予備)  Multi Stage
                    .Size = New Size(.Size.Width + 150, .Size.Height)
                    Size = New Size(Size.Width + 150, Size.Height)
                    OKButton.Location = New System.Drawing.Point(OKButton.Location.X + 150, OKButton.Location.Y)
                    CancelButton_Renamed.Location = New System.Drawing.Point(CancelButton_Renamed.Location.X + 150, CancelButton_Renamed.Location.Y)
                Case 13, 31, 34
                    .ColumnCount = 3 '余裕は２列です(予備)  Multi Stage
                Case 14, 32, 60
                    .ColumnCount = 4 '余裕は２列です(予備)  Multi Stage
                    ' Type 60 keeps two axis columns but takes the same wide layout as Case Else.
                    If d_MarkType = 60 Then
                        .Size = New Size(.Size.Width + 210, 330)
                        Size = New Size(Size.Width + 210, 520)
                        FrameMSHosei.Location = New System.Drawing.Point(385, FrameIOMode.Location.Y)
                        FrameInterval.Location = New System.Drawing.Point(385, FrameAnsMode.Location.Y)
                        OKButton.Location = New System.Drawing.Point(FrameInterval.Location.X, FrameGraphic.Location.Y + 7)
                        CancelButton_Renamed.Location = New System.Drawing.Point(OKButton.Location.X + 90, FrameGraphic.Location.Y + 7)
                    End If
                Case Else
                    ' Four axis columns fit in a 589 × 330 grid, with widths totalling 560. The
                    ' form widens by 210 from its current width, and its height is set to 520.
                    .ColumnCount = 6 '余裕は２列です(予備)  Multi Stage
                    .Size = New Size(.Size.Width + 210, 330)
                    Size = New Size(Size.Width + 210, 520)
                    ' FrameMSHosei and FrameInterval move to x 385, level with FrameIOMode and
                    ' FrameAnsMode, and the buttons then follow FrameInterval.
                    FrameMSHosei.Location = New System.Drawing.Point(385, FrameIOMode.Location.Y)
                    FrameInterval.Location = New System.Drawing.Point(385, FrameAnsMode.Location.Y)
                    OKButton.Location = New System.Drawing.Point(FrameInterval.Location.X, FrameGraphic.Location.Y + 7)
                    CancelButton_Renamed.Location = New System.Drawing.Point(OKButton.Location.X + 90, FrameGraphic.Location.Y + 7)
            End Select
            .RowCount = 18
            .Columns.Item(0).Width = 50
            .Columns.Item(1).Width = 110
            For i = 2 To .ColumnCount - 1
                .Columns.Item(i).Width = 100
            Next i

            For i = 0 To .RowCount - 1
                .Rows.Item(i).Height = 20
            Next i

            .RowHeadersVisible = False
            .ColumnHeadersVisible = False

            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False

            .MultiSelect = False

            If Langage = True Then
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
                ' Group labels land on rows 3, 7 and 13, as in FGrid102.
                For i = 1 To 5
                    FGridMS(0, i) = New BorderBottomNone
                Next i
                .Item(0, 3).Value = "固有"
                For i = 6 To 9
                    FGridMS(0, i) = New BorderBottomNone
                Next i
                .Item(0, 7).Value = "操作用"
                For i = 10 To 16
                    FGridMS(0, i) = New BorderBottomNone
                Next i
                .Item(0, 13).Value = "計測用"
            Else
                .Item(0, 0).Value = My.Resources.str539
                For i = 1 To 5
                    FGridMS(0, i) = New BorderBottomNone
                Next i
                .Item(0, 3).Value = My.Resources.str540
                For i = 6 To 9
                    FGridMS(0, i) = New BorderBottomNone
                Next i
                .Item(0, 7).Value = My.Resources.str541
                For i = 10 To 16
                    FGridMS(0, i) = New BorderBottomNone
                Next i
                .Item(0, 13).Value = My.Resources.str542
            End If

            For j = 0 To 1
                For i = 1 To 5
                    .Item(j, i).Style.BackColor = KOYUU_COL
                Next i
                For i = 6 To 9
                    .Item(j, i).Style.BackColor = SOUSA_COL
                Next i
                ' Colouring the last group through RowCount - 1 reaches row 17, which is one row
                ' past the last named row.
                For i = 10 To .RowCount - 1
                    .Item(j, i).Style.BackColor = KEISOKU_COL
                Next i
            Next j
            If Langage = True Then
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = "第" + CStr(i - 1) + "軸"
                Next i
                .Item(1, 0).Value = "軸"
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "制御方法"
                .Item(1, 4).Value = "1ﾊﾟﾙｽ移動量"
                .Item(1, 5).Value = "単位"
                .Item(1, 6).Value = "駆動速度1(SFR)"
                .Item(1, 7).Value = "駆動速度2(SFR)"
                .Item(1, 8).Value = "駆動速度3(SFR)"
                .Item(1, 9).Value = "駆動速度4(SFR)"
                .Item(1, 10).Value = "最小速度"
                .Item(1, 11).Value = "最大速度"
                .Item(1, 12).Value = "加速時間"
                .Item(1, 13).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 14).Value = "移動距離"
                .Item(1, 15).Value = "順番"
                .Item(1, 16).Value = "移動後の復帰"
            Else
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = My.Resources.str560 + CStr(i - 1)
                Next i
                .Item(1, 0).Value = My.Resources.str543
                .Item(1, 1).Value = My.Resources.str544
                .Item(1, 2).Value = My.Resources.str545
                ' str563 names the control-method row. str546 and str547 move down to rows 4 and
                ' 5, and from row 6 onward the resources match FGrid102 row for row.
                .Item(1, 3).Value = My.Resources.str563
                .Item(1, 4).Value = My.Resources.str546
                .Item(1, 5).Value = My.Resources.str547
                .Item(1, 6).Value = My.Resources.str549
                .Item(1, 7).Value = My.Resources.str550
                .Item(1, 8).Value = My.Resources.str551
                .Item(1, 9).Value = My.Resources.str552
                .Item(1, 10).Value = My.Resources.str553
                .Item(1, 11).Value = My.Resources.str554
                .Item(1, 12).Value = My.Resources.str555
                .Item(1, 13).Value = My.Resources.str556
                .Item(1, 14).Value = My.Resources.str557
                .Item(1, 15).Value = My.Resources.str558
                .Item(1, 16).Value = My.Resources.str559
            End If
            ' The header row and the two label columns are locked as in the other grids, which
            ' leaves only the axis value cells editable.
            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True '．Columns(0)は＃をなくす
            .Columns(1).ReadOnly = True    '．Columns(1)は軸をなくす
        End With
    End Sub
End Class
