Option Strict Off
Option Explicit On

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    'グローバル変数

#Region "        DispFGrid2XX"

    ''' <summary>
    ''' Fills the 2XX grid, one column per axis, and greys the cells that cannot be edited. Rows: 1
    ''' Exist, 2 AxisName, 3 PlsRate, 4 Unit, 5 to 11 speeds, 12 Pitch, 13 Dist, 14 Turn, 15 SetPos.
    ''' </summary>
    Private Sub DispFGrid2XX()
        ' i walks the grid's columns, not its rows: the DataGridView indexer used below takes the
        ' column first and the row second, so .Item(i, 5) is row 5 of column i.
        Dim i As Short
        Dim AxisNum As Short
        With FGrid2XX
            ' Columns 0 and 1 are not axes, so column 2 holds axis 1.
            For i = 2 To .ColumnCount - 1
                ' The axis arrays are read from index 1. Column 2 gives axis 1 and column 5 gives
                ' axis 4, so the loop reads ColumnCount - 2 axes.
                AxisNum = i - 1
                ' When Langage is True, the Japanese literals are written. Otherwise the resource
                ' strings are used. The edit and check code compares against both forms.
                If Langage = True Then
                    'Exist
                    If Exist(AxisNum) = True Then
                        ' The Exist text written here is what the ReadyInput routines compare
                        ' against to preselect the combo. A cell holding this exact literal
                        ' selects index 0, and any other text selects index 1.
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                    'AxisName
                    .Item(i, 2).Value = AxisName(AxisNum)
                    'PlsRate
                    .Item(i, 3).Value = PulseRate(AxisNum)
                    '単位
                    .Item(i, 4).Value = Unit(AxisNum)
                    ' MarkType 1 and every other type fill the same cells in the same order. A
                    ' layout change for one type goes in its own branch.
                    Select Case MarkType
                        ' Case = 1 is the short form of Case Is = 1. Only MarkType 1 takes this
                        ' branch; every other value, including 0, takes Case Else.
                        Case = 1            'MarkType:1-103M
                            ' Rows 5 to 11 hold, in order, Speed1 to Speed4, MinSpeed, MaxSpeed
                            ' and RateSpeed. The numbers go in as they are, and the grid shows
                            ' them with its own formatting.
                            .Item(i, 5).Value = Speed1(AxisNum)
                            .Item(i, 6).Value = Speed2(AxisNum)
                            .Item(i, 7).Value = Speed3(AxisNum)
                            .Item(i, 8).Value = Speed4(AxisNum)
                            .Item(i, 9).Value = MinSpeed(AxisNum)
                            .Item(i, 10).Value = MaxSpeed(AxisNum)
                            .Item(i, 11).Value = RateSpeed(AxisNum)
                            .Item(i, 12).Value = Pitch(AxisNum)
                            .Item(i, 13).Value = Dist(AxisNum)
                            .Item(i, 14).Value = Turn(AxisNum)
                            ' SetPos is stored as a Boolean but shown as text. The SetPos combo
                            ' later maps the first text back to index 0, so both texts must stay
                            ' as written here.
                            If SetPos(AxisNum) = True Then
                                .Item(i, 15).Value = "する"
                            Else
                                .Item(i, 15).Value = "しない"
                            End If
                        Case Else
                            .Item(i, 5).Value = Speed1(AxisNum)
                            .Item(i, 6).Value = Speed2(AxisNum)
                            .Item(i, 7).Value = Speed3(AxisNum)
                            .Item(i, 8).Value = Speed4(AxisNum)
                            .Item(i, 9).Value = MinSpeed(AxisNum)
                            .Item(i, 10).Value = MaxSpeed(AxisNum)
                            .Item(i, 11).Value = RateSpeed(AxisNum)
                            .Item(i, 12).Value = Pitch(AxisNum)
                            .Item(i, 13).Value = Dist(AxisNum)
                            .Item(i, 14).Value = Turn(AxisNum)
                            If SetPos(AxisNum) = True Then
                                .Item(i, 15).Value = "する"
                            Else
                                .Item(i, 15).Value = "しない"
                            End If
                    End Select
                Else
                    'Exist
                    If Exist(AxisNum) = True Then
                        ' str564 and str565 are the resource pair for the Exist choices. In this
                        ' branch they replace the Japanese literals, and the combo code adds them
                        ' in the same order, in use first.
                        .Item(i, 1).Value = My.Resources.str564
                    Else
                        .Item(i, 1).Value = My.Resources.str565
                    End If
                    'AxisName
                    .Item(i, 2).Value = AxisName(AxisNum)
                    'PlsRate
                    .Item(i, 3).Value = PulseRate(AxisNum)
                    '単位
                    .Item(i, 4).Value = Unit(AxisNum)
                    ' Row numbers are the same as in the Japanese branch, so code that reads cells
                    ' back by row does not depend on Langage.
                    Select Case MarkType
                        Case = 1            'MarkType:1-103M
                            .Item(i, 5).Value = Speed1(AxisNum)
                            .Item(i, 6).Value = Speed2(AxisNum)
                            .Item(i, 7).Value = Speed3(AxisNum)
                            .Item(i, 8).Value = Speed4(AxisNum)
                            .Item(i, 9).Value = MinSpeed(AxisNum)
                            .Item(i, 10).Value = MaxSpeed(AxisNum)
                            .Item(i, 11).Value = RateSpeed(AxisNum)
                            .Item(i, 12).Value = Pitch(AxisNum)
                            .Item(i, 13).Value = Dist(AxisNum)
                            .Item(i, 14).Value = Turn(AxisNum)
                            If SetPos(AxisNum) = True Then
                                ' str568 and str569 are the SetPos resource pair, the first for
                                ' set and the second for not set, matching the combo order of the
                                ' SetPos row.
                                .Item(i, 15).Value = My.Resources.str568
                            Else
                                .Item(i, 15).Value = My.Resources.str569
                            End If
                        Case Else
                            .Item(i, 5).Value = Speed1(AxisNum)
                            .Item(i, 6).Value = Speed2(AxisNum)
                            .Item(i, 7).Value = Speed3(AxisNum)
                            .Item(i, 8).Value = Speed4(AxisNum)
                            .Item(i, 9).Value = MinSpeed(AxisNum)
                            .Item(i, 10).Value = MaxSpeed(AxisNum)
                            .Item(i, 11).Value = RateSpeed(AxisNum)
                            .Item(i, 12).Value = Pitch(AxisNum)
                            .Item(i, 13).Value = Dist(AxisNum)
                            .Item(i, 14).Value = Turn(AxisNum)
                            If SetPos(AxisNum) = True Then
                                .Item(i, 15).Value = My.Resources.str568
                            Else
                                .Item(i, 15).Value = My.Resources.str569
                            End If
                    End Select
                End If
                '"PlsRate", "",単位がＰａｌｓｅ
                If Check_Bio_Dev(MarkType) = True Then
                    ' On Bio models, rows 3 (PlsRate) and 9 (MinSpeed) are grey for every axis
                    ' whatever the unit. This path sets no white on either row, so the unit test
                    ' below does not apply to these models.
                    .Item(i, 3).Style.BackColor = Color.LightGray
                    .Item(i, 9).Style.BackColor = Color.LightGray
                Else
                    ' Unit may hold the Japanese text or the resource text, so both are checked. A
                    ' pulse unit makes the pulse rate not editable.
                    If Unit(AxisNum) = "パルス" Or Unit(AxisNum) = My.Resources.str194 Then
                        ' Example: Unit(2) is パルス, so column 3, row 3 turns LightGray. If Unit(2)
                        ' later holds μｍ and the grid is filled again, the Else branch makes it
                        ' white.
                        .Item(i, 3).Style.BackColor = Color.LightGray
                    Else
                        ' White is set on purpose, so a cell greyed on an earlier fill is shown as
                        ' editable again once the unit is no longer pulse.
                        .Item(i, 3).Style.BackColor = Color.White
                    End If
                End If
            Next i
        End With
        '使用していないグリッドを赤色にする。
        RedAtNotUse(FGrid2XX)
        'Notuse,Zclamp,低圧用はグリッドのPropertyを制御する.
        SetNotUseProperty(FGrid2XX)
        ' Sets the first axis's AxisName as the current cell once the grid is filled.
        FGrid2XX.CurrentCell = FGrid2XX(2, 2)
    End Sub

