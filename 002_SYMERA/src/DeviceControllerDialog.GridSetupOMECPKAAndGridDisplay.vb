' Builds and fills the per-axis parameter grids for pulse motor controllers in the settings
' dialog. ReadyFGridOMEC and ReadyFGridPKA hide the other controller grids, then size and label
' their own grid: row 0 is the header, columns 0 and 1 hold fixed labels, and each column from 2
' onward is one axis. DispFGrid picks a display routine by d_GridType. Each display routine copies
' the shared per-axis arrays into the grid, taking column i from array index i − 1. It then calls
' RedAtNotUse and then SetNotUseProperty, in that order, to color and lock cells.
Option Strict Off
Option Explicit On

Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form
	'===============================================================================
	'	モジュール名	: DeviceControllerDialog
	'
	'	機能			: パラメータ設定ダイアログ
	'	備考			: 
	'===============================================================================

#Region "パルスモータコントローラ専用グリッドの設定を行うファンクション"
	''-------------------------------------------------------------------------------
	''	機能		: OMECコントローラ専用GRIDの設定
	''	返り値		: なし
	''	機能説明	: TYPE=50,51のときは2軸、それ以外は4軸のグリッドにする
	''	備考		: 
	''	履歴		: 
	''-------------------------------------------------------------------------------
    Private Sub ReadyFGridOMEC()
        Dim i As Short
        Dim j As Short

        ' Hides every other controller grid and shows only FGridOMEC in the dialog.
        FGridMINI.Visible = False
        FGridCSG.Visible = False
        FGrid102.Visible = False
        FGrid2XX.Visible = False
        FGridMS.Visible = False
        FGridOMEC.Visible = True

        With FGridOMEC

            '初期化
            For i = 0 To .RowCount - 1
                For j = 0 To .ColumnCount - 1
                    .Item(j, i).Value = ""
                Next j
            Next i

            .Location = New Point(3, 3)
            .Size = New Size(379, 345)

            'タイプが50,51のときとそれ以外で分ける
            If MarkType = 50 Or MarkType = 51 Then
                .ColumnCount = 4

            Else
                .ColumnCount = 6
                ' Grid and form both grow by the same 210 pixels, and the side frames move into
                ' the added space at x = 385.
                .Size = New Size(.Size.Width + 210, 330)
                Me.Size = New Size(Me.Size.Width + 210, 520)
                Me.FrameMSHosei.Location = New Point(385, Me.FrameIOMode.Location.Y)
                Me.FrameInterval.Location = New Point(385, Me.FrameAnsMode.Location.Y)
                ' The buttons take their X from FrameInterval, which was moved just above, so that
                ' frame must be placed before the buttons. Cancel sits 90 pixels to the right of
                ' OK.
                Me.OKButton.Location = New Point((Me.FrameInterval.Location.X), (Me.FrameGraphic.Location.Y + 7))
                Me.CancelButton_Renamed.Location = New Point((Me.OKButton.Location.X + 90), (Me.FrameGraphic.Location.Y + 7))
            End If

            ' Row 0 is the header and rows 1 to 13 get labels; row 14 gets no label.
            .RowCount = 15
            .Columns(0).Width = 50
            .Columns(1).Width = 110
            For j = 2 To .ColumnCount - 1
                .Columns(j).Width = 100
            Next j

            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20
            Next i

            .RowHeadersVisible = False
            .ColumnHeadersVisible = False

            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False

            ' Column 0 of rows 1–13 is split into three groups. Each row in a group gets a
            ' BorderBottomNone cell, and the group name goes in one middle row: row 2 for rows
            ' 1–4, row 6 for rows 5–8, row 11 for rows 9–13. When Langage is True the labels are
            ' fixed Japanese text, otherwise they come from My.Resources.
            If Langage = True Then
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"

                For i = 1 To 4
                    FGridOMEC.Item(0, i) = New BorderBottomNone
                Next i
                .Item(0, 2).Value = "固有"
                For i = 5 To 8
                    FGridOMEC.Item(0, i) = New BorderBottomNone
                Next i
                .Item(0, 6).Value = "操作用"
                For i = 9 To 13
                    FGridOMEC.Item(0, i) = New BorderBottomNone
                Next i
                .Item(0, 11).Value = "計測用"

            Else
                .Item(0, 0).Value = My.Resources.str539

                For i = 1 To 4
                    FGridOMEC.Item(0, i) = New BorderBottomNone
                Next i
                .Item(0, 2).Value = My.Resources.str540
                For i = 5 To 8
                    FGridOMEC.Item(0, i) = New BorderBottomNone
                Next i
                .Item(0, 6).Value = My.Resources.str541
                For i = 9 To 13
                    FGridOMEC.Item(0, i) = New BorderBottomNone
                Next i
                .Item(0, 11).Value = My.Resources.str542
            End If

            'BackColorの設定
            For i = 0 To 1
                For j = 1 To 4
                    .Item(i, j).Style.BackColor = KOYUU_COL
                Next j

                For j = 5 To 8
                    .Item(i, j).Style.BackColor = SOUSA_COL
                Next j

                For j = 9 To 13
                    .Item(i, j).Style.BackColor = KEISOKU_COL
                Next j
            Next i

            If Langage = True Then
                ' Header cell of axis column j reads axis number j − 1, so column 2 is axis 1 and,
                ' with six columns, column 5 is axis 4.
                For j = 2 To .ColumnCount - 1
                    .Item(j, 0).Value = "第" & j - 1 & "軸"
                Next j
                .Item(1, 0).Value = "軸"

                ' Row order is the contract with the display routine: 1 use flag, 2 name, 3 pulse
                ' amount, 4 unit, 5–8 drive speeds, 9 speed, 10 pitch, 11 distance, 12 order, 13
                ' return after move.
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "1ﾊﾟﾙｽ移動量"
                .Item(1, 4).Value = "単位"

                .Item(1, 5).Value = "駆動速度1"
                .Item(1, 6).Value = "駆動速度2"
                .Item(1, 7).Value = "駆動速度3"
                .Item(1, 8).Value = "駆動速度4"
                .Item(1, 9).Value = "速度"
                .Item(1, 10).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 11).Value = "移動距離"
                .Item(1, 12).Value = "順番"
                .Item(1, 13).Value = "移動後の復帰"
            Else
                For j = 2 To .ColumnCount - 1
                    .Item(j, 0).Value = My.Resources.str560 & j - 1
                Next j
                .Item(1, 0).Value = My.Resources.str543

                .Item(1, 1).Value = My.Resources.str544
                .Item(1, 2).Value = My.Resources.str545
                .Item(1, 3).Value = My.Resources.str546
                .Item(1, 4).Value = My.Resources.str547

                .Item(1, 5).Value = My.Resources.str549
                .Item(1, 6).Value = My.Resources.str550
                .Item(1, 7).Value = My.Resources.str551
                .Item(1, 8).Value = My.Resources.str552
                .Item(1, 9).Value = "Speed"
                .Item(1, 10).Value = My.Resources.str556
                .Item(1, 11).Value = My.Resources.str557
                .Item(1, 12).Value = My.Resources.str558
                .Item(1, 13).Value = My.Resources.str559
            End If
            ' Locks the header row and both label columns. The per-axis locks come later from
            ' RedAtNotUse and SetNotUseProperty.
            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
        End With
    End Sub

    ''-------------------------------------------------------------------------------
    ''	機能		: PKAコントローラ専用GRIDの設定
    ''	返り値		: なし
    ''	機能説明	: PKAコントローラ用のGRIDを表示する
    ''	備考		: 
    ''	履歴		: 
    ''-------------------------------------------------------------------------------
    Private Sub ReadyFGridPKA()
        Dim i As Short
        Dim j As Short

        FGridMINI.Visible = False
        FGridCSG.Visible = False
        FGrid102.Visible = False
        FGrid2XX.Visible = False
        FGridMS.Visible = False
        FGridOMEC.Visible = False
        ' Hides every other controller grid, including the OMEC grid, and shows only FGridPKA.
        FGridPKA.Visible = True

        With FGridPKA
            '初期化
            For i = 0 To .RowCount - 1
                For j = 0 To .ColumnCount - 1
                    .Item(j, i).Value = ""
                Next j
            Next i

            .Location = New Point(3, 3)
            .Size = New Size(379, 345)
            ' The PKA grid always has two axis columns and 10 rows and never resizes the form. It
            ' has no drive speed rows, so it uses two row groups instead of three.
            .ColumnCount = 4
            .RowCount = 10
            .Columns(0).Width = 50
            .Columns(1).Width = 110
            For j = 2 To .ColumnCount - 1
                .Columns(j).Width = 100
            Next j

            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20
            Next i

            .RowHeadersVisible = False
            .ColumnHeadersVisible = False

            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False

            ' Group names sit at row 2 (rows 1–4) and row 6 (rows 5–8). Row 6 reuses the text that
            ' the OMEC grid shows at row 11.
            If Langage = True Then
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"

                For i = 1 To 4
                    FGridPKA.Item(0, i) = New BorderBottomNone
                Next i
                .Item(0, 2).Value = "固有"
                For i = 5 To 8
                    FGridPKA.Item(0, i) = New BorderBottomNone
                Next i
                .Item(0, 6).Value = "計測用"

            Else
                .Item(0, 0).Value = My.Resources.str539

                For i = 1 To 4
                    FGridPKA.Item(0, i) = New BorderBottomNone
                Next i
                .Item(0, 2).Value = My.Resources.str540
                For i = 5 To 8
                    FGridPKA.Item(0, i) = New BorderBottomNone
                Next i
                .Item(0, 6).Value = My.Resources.str542
            End If

            'BackColorの設定
            For i = 0 To 1
                For j = 1 To 4
                    .Item(i, j).Style.BackColor = KOYUU_COL
                Next j
                ' The end of this loop follows RowCount, so rows 5 to 9 get KEISOKU_COL, one row
                ' past the last labelled row 8.
                For j = 5 To .RowCount - 1
                    .Item(i, j).Style.BackColor = KEISOKU_COL
                Next j
            Next i

            If Langage = True Then
                For j = 2 To .ColumnCount - 1
                    .Item(j, 0).Value = "第" & j - 1 & "軸"
                Next j
                .Item(1, 0).Value = "軸"

                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "1ﾊﾟﾙｽ移動量"
                .Item(1, 4).Value = "単位"
                ' Rows 5–8 carry the labels that sit at rows 10–13 in the OMEC grid.
                .Item(1, 5).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 6).Value = "移動距離"
                .Item(1, 7).Value = "順番"
                .Item(1, 8).Value = "移動後の復帰"
            Else
                For j = 2 To .ColumnCount - 1
                    .Item(j, 0).Value = My.Resources.str560 & j - 1
                Next j
                .Item(1, 0).Value = My.Resources.str543

                .Item(1, 1).Value = My.Resources.str544
                .Item(1, 2).Value = My.Resources.str545
                .Item(1, 3).Value = My.Resources.str546
                .Item(1, 4).Value = My.Resources.str547

                .Item(1, 5).Value = My.Resources.str556
                .Item(1, 6).Value = My.Resources.str557
                .Item(1, 7).Value = My.Resources.str558
                .Item(1, 8).Value = My.Resources.str559
            End If
            ' Same locks as the OMEC grid: header row and label columns.
            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
        End With
    End Sub