#End Region

#Region "        DispFGridMS"

    ''' <summary>
    ''' Fills the MS grid. An LsLev row (3) is placed after AxisName, so every later row sits one
    ''' lower than in the 2XX grid.
    ''' </summary>
    Private Sub DispFGridMS()
        ' j is used only by the dither loop below, which walks the speed rows of one column.
        Dim i, j As Short
        Dim AxisNum As Short
        '現在のマークタイプによってセットする項目を変える
        With FGridMS
            ' The MS grid also starts axes at column 2, with the same column-to-axis rule as the
            ' 2XX grid.
            For i = 2 To .ColumnCount - 1
                AxisNum = i - 1
                ' Row 3 here is LsLev, so PlsRate moves to row 4, Unit to row 5, the speeds to
                ' rows 6 to 12, and SetPos to row 16.
                If Langage = True Then
                    'Exist
                    If Exist(AxisNum) = True Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                    'AxisName
                    .Item(i, 2).Value = AxisName(AxisNum)
                    'LsLev
                    If LsLev(AxisNum) = True Then
                        ' LsLev is shown as Open or Close in both language branches. These two
                        ' literals are not taken from resources.
                        .Item(i, 3).Value = "Open"
                    Else
                        .Item(i, 3).Value = "Close"
                    End If
                    'PlsRate
                    .Item(i, 4).Value = PulseRate(AxisNum)
                    '単位
                    .Item(i, 5).Value = Unit(AxisNum)
                    ' The two MarkType branches write the same rows. A layout for MarkType 1 alone
                    ' belongs in the first branch.
                    Select Case MarkType
                        Case = 1            'MarkType:1-103M
                            .Item(i, 6).Value = Speed1(AxisNum)
                            .Item(i, 7).Value = Speed2(AxisNum)
                            .Item(i, 8).Value = Speed3(AxisNum)
                            .Item(i, 9).Value = Speed4(AxisNum)
                            .Item(i, 10).Value = MinSpeed(AxisNum)
                            .Item(i, 11).Value = MaxSpeed(AxisNum)
                            .Item(i, 12).Value = RateSpeed(AxisNum)
                            .Item(i, 13).Value = Pitch(AxisNum)
                            .Item(i, 14).Value = Dist(AxisNum)
                            .Item(i, 15).Value = Turn(AxisNum)
                            If SetPos(AxisNum) = True Then
                                .Item(i, 16).Value = "する"
                            Else
                                .Item(i, 16).Value = "しない"
                            End If
                        Case Else
                            .Item(i, 6).Value = Speed1(AxisNum)
                            .Item(i, 7).Value = Speed2(AxisNum)
                            .Item(i, 8).Value = Speed3(AxisNum)
                            .Item(i, 9).Value = Speed4(AxisNum)
                            .Item(i, 10).Value = MinSpeed(AxisNum)
                            .Item(i, 11).Value = MaxSpeed(AxisNum)
                            .Item(i, 12).Value = RateSpeed(AxisNum)
                            .Item(i, 13).Value = Pitch(AxisNum)
                            .Item(i, 14).Value = Dist(AxisNum)
                            .Item(i, 15).Value = Turn(AxisNum)
                            If SetPos(AxisNum) = True Then
                                .Item(i, 16).Value = "する"
                            Else
                                .Item(i, 16).Value = "しない"
                            End If
                    End Select
                Else
                    'Exist
                    If Exist(AxisNum) = True Then
                        .Item(i, 1).Value = My.Resources.str564
                    Else
                        .Item(i, 1).Value = My.Resources.str565
                    End If
                    'AxisName
                    .Item(i, 2).Value = AxisName(AxisNum)
                    'LsLev
                    If LsLev(AxisNum) = True Then
                        ' Same literals as the Japanese branch, so a check on row 3 text has only
                        ' one form to match.
                        .Item(i, 3).Value = "Open"
                    Else
                        .Item(i, 3).Value = "Close"
                    End If
                    'PlsRate
                    .Item(i, 4).Value = PulseRate(AxisNum)
                    '単位
                    .Item(i, 5).Value = Unit(AxisNum)
                    Select Case MarkType
                        Case = 1            'MarkType:1-103M
                            .Item(i, 6).Value = Speed1(AxisNum)
                            .Item(i, 7).Value = Speed2(AxisNum)
                            .Item(i, 8).Value = Speed3(AxisNum)
                            .Item(i, 9).Value = Speed4(AxisNum)
                            .Item(i, 10).Value = MinSpeed(AxisNum)
                            .Item(i, 11).Value = MaxSpeed(AxisNum)
                            .Item(i, 12).Value = RateSpeed(AxisNum)
                            .Item(i, 13).Value = Pitch(AxisNum)
                            .Item(i, 14).Value = Dist(AxisNum)
                            .Item(i, 15).Value = Turn(AxisNum)
                            If SetPos(AxisNum) = True Then
                                .Item(i, 16).Value = My.Resources.str568
                            Else
                                .Item(i, 16).Value = My.Resources.str569
                            End If
                        Case Else
                            .Item(i, 6).Value = Speed1(AxisNum)
                            .Item(i, 7).Value = Speed2(AxisNum)
                            .Item(i, 8).Value = Speed3(AxisNum)
                            .Item(i, 9).Value = Speed4(AxisNum)
                            .Item(i, 10).Value = MinSpeed(AxisNum)
                            .Item(i, 11).Value = MaxSpeed(AxisNum)
                            .Item(i, 12).Value = RateSpeed(AxisNum)
                            .Item(i, 13).Value = Pitch(AxisNum)
                            .Item(i, 14).Value = Dist(AxisNum)
                            .Item(i, 15).Value = Turn(AxisNum)
                            If SetPos(AxisNum) = True Then
                                .Item(i, 16).Value = My.Resources.str568
                            Else
                                .Item(i, 16).Value = My.Resources.str569
                            End If
                    End Select
                End If
                '"PlsRate", "",単位がＰｌｓｅ
                If LsLev(AxisNum) = False Then
                    ' LsLev decides first. When it is False, row 4 (PlsRate) is grey for that axis
                    ' whatever the unit. Only when LsLev is True does the unit choose between grey
                    ' for pulse and white otherwise.
                    .Item(i, 4).Style.BackColor = Color.LightGray
                Else
                    ' Example: LsLev(1) True with Unit(1) μｍ gives column 2, row 4 white. LsLev(1)
                    ' True with パルス gives grey, and LsLev(1) False gives grey even for μｍ.
                    If Unit(AxisNum) = "パルス" Or Unit(AxisNum) = My.Resources.str194 Then
                        .Item(i, 4).Style.BackColor = Color.LightGray
                    Else
                        .Item(i, 4).Style.BackColor = Color.White
                    End If
                End If
                'ディザーの時は"Speed1"-"MaxSpeed"を使用しない
                If d_MarkType = 12 _
                    Or d_MarkType = 13 _
                    Or d_MarkType = 14 _
                    Or d_MarkType = 33 _
                    Or d_MarkType = 31 _
                    Or d_MarkType = 32 _
                    Or d_MarkType = 34 Then
                    ' In the MS layout, rows 6 to 12 are Speed1 to Speed4, MinSpeed, MaxSpeed and
                    ' RateSpeed. This test reads d_MarkType, not MarkType, and only greys the
                    ' cells. Nothing in this method sets them back to white when the type is not
                    ' listed.
                    For j = 6 To 12
                        .Item(i, j).Style.BackColor = Color.LightGray
                    Next j
                End If
            Next i
        End With
        '使用していないグリッドを赤色にする。
        RedAtNotUse(FGridMS)
        'Notuse,Zclamp,低圧用はグリッドのPropertyを制御する.
        SetNotUseProperty(FGridMS)
        ' DataGridView(2, 2) is column 2, row 2, the AxisName of axis 1. It is set after
        ' RedAtNotUse and SetNotUseProperty, so those calls run with whatever cell was current
        ' before.
        FGridMS.CurrentCell = FGridMS(2, 2)
    End Sub

#End Region

#Region "        DispFGridOMEC"

    ''' <summary>
    ''' Fills the OMEC grid. It has no MaxSpeed or RateSpeed rows: rows 5 to 8 are Speed1 to Speed4,
    ''' 9 MinSpeed, 10 Pitch, 11 Dist, 12 Turn, 13 SetPos.
    ''' </summary>
    Private Sub DispFGridOMEC()
        ' Before the grid is filled, axes 2 to 4 take axis 1's Range and Speed1 to Speed4 in the
        ' shared arrays themselves, not only on screen. Example: Speed1(1)=100 and Speed1(3)=80
        ' leaves Speed1(3)=100, and column 4, row 5 then shows 100. The loop bounds are fixed at 2
        ' to 4 and do not follow ColumnCount.
        Dim i, j As Short
        Dim AxisNum As Short
        '内部保持データのみ先に内部データの表示を合わせる
        For i = 2 To 4
            'Range
            If Range(i) <> Range(1) Then Range(i) = Range(1)
            'Speed1
            If Speed1(i) <> Speed1(1) Then Speed1(i) = Speed1(1)
            'Speed2
            If Speed2(i) <> Speed2(1) Then Speed2(i) = Speed2(1)
            'Speed3
            If Speed3(i) <> Speed3(1) Then Speed3(i) = Speed3(1)
            'Speed4
            If Speed4(i) <> Speed4(1) Then Speed4(i) = Speed4(1)
        Next i
        'グリッドセット
        With FGridOMEC
            ' The OMEC layout has no MaxSpeed or RateSpeed rows, so Pitch is row 10 here, against
            ' row 12 in the 2XX grid. Row numbers used by edit code for this grid must follow this
            ' layout.
            For i = 2 To .ColumnCount - 1
                AxisNum = i - 1
                If Langage = True Then
                    'Exist
                    If Exist(AxisNum) = True Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                    'AxisName
                    .Item(i, 2).Value = AxisName(AxisNum)
                    'PlsRate
                    .Item(i, 3).Value = PulseRate(AxisNum)
                    '単位
                    .Item(i, 4).Value = Unit(AxisNum)
                    ' Because of the sync loop above, rows 5 to 8 show the same Speed1 to Speed4
                    ' values in columns 2 to 5. MinSpeed in row 9 was not synced and may differ
                    ' per axis.
                    .Item(i, 5).Value = Speed1(AxisNum)
                    .Item(i, 6).Value = Speed2(AxisNum)
                    .Item(i, 7).Value = Speed3(AxisNum)
                    .Item(i, 8).Value = Speed4(AxisNum)
                    .Item(i, 9).Value = MinSpeed(AxisNum)
                    .Item(i, 10).Value = Pitch(AxisNum)
                    .Item(i, 11).Value = Dist(AxisNum)
                    .Item(i, 12).Value = Turn(AxisNum)
                    ' SetPos is row 13 in this grid. Its texts are the same literals the other
                    ' grids use, so a shared SetPos check still matches.
                    If SetPos(AxisNum) = True Then
                        .Item(i, 13).Value = "する"
                    Else
                        .Item(i, 13).Value = "しない"
                    End If
                Else
                    'Exist
                    If Exist(AxisNum) = True Then
                        .Item(i, 1).Value = My.Resources.str564
                    Else
                        .Item(i, 1).Value = My.Resources.str565
                    End If
                    'AxisName
                    .Item(i, 2).Value = AxisName(AxisNum)
                    'PlsRate
                    .Item(i, 3).Value = PulseRate(AxisNum)
                    '単位
                    .Item(i, 4).Value = Unit(AxisNum)
                    ' This is the same row layout as the Japanese branch. Only the Exist and
                    ' SetPos texts change with Langage.
                    .Item(i, 5).Value = Speed1(AxisNum)
                    .Item(i, 6).Value = Speed2(AxisNum)
                    .Item(i, 7).Value = Speed3(AxisNum)
                    .Item(i, 8).Value = Speed4(AxisNum)
                    .Item(i, 9).Value = MinSpeed(AxisNum)
                    .Item(i, 10).Value = Pitch(AxisNum)
                    .Item(i, 11).Value = Dist(AxisNum)
                    .Item(i, 12).Value = Turn(AxisNum)
                    If SetPos(AxisNum) = True Then
                        .Item(i, 13).Value = My.Resources.str568
                    Else
                        .Item(i, 13).Value = My.Resources.str569
                    End If
                End If
                '"PlsRate"は編集禁止
                .Item(i, 3).Style.BackColor = Color.LightGray
            Next i
        End With
        '使用していないグリッドを赤色にする。
        RedAtNotUse(FGridOMEC)
        'Notuse,Zclamp,低圧用はグリッドのPropertyを制御する.
        SetNotUseProperty(FGridOMEC)
        'OMEC(4軸)の場合、どれか一つでも使用を選択してあればJogFWdRev以外のパルスレートを
        '含めて使用項目の値を黒にする
        Dim GreenColor As Boolean
        ' GreenColor stays False unless at least one axis column shows in use in row 1. With every
        ' axis unused, the black recolouring below is skipped and the colours from RedAtNotUse
        ' remain.
        GreenColor = False
        With FGridOMEC
            ' The scan reads the cell text just written above, not Exist(), so it matches the
            ' values as shown.
            For i = 2 To .ColumnCount - 1
                ' The test accepts the text of both languages, so it works whatever Langage is
                ' now. It stops at the first axis in use.
                If .Item(i, 1).Value = "使用する" _
                Or .Item(i, 1).Value = My.Resources.str564 Then
                    ' One axis in use is enough. Exit For stops the scan, so later columns are not
                    ' read.
                    GreenColor = True
                    Exit For
                End If
            Next i
            ' Both language branches set rows 3 to 9 to black. This runs after RedAtNotUse and
            ' SetNotUseProperty, so these fore colours are the last ones set on those cells.
            If Langage = True Then
                'Langage = TrueならXY(Z)－F以外のレートを同じ色にする
                If GreenColor = True Then
                    ' The recolouring covers every axis column, not only the used ones. With only
                    ' axis 2 in use, rows 3 to 9 of the columns for axes 1, 3 and 4 also get black
                    ' text.
                    For i = 2 To .ColumnCount - 1
                        ' Rows 3 to 9 are PlsRate, Unit, Speed1 to Speed4 and MinSpeed. Pitch,
                        ' Dist, Turn and SetPos keep the fore colour set earlier.
                        For j = 3 To 9
                            ' An OLE colour of 0 is black.
                            .Item(i, j).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        Next j
                    Next i
                End If
            Else
                'Langage = FalseならXY(Z)－F以外のレートを同じ色にする
                If GreenColor = True Then
                    For i = 2 To .ColumnCount - 1
                        For j = 3 To 9
                            .Item(i, j).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        Next j
                    Next i
                End If
            End If
        End With
        ' The current cell is set last, after the colour pass, with the same axis 1 AxisName cell
        ' as the other grids.
        FGridOMEC.CurrentCell = FGridOMEC(2, 2)
    End Sub