#End Region

#Region "パルスモータコントローラ設定の実行を行う関数"
    ''-------------------------------------------------------------------------------
    ''	機能		: パルスモータコントローラのパラメータ設定
    ''	返り値		: なし
    ''	機能説明	: 
    ''	備考		: 
    ''	引数		: 
    ''	履歴		: 
    ''-------------------------------------------------------------------------------
    Private Sub DispFGrid()
        ' Maps d_GridType to a display routine: 1 MINI, 2 and 6 CSG, 3 the 102 grid, 4 and 7 2XX,
        ' 5 MS, 8 OMEC, 9 PKA. Any other value matches no case and leaves every grid unchanged.
        Select Case d_GridType
            Case 1
                DispFGridMINI()
            Case 2, 6
                DispFGridCSG()
            Case 3
                DispFGrid102()
            Case 4, 7
                DispFGrid2XX()
            Case 5
                DispFGridMS()
            Case 8
                DispFGridOMEC()
            Case 9
                DispFGridPKA()
        End Select
    End Sub
#End Region

#Region "NOTUSE軸の処理を行う関数"
    ''-------------------------------------------------------------------------------
    ''	機能		: 「Not Use」列のセルは編集できないようにする
    ''	返り値		: なし
    ''	機能説明	: 
    ''	備考		: 
    ''	履歴		: 
    ''-------------------------------------------------------------------------------
    Private Sub RedAtNotUse(ByRef Grid As DataGridView)
        Dim i As Short
        Dim j As Short

        With Grid
            '「Not Use」列のセルは編集できないようにする(文字を赤色にする)
            For j = 2 To .ColumnCount - 1
                If .Item(j, 1).Value = "使用しない" Or .Item(j, 1).Value = My.Resources.str565 Then
                    For i = 1 To .RowCount - 1
                        ' OLE colors keep red in the low byte, so &HFF is pure red and &H0 is
                        ' black. Every row of an unused axis from 1 down turns red.
                        .Item(j, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                    Next i
                    ' Locks the whole column, then sets the row 1 cell back to editable, so the
                    ' use flag is the one cell of an unused axis left open.
                    .Columns(j).ReadOnly = True
                    Grid.Item(j, 1).ReadOnly = False
                Else
                    ' A used axis gets black text and an editable column. This also undoes red and
                    ' locks left by an earlier call.
                    For i = 1 To .RowCount - 1
                        .Item(j, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                    Next i
                    .Columns(j).ReadOnly = False
                End If
            Next j
        End With
    End Sub

    ''-------------------------------------------------------------------------------
    ''	機能		: GRIDの各セルの編集可否のセット
    ''	返り値		: なし
    ''	機能説明	: RedAtNotUse()の後に呼ばれる
    ''	備考		: 
    ''	引数		: 
    ''	履歴		: 
    ''-------------------------------------------------------------------------------
    Private Sub SetNotUseProperty(ByRef Grid As DataGridView)
        Dim j As Integer
        Dim i As Integer

        With Grid
            '背景が灰色のセルは編集不可、文字が黒のセルは編集可とする
            For i = 1 To .RowCount - 1
                For j = 2 To .ColumnCount - 1
                    If .Item(j, i).Style.BackColor = Color.LightGray Then
                        .Item(j, i).ReadOnly = True
                    ElseIf .Item(j, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0) Then
                        .Item(j, i).ReadOnly = False
                    End If
                Next j
            Next i
        End With
    End Sub
#End Region

#Region "MINIコントローラ専用GRIDのデータをグリッドに表示する"
    ''-------------------------------------------------------------------------------
    ''	機能		: MINIコントローラ専用GRIDのデータをグリッドに表示する
    ''	返り値		: なし
    ''	機能説明	:
    ''	備考		:
    ''	履歴		:
    ''-------------------------------------------------------------------------------
    Private Sub DispFGridMINI()
        Dim i As Short
        Dim j As Short

        With FGridMINI
            ' Column i shows axis j = i − 1, so column 2 holds index 1. The arrays must reach
            ' index ColumnCount − 2.
            For i = 2 To .ColumnCount - 1
                j = i - 1
                ' Writes the same use and not-use texts that RedAtNotUse tests for, so both
                ' routines must agree on these strings.
                If Use(j) = True Then
                    If Langage = True Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = My.Resources.str564
                    End If
                Else
                    If Langage = True Then
                        .Item(i, 1).Value = "使用しない"
                    Else
                        .Item(i, 1).Value = My.Resources.str565
                    End If
                End If
                ' MINI row layout: 2 name, 3 pulse rate, 4 unit, 5–8 Speed1 to Speed4, 9 MinSpeed,
                ' 10 Pitch, 11 Dist, 12 Turn, 13 SetPos shown as a yes or no text.
                .Item(i, 2).Value = AxisName(j)
                .Item(i, 3).Value = PulseRate(j)
                .Item(i, 4).Value = unit(j)
                .Item(i, 5).Value = Speed1(j)
                .Item(i, 6).Value = Speed2(j)
                .Item(i, 7).Value = Speed3(j)
                .Item(i, 8).Value = Speed4(j)
                .Item(i, 9).Value = MinSpeed(j)
                .Item(i, 10).Value = Pitch(j)
                .Item(i, 11).Value = Dist(j)
                .Item(i, 12).Value = Turn(j)
                If Langage = True Then
                    If SetPos(j) = True Then
                        .Item(i, 13).Value = "する"
                    Else
                        .Item(i, 13).Value = "しない"
                    End If
                Else
                    If SetPos(j) = True Then
                        .Item(i, 13).Value = My.Resources.str568
                    Else
                        .Item(i, 13).Value = My.Resources.str569
                    End If
                End If
                ' Row 3 is gray in every axis column whatever the unit, so SetNotUseProperty
                ' always locks it.
                .Item(i, 3).Style.BackColor = Color.LightGray   'Pulse: ReadOnly
            Next i
        End With

        'エフェクト
        RedAtNotUse(FGridMINI)
        SetNotUseProperty(FGridMINI)

        ' Puts the current cell on column 2, row 2, which is the name of axis 1.
        FGridMINI.CurrentCell = FGridMINI.Item(2, 2)
    End Sub
#End Region

#Region "CSGコントローラ専用GRIDのデータをグリッドに表示する"
    ''-------------------------------------------------------------------------------
    ''	機能		: CSGコントローラ専用GRIDのデータをグリッドに表示する
    ''	返り値		: なし
    ''	機能説明	:
    ''	備考		:
    ''	履歴		:
    ''-------------------------------------------------------------------------------
    Private Sub DispFGridCSG()
        Dim j As Short
        Dim i As Short

        'CSG:2～4軸のレンジ,速度を1軸に合わせる
        For j = 2 To 4
            If Range(j) <> Range(1) Then
                Range(j) = Range(1)
            End If
            If Speed1(j) <> Speed1(1) Then
                Speed1(j) = Speed1(1)
            End If
            If Speed2(j) <> Speed2(1) Then
                Speed2(j) = Speed2(1)
            End If
            If Speed3(j) <> Speed3(1) Then
                Speed3(j) = Speed3(1)
            End If
            If Speed4(j) <> Speed4(1) Then
                Speed4(j) = Speed4(1)
            End If
        Next j

        'グリッドに値を表示
        With FGridCSG
            ' CSG row layout: 5 direction, 6–9 speeds, 10 MinSpeed, 11 MaxSpeed, 12 RateSpeed, 13
            ' Range, 14 Pitch, 15 Dist, 16 Turn, 17 SetPos. RevOrigin True shows the first
            ' direction text.
            For i = 2 To .ColumnCount - 1
                j = i - 1
                If Use(j) = True Then
                    If Langage = True Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = My.Resources.str564
                    End If
                Else
                    If Langage = True Then
                        .Item(i, 1).Value = "使用しない"
                    Else
                        .Item(i, 1).Value = My.Resources.str565
                    End If
                End If
                .Item(i, 2).Value = AxisName(j)
                .Item(i, 3).Value = PulseRate(j)
                .Item(i, 4).Value = unit(j)
                If Langage = True Then
                    If RevOrigin(j) = True Then
                        .Item(i, 5).Value = "正転"
                    Else
                        .Item(i, 5).Value = "反転"
                    End If
                Else
                    If RevOrigin(j) = True Then
                        .Item(i, 5).Value = My.Resources.str566
                    Else
                        .Item(i, 5).Value = My.Resources.str567
                    End If

                End If
                .Item(i, 6).Value = Speed1(j)
                .Item(i, 7).Value = Speed2(j)
                .Item(i, 8).Value = Speed3(j)
                .Item(i, 9).Value = Speed4(j)
                .Item(i, 10).Value = MinSpeed(j)
                .Item(i, 11).Value = MaxSpeed(j)
                .Item(i, 12).Value = RateSpeed(j)
                .Item(i, 13).Value = Range(j)
                .Item(i, 14).Value = Pitch(j)
                .Item(i, 15).Value = Dist(j)
                .Item(i, 16).Value = Turn(j)
                If Langage = True Then
                    If SetPos(j) = True Then
                        .Item(i, 17).Value = "する"
                    Else
                        .Item(i, 17).Value = "しない"
                    End If
                Else
                    If SetPos(j) = True Then
                        .Item(i, 17).Value = My.Resources.str568
                    Else
                        .Item(i, 17).Value = My.Resources.str569
                    End If
                End If
                'パルス,クローズ指定のときパルスをReadOnly
                If unit(j) = "パルス" Or unit(j) = My.Resources.str194 Then
                    .Item(i, 3).Style.BackColor = Color.LightGray
                Else
                    .Item(i, 3).Style.BackColor = Color.White
                End If
            Next i
        End With

        'エフェクト
        RedAtNotUse(FGridCSG)
        SetNotUseProperty(FGridCSG)

        'CSG:分割数,レンジの設定 Editの有無
        With FGridCSG
            ' Tests the use flags of columns 2 and 3, which are axes 1 and 2. If either is used,
            ' the Range row 13 and speed rows 6–9 turn black in every axis column, including red
            ' columns of unused axes. This runs after SetNotUseProperty, so only the text color
            ' changes and those columns stay locked.
            If Langage = True Then
                If .Item(2, 1).Value = "使用する" Or .Item(3, 1).Value = "使用する" Then
                    For i = 2 To .ColumnCount - 1
                        .Item(i, 13).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        For j = 6 To 9
                            .Item(i, j).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        Next j
                    Next i
                End If
            Else
                If .Item(2, 1).Value = My.Resources.str564 Or .Item(3, 1).Value = My.Resources.str564 Then
                    For i = 2 To .ColumnCount - 1
                        .Item(i, 13).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        For j = 6 To 9
                            .Item(i, j).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        Next j
                    Next i
                End If
            End If
        End With

        ' Current cell goes to the name of axis 1, as in the other grids.
        FGridCSG.CurrentCell = FGridCSG.Item(2, 2)
    End Sub
#End Region

#Region "102コントローラ専用GRIDのデータをグリッドに表示する"
    ''-------------------------------------------------------------------------------
    ''	機能		: 102コントローラ専用GRIDのデータをグリッドに表示する
    ''	返り値		: なし
    ''	機能説明	:
    ''	備考		:
    ''	履歴		:
    ''-------------------------------------------------------------------------------
    Private Sub DispFGrid102()
        Dim i As Short
        Dim j As Short

        ' Same per-axis layout as the CSG grid without the Range row, so Pitch, Dist, Turn and
        ' SetPos sit one row higher at 13–16. No axis values are forced to match axis 1 here.
        With FGrid102
            For i = 2 To .ColumnCount - 1
                j = i - 1
                If Use(j) = True Then
                    If Langage = True Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = My.Resources.str564
                    End If
                Else
                    If Langage = True Then
                        .Item(i, 1).Value = "使用しない"
                    Else
                        .Item(i, 1).Value = My.Resources.str565
                    End If
                End If
                .Item(i, 2).Value = AxisName(j)
                .Item(i, 3).Value = PulseRate(j)
                .Item(i, 4).Value = unit(j)
                If Langage = True Then
                    If RevOrigin(j) = True Then
                        .Item(i, 5).Value = "正転"
                    Else
                        .Item(i, 5).Value = "反転"
                    End If
                Else
                    If RevOrigin(j) = True Then
                        .Item(i, 5).Value = My.Resources.str566
                    Else
                        .Item(i, 5).Value = My.Resources.str567
                    End If

                End If
                .Item(i, 6).Value = Speed1(j)
                .Item(i, 7).Value = Speed2(j)
                .Item(i, 8).Value = Speed3(j)
                .Item(i, 9).Value = Speed4(j)
                .Item(i, 10).Value = MinSpeed(j)
                .Item(i, 11).Value = MaxSpeed(j)
                .Item(i, 12).Value = RateSpeed(j)
                .Item(i, 13).Value = Pitch(j)
                .Item(i, 14).Value = Dist(j)
                .Item(i, 15).Value = Turn(j)
                If Langage = True Then
                    If SetPos(j) = True Then
                        .Item(i, 16).Value = "する"
                    Else
                        .Item(i, 16).Value = "しない"
                    End If
                Else
                    If SetPos(j) = True Then
                        .Item(i, 16).Value = My.Resources.str568
                    Else
                        .Item(i, 16).Value = My.Resources.str569
                    End If
                End If
                'パルス,クローズ指定のときパルスをReadOnly
                If unit(j) = "パルス" Or unit(j) = My.Resources.str194 Then
                    .Item(i, 3).Style.BackColor = Color.LightGray
                Else
                    .Item(i, 3).Style.BackColor = Color.White
                End If
            Next i
        End With

        'エフェクト
        RedAtNotUse(FGrid102)
        SetNotUseProperty(FGrid102)

        ' Focus goes to the name cell of axis 1.
        FGrid102.CurrentCell = FGrid102.Item(2, 2)
    End Sub
#End Region

End Class