#End Region

#Region "        DispFGridPKA"

    ''' <summary>
    ''' Fills the PKA grid, which has no speed rows: 5 Pitch, 6 Dist, 7 Turn, 8 SetPos.
    ''' </summary>
    Private Sub DispFGridPKA()
        ' The PKA grid uses no speed arrays. Its rows stop at SetPos in row 8.
        Dim AxisNum As Short
        Dim i As Short
        '現在のマークタイプによってセットする項目を変える
        With FGridPKA
            ' Same column-to-axis rule: column i shows axis i - 1.
            For i = 2 To .ColumnCount - 1
                AxisNum = i - 1
                If Langage = True Then
                    'Exist
                    If Exist(AxisNum) = True Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                    'AxisName
                    .Item(i, 2).Value = AxisName(AxisNum)
                    'PlsRate
                    .Item(i, 3).Value = PulseRate(AxisNum)
                    '単位
                    .Item(i, 4).Value = Unit(AxisNum)
                    ' Pitch, Dist and Turn sit directly after Unit, in rows 5, 6 and 7.
                    .Item(i, 5).Value = Pitch(AxisNum)
                    .Item(i, 6).Value = Dist(AxisNum)
                    .Item(i, 7).Value = Turn(AxisNum)
                    ' SetPos is row 8 here, so SetPos handling for this grid must use row 8 rather
                    ' than the 2XX row 15.
                    If SetPos(AxisNum) = True Then
                        .Item(i, 8).Value = "する"
                    Else
                        .Item(i, 8).Value = "しない"
                    End If
                Else
                    'Exist
                    If Exist(AxisNum) = True Then
                        .Item(i, 1).Value = My.Resources.str564
                    Else
                        .Item(i, 1).Value = My.Resources.str565
                    End If
                    'AxisName
                    .Item(i, 2).Value = AxisName(AxisNum)
                    'PlsRate
                    .Item(i, 3).Value = PulseRate(AxisNum)
                    '単位
                    .Item(i, 4).Value = Unit(AxisNum)
                    ' This is the same layout as the Japanese branch. Only the Exist and SetPos
                    ' texts switch to resources.
                    .Item(i, 5).Value = Pitch(AxisNum)
                    .Item(i, 6).Value = Dist(AxisNum)
                    .Item(i, 7).Value = Turn(AxisNum)
                    If SetPos(AxisNum) = True Then
                        .Item(i, 8).Value = My.Resources.str568
                    Else
                        .Item(i, 8).Value = My.Resources.str569
                    End If
                End If
                '"PlsRate"は編集禁止
                If Unit(AxisNum) = "パルス" Or Unit(AxisNum) = My.Resources.str194 Then
                    ' As in the 2XX grid, a pulse unit in either language greys PlsRate. Any other
                    ' unit sets it back to white, so a refill after a unit change restores
                    ' editing.
                    .Item(i, 3).Style.BackColor = Color.LightGray
                Else
                    .Item(i, 3).Style.BackColor = Color.White
                End If
            Next i
        End With
        '使用していないグリッドを赤色にする。
        RedAtNotUse(FGridPKA)
        'Notuse,Zclamp,低圧用はグリッドのPropertyを制御する.
        SetNotUseProperty(FGridPKA)
        FGridPKA.CurrentCell = FGridPKA(2, 2)
    End Sub

#End Region

#Region "        ReadyInput"

    ''' <summary>
    ''' ReadyInput sends the grid type to the routine that places and fills that grid's combo for
    ''' the current cell. Grid types 7 and any values above 8 are not listed, so they show no combo.
    ''' </summary>
    Private Sub ReadyInput(ByRef WkKeyAscii As Short)
        ' d_GridType picks the grid whose combo is prepared. Types 2 and 6 share the CSG grid, and
        ' any value not listed does nothing.
        Select Case d_GridType
            ' Type 1 is the MINI grid. Each routine first calls SetInputArea for its own grid and
            ' combo, so the combo follows that grid's current cell.
            Case = 1
                ReadyInputMINI()
            Case = 2, 6
                ReadyInputCSG()
            Case = 3
                ReadyInput102()
            Case = 4
                ' Grid type 4 is split by model. Bio models take ReadyInputBio and all others take
                ' ReadyInput2XX.
                If Check_Bio_Dev(MarkType) = True Then
                    ReadyInputBio()
                Else
                    ReadyInput2XX()
                End If
            ' Type 5 goes to the MS grid and type 8 to the OMEC grid. ReadyInputMS and
            ' ReadyInputOMEC are called here, and their row numbers must follow the layouts filled
            ' above.
            Case = 5
                ReadyInputMS()
            Case = 8
                ReadyInputOMEC()
        End Select
    End Sub

#End Region

#Region "        SetInputArea"

    ''' <summary>
    ''' Places the combo over the grid's current cell and empties its list. The current cell must be
    ''' set before this is called.
    ''' </summary>
    Private Sub SetInputArea(ByRef Grid As DataGridView, ByRef Cmb As ComboBox)
        ' RowNo is the current row's place counted from the first row shown after scrolling, less
        ' one. A current row just below the first shown row gives 0.
        Dim RowNo As Integer
        Dim i As Integer
        Dim Top As Integer
        With Grid
            ' Example: current row 4, first scrolled row 1, row height 20, header 25, grid Top 100
            ' gives RowNo 2 and Top 20*2+100+25+3 = 168. Every row above is taken to be as tall as
            ' the current cell.
            RowNo = .CurrentCell.RowIndex - .FirstDisplayedScrollingRowIndex - 1
            ' Top is built from the grid's Top and header height, so the combo's Top is in the
            ' same coordinate space as the grid's Top. This lines up only if combo and grid share
            ' a parent.
            Top = .CurrentCell.Size.Height * RowNo + .Top + .ColumnHeadersHeight + 3
            Cmb.Top = Top
            ' Left counts only column widths from the grid's left edge. It lines up with the cell
            ' only while the grid is not scrolled sideways.
            Cmb.Left = .Left + .Columns.Item(0).Width + .Columns.Item(1).Width + 2
            '選択しているコラムの一つ前の一番目のコラムの横幅までのLeftの値を求める
            For i = 2 To .CurrentCell.ColumnIndex - 1
                ' Example: current column 4, column widths 60 and 80 for columns 0 and 1, and 70
                ' for columns 2 and 3. Left = grid Left + 60 + 80 + 2 + 70 + 70. For column 2 the
                ' loop runs zero times.
                Cmb.Left = Cmb.Left + .Columns.Item(i).Width
            Next i
            ' The combo is 2 pixels narrower and 2 pixels taller than the cell.
            Cmb.Width = .CurrentCell.Size.Width - 2
            ' Width and Height come from the current cell. A very narrow column gives a narrow
            ' combo, and a cell 1 pixel wide would give width -1.
            Cmb.Height = .CurrentCell.Size.Height + 2
            ' Items are always cleared, so each ReadyInput routine fills an empty list.
            ' SelectedIndex then matches the order of its own Add calls.
            Cmb.Items.Clear()
        End With
    End Sub

#End Region

#Region "        ReadyInputMini"

    ''' <summary>
    ''' The MINI grid offers lists on rows 1 (Exist), 4 (unit) and 13 (SetPos). Rows here must match
    ''' the MINI layout, which is filled outside these display routines.
    ''' </summary>
    Private Sub ReadyInputMINI()
        SetInputArea(FGridMINI, CmbInputMINI)
        With FGridMINI
            ' Only rows 1, 4 and 13 get a list. For other rows the combo is still moved and
            ' cleared but left as it was shown.
            Select Case .CurrentCell.RowIndex
                ' Each case adds its items in the same order as the display routines write the
                ' texts, so index 0 is always the first of each pair.
                Case 1
                    If Langage = True Then
                        '"Exist"
                        CmbInputMINI.Items.Add("使用する")
                        CmbInputMINI.Items.Add("使用しない")
                        ' With Option Strict Off, the Object cell value is compared as a string.
                        ' An empty or unknown value falls to the second item.
                        If .CurrentCell.Value = "使用する" Then
                            ' Index 0 is the in-use item, and the combo's text is taken from the
                            ' list, so the two language forms never mix inside one combo.
                            CmbInputMINI.SelectedIndex = 0
                        Else
                            CmbInputMINI.SelectedIndex = 1
                        End If
                    Else
                        CmbInputMINI.Items.Add(My.Resources.str564)
                        CmbInputMINI.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then
                            CmbInputMINI.SelectedIndex = 0
                        Else
                            CmbInputMINI.SelectedIndex = 1
                        End If
                    End If
                    ' Visible is set before Focus because a hidden control does not take focus.
                    ' Swapping these two lines would leave the cell without keyboard entry.
                    CmbInputMINI.Visible = True
                    CmbInputMINI.Focus()
                ' Row 4 holds the unit, which also drives the grey PlsRate test. In this grid the
                ' choice is pulse or μｍ only.
                Case 4
                    If Langage = True Then
                        'PlsRate
                        CmbInputMINI.Items.Add("パルス")
                        CmbInputMINI.Items.Add("μｍ")
                        ' Example: a cell holding μｍ, or any text other than パルス, selects index 1
                        ' (μｍ). A newly added axis with an empty unit opens on μｍ.
                        If .CurrentCell.Value = "パルス" Then
                            CmbInputMINI.SelectedIndex = 0
                        Else
                            CmbInputMINI.SelectedIndex = 1
                        End If
                    Else
                        'PlsRate
                        CmbInputMINI.Items.Add(My.Resources.str194)
                        ' str194 and str195 are the unit pair. str194 is the same resource the
                        ' display routines test for a pulse unit.
                        CmbInputMINI.Items.Add(My.Resources.str195)
                        If .CurrentCell.Value = My.Resources.str194 Then
                            CmbInputMINI.SelectedIndex = 0
                        Else
                            CmbInputMINI.SelectedIndex = 1
                        End If
                    End If
                    CmbInputMINI.Visible = True
                    CmbInputMINI.Focus()
                ' Row 13 is SetPos in the MINI grid. The 2XX grid uses row 15 and the CSG grid row
                ' 17 for the same setting.
                Case 13
                    If Langage = True Then
                        '"SetPos"
                        CmbInputMINI.Items.Add("する")
                        CmbInputMINI.Items.Add("しない")
                        ' A cell that is not exactly する, whatever else it holds, opens on しない.
                        If .CurrentCell.Value = "する" Then
                            CmbInputMINI.SelectedIndex = 0
                        Else
                            CmbInputMINI.SelectedIndex = 1
                        End If
                    Else
                        '"SetPos"
                        CmbInputMINI.Items.Add(My.Resources.str568)
                        CmbInputMINI.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then
                            CmbInputMINI.SelectedIndex = 0
                        Else
                            CmbInputMINI.SelectedIndex = 1
                        End If
                    End If
                    CmbInputMINI.Visible = True
                    CmbInputMINI.Focus()
            End Select
        End With
    End Sub

#End Region

#Region "        ReadyInputCsg"

    ''' <summary>
    ''' The CSG grid adds a degree unit and a rotation direction row to the lists the MINI grid
    ''' offers.
    ''' </summary>
    Private Sub ReadyInputCSG()
        SetInputArea(FGridCSG, CmbInputCSG)
        With FGridCSG
            ' The CSG grid takes lists on rows 1, 4, 5 and 17. ReadyInput uses this for grid types
            ' 2 and 6.
            Select Case .CurrentCell.RowIndex
                Case 1
                    If Langage = True Then
                        'Exist
                        CmbInputCSG.Items.Add("使用する")
                        CmbInputCSG.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then
                            CmbInputCSG.SelectedIndex = 0
                        Else
                            CmbInputCSG.SelectedIndex = 1
                        End If
                    Else
                        CmbInputCSG.Items.Add(My.Resources.str564)
                        CmbInputCSG.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then
                            CmbInputCSG.SelectedIndex = 0
                        Else
                            CmbInputCSG.SelectedIndex = 1
                        End If
                    End If
                    CmbInputCSG.Visible = True
                    CmbInputCSG.Focus()
                Case 4
                    If Langage = True Then
                        'PlsRate
                        CmbInputCSG.Items.Add("パルス")
                        CmbInputCSG.Items.Add("μｍ")
                        ' The third unit item exists only in this grid. The 102 and MINI unit
                        ' lists have two items, so index 2 is valid only here.
                        CmbInputCSG.Items.Add("度")
                        ' Any value that is neither pulse nor μｍ, including an empty cell, selects
                        ' the third item.
                        If .CurrentCell.Value = "パルス" Then
                            CmbInputCSG.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = "μｍ" Then
                            CmbInputCSG.SelectedIndex = 1
                        Else
                            CmbInputCSG.SelectedIndex = 2
                        End If
                    Else
                        'PlsRate
                        CmbInputCSG.Items.Add(My.Resources.str194)
                        CmbInputCSG.Items.Add(My.Resources.str195)
                        ' str590 is the resource for the third unit. It is added last, so it takes
                        ' index 2, the same as 度 in the Japanese list.
                        CmbInputCSG.Items.Add(My.Resources.str590)
                        If .CurrentCell.Value = My.Resources.str194 Then
                            CmbInputCSG.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = My.Resources.str195 Then
                            CmbInputCSG.SelectedIndex = 1
                        Else
                            CmbInputCSG.SelectedIndex = 2
                        End If
                    End If
                    CmbInputCSG.Visible = True
                    CmbInputCSG.Focus()
                ' Row 5 chooses the rotation direction. Index 0 is 正転 or str566 and index 1 is 反転
                ' or str567, and any other text opens on index 1.
                Case 5
                    If Langage = True Then
                        '正転	反転
                        CmbInputCSG.Items.Add("正転")
                        CmbInputCSG.Items.Add("反転")
                        If .CurrentCell.Value = "正転" Then
                            CmbInputCSG.SelectedIndex = 0
                        Else
                            CmbInputCSG.SelectedIndex = 1
                        End If
                    Else
                        '正転	反転
                        CmbInputCSG.Items.Add(My.Resources.str566)
                        CmbInputCSG.Items.Add(My.Resources.str567)
                        If .CurrentCell.Value = My.Resources.str566 Then
                            CmbInputCSG.SelectedIndex = 0
                        Else
                            CmbInputCSG.SelectedIndex = 1
                        End If
                    End If
                    CmbInputCSG.Visible = True
                    CmbInputCSG.Focus()
                ' Row 17 is SetPos in this grid. It uses the same two texts and the same index
                ' mapping as the other grids.
                Case 17
                    If Langage = True Then
                        '"SetPos"
                        CmbInputCSG.Items.Add("する")
                        CmbInputCSG.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then
                            CmbInputCSG.SelectedIndex = 0
                        Else
                            CmbInputCSG.SelectedIndex = 1
                        End If
                    Else
                        '"SetPos"
                        CmbInputCSG.Items.Add(My.Resources.str568)
                        CmbInputCSG.Items.Add(My.Resources.str569)
                        ' As in the other grids, only the exact str568 text selects index 0.
                        ' Japanese text left in the cell opens on index 1.
                        If .CurrentCell.Value = My.Resources.str568 Then
                            CmbInputCSG.SelectedIndex = 0
                        Else
                            CmbInputCSG.SelectedIndex = 1
                        End If
                    End If
                    CmbInputCSG.Visible = True
                    CmbInputCSG.Focus()
            End Select
        End With
    End Sub

#End Region

#Region "        ReadyInput102"

    ''' <summary>
    ''' The 102 grid offers the CSG lists except the third unit, plus a row 3 list of fixed Pitch
    ''' values. Its SetPos row is 16.
    ''' </summary>
    Private Sub ReadyInput102()
        SetInputArea(FGrid102, CmbInput102)
        With FGrid102
            ' The 102 grid takes lists on rows 1, 3, 4, 5 and 16. Row 3 depends on the unit in row
            ' 4.
            Select Case .CurrentCell.RowIndex
                Case 1
                    If Langage = True Then
                        'Exist
                        CmbInput102.Items.Add("使用する")
                        CmbInput102.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then
                            CmbInput102.SelectedIndex = 0
                        Else
                            CmbInput102.SelectedIndex = 1
                        End If
                    Else
                        CmbInput102.Items.Add(My.Resources.str564)
                        CmbInput102.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then
                            CmbInput102.SelectedIndex = 0
                        Else
                            CmbInput102.SelectedIndex = 1
                        End If
                    End If
                    CmbInput102.Visible = True
                    CmbInput102.Focus()
                ' Row 3 reads the unit in row 4 of the same column, so the list follows the unit
                ' shown in the grid, not the Unit array. A changed but unsaved unit takes effect
                ' here right away.
                Case 3
                    ' The row 3 list is offered only when row 4 of the same column holds μｍ in
                    ' either language. Otherwise no combo is shown for this row.
                    If .Item(.CurrentCell.ColumnIndex, 4).Value = "μｍ" _
                        Or .Item(.CurrentCell.ColumnIndex, 4).Value = My.Resources.str195 Then
                        'Pitch
                        CmbInput102.Items.Add("0.5")
                        ' The values are added as strings, not numbers, and are not localised. The
                        ' same three items appear in both languages.
                        CmbInput102.Items.Add("1")
                        CmbInput102.Items.Add("2")
                        ' Any value not in the list, including an empty cell, selects the first
                        ' item, 0.5.
                        Select Case .CurrentCell.Value
                            ' CStr follows the current culture. Where the decimal separator is a
                            ' comma, CStr(0.5) gives 0,5 and a cell holding 0.5 falls to Case
                            ' Else, which also selects index 0.
                            Case CStr(0.5)
                                CmbInput102.SelectedIndex = 0
                            Case CStr(1)
                                CmbInput102.SelectedIndex = 1
                            Case CStr(2)
                                CmbInput102.SelectedIndex = 2
                            Case Else
                                CmbInput102.SelectedIndex = 0
                        End Select
                        ' Visible and Focus are inside the unit test. With a pulse unit, the combo
                        ' is moved and cleared but not shown or focused.
                        CmbInput102.Visible = True
                        CmbInput102.Focus()
                    End If
                ' The unit list is two items here. A degree unit carried over from elsewhere
                ' selects μｍ, because the test only checks for pulse.
                Case 4
                    If Langage = True Then
                        'PlsRate
                        CmbInput102.Items.Add("パルス")
                        CmbInput102.Items.Add("μｍ")
                        If .CurrentCell.Value = "パルス" Then
                            CmbInput102.SelectedIndex = 0
                        Else
                            CmbInput102.SelectedIndex = 1
                        End If
                    Else
                        'PlsRate
                        CmbInput102.Items.Add(My.Resources.str194)
                        CmbInput102.Items.Add(My.Resources.str195)
                        If .CurrentCell.Value = My.Resources.str194 Then
                            CmbInput102.SelectedIndex = 0
                        Else
                            CmbInput102.SelectedIndex = 1
                        End If
                    End If
                    CmbInput102.Visible = True
                    CmbInput102.Focus()
                ' The row 5 direction list matches the CSG grid, including the resource pair
                ' str566 and str567.
                Case 5
                    If Langage = True Then
                        '正転	反転
                        CmbInput102.Items.Add("正転")
                        CmbInput102.Items.Add("反転")
                        If .CurrentCell.Value = "正転" Then
                            CmbInput102.SelectedIndex = 0
                        Else
                            CmbInput102.SelectedIndex = 1
                        End If
                    Else
                        '正転	反転
                        CmbInput102.Items.Add(My.Resources.str566)
                        CmbInput102.Items.Add(My.Resources.str567)
                        If .CurrentCell.Value = My.Resources.str566 Then
                            CmbInput102.SelectedIndex = 0
                        Else
                            CmbInput102.SelectedIndex = 1
                        End If
                    End If
                    CmbInput102.Visible = True
                    CmbInput102.Focus()
                ' Row 16 is SetPos here, one row below the 2XX grid's row 15 and one above the CSG
                ' grid's row 17.
                Case 16
                    If Langage = True Then
                        '"SetPos"
                        CmbInput102.Items.Add("する")
                        CmbInput102.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then
                            CmbInput102.SelectedIndex = 0
                        Else
                            CmbInput102.SelectedIndex = 1
                        End If
                    Else
                        '"SetPos"
                        CmbInput102.Items.Add(My.Resources.str568)
                        CmbInput102.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then
                            CmbInput102.SelectedIndex = 0
                        Else
                            CmbInput102.SelectedIndex = 1
                        End If
                    End If
                    CmbInput102.Visible = True
                    CmbInput102.Focus()
            End Select
        End With
    End Sub

#End Region

End Class
