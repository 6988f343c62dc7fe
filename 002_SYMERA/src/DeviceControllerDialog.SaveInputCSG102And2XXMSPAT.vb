' Copies the per-axis motion settings typed into one of the dialog's grids, plus the dialog-wide
' timeouts and mode selections, into the form's member arrays and fields. There are five readers,
' one per controller layout. Each walks grid columns from index 2, maps column i to axis i-1, and
' converts each row's cell into one member, using Val for numbers and text matching for flags.
' Because all five write the same members (Enable, Speed1 and the rest), whichever reader runs
' last decides their values, and members a reader does not touch keep their earlier contents. On
' any runtime error a reader shows a message box and returns False, and assignments made before
' the error stay in place.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    ' ユーザーが設定するコントローラーのタイプにより
    ' イベントラベルとのリンクとテーブル書きこみ
    '
    Private Function SetInputCSG() As Boolean
        ' <　入力されたパラメータの反映 - SGS >
        '
        ' INPUT
        '
        ' NECESSARY SUB() -
        ' NECESSARY FUNCTION() -
        ' RETURN VALUE    true : Normal
        '                 false : Error
        ' COMMENT SPEED, PITCH, TURN : THIS FUNCT()ION IS ONLY SGS
        '        SPEED: 16Byte HIGH SPEED, MIDDLE SPEED, LOW SPEED, CRAWL SPEED
        '        PITCH, TURN : (X, U, V, W)
        '

        On Error GoTo ErrorHandler

        Dim i As Short
        Dim iAxis As Short
        ' The result starts as True and only the error handler turns it to False, so a failed
        ' conversion or a bad cell or control index stops the function early, leaving earlier
        ' assignments unreverted.
        SetInputCSG = True

        With Me.FGridCSG

            ' Cells are addressed as Item(column, row): each column from index 2 to the last is
            ' one axis and each row one parameter, so a grid with 6 columns fills axes 1 to 4;
            ' columns 0 and 1 are not read.
            For i = 2 To .ColumnCount - 1

                ' Column 2 becomes axis 1, column 3 axis 2, and so on.
                iAxis = i - 1

                ' Enable
                If .Item(i, 1).Value = "使用する" _
                    Or .Item(i, 1).Value = My.Resources.str564 Then
                    ' Either the literal text or the resource string str564 enables the axis; any
                    ' other cell text disables it.
                    Me.Enable(iAxis) = True
                Else
                    Me.Enable(iAxis) = False
                End If

                ' 軸名
                Me.AxisName(iAxis) = .Item(i, 2).Value

                '　パルスレート
                If .Item(i, 4).Value = "μｍ" _
                    Or .Item(i, 4).Value = My.Resources.str195 _
                    Or .Item(i, 4).Value = "度" _
                    Or .Item(i, 4).Value = My.Resources.str590 Then
                    ' The pulse rate is taken from row 3 only when the row 4 unit is the
                    ' micrometre or degree entry; for any other unit this axis keeps its previous
                    ' PulseRate. Val reads only the leading number, so "2.5x" gives 2.5 and
                    ' non-numeric text gives 0.
                    Me.PulseRate(iAxis) = Val(.Item(i, 3).Value)
                End If

                ' 単位
                Me.unit(iAxis) = .Item(i, 4).Value

                '　原点方向
                If .Item(i, 5).Value = "正転" _
                    Or .Item(i, 5).Value = My.Resources.str566 Then
                    ' Only the matching literal or str566 sets RevOrigin; every other value clears
                    ' it.
                    Me.RevOrigin(iAxis) = True
                Else
                    Me.RevOrigin(iAxis) = False
                End If

                ' スピード
                Me.Speed1(iAxis) = (.Item(i, 6).Value)
                ' Unlike the rows below, the speed cells are not passed through Val, so under
                ' Option Strict Off the cell value is converted implicitly to the member's type,
                ' and if that conversion fails the error handler runs.
                Me.Speed2(iAxis) = (.Item(i, 7).Value)
                Me.Speed3(iAxis) = (.Item(i, 8).Value)
                Me.Speed4(iAxis) = (.Item(i, 9).Value)

                ' 下限速度
                Me.MinSpeed(iAxis) = Val(.Item(i, 10).Value)

                ' 上限速度
                Me.MaxSpeed(iAxis) = Val(.Item(i, 11).Value)

                '　補正有効スピード
                Me.RateSpeed(iAxis) = Val(.Item(i, 12).Value)

                ' レンジ割り振り
                Me.Range(iAxis) = Val(.Item(i, 13).Value)

                ' X 方向(mm)
                Me.Dist(iAxis) = Val(.Item(i, 15).Value)

                ' U 方向(mm)
                Me.Pitch(iAxis) = Val(.Item(i, 14).Value)

                '　回転方向
                Me.Turn(iAxis) = Val(.Item(i, 16).Value)

                ' 原点セット
                If .Item(i, 17).Value = "する" _
                    Or .Item(i, 17).Value = My.Resources.str568 Then
                    ' SetPos is set only by the matching literal or str568 in row 17; any other
                    ' value clears it.
                    Me.SetPos(iAxis) = True
                Else
                    Me.SetPos(iAxis) = False
                End If

            Next
        End With

        ' The timeout text boxes are shared by all the readers and go through Val, so empty or
        ' non-numeric text yields 0 instead of raising an error.
        Me.StopTimeOut = Val(Me.TextStopTimeOut.Text)
        Me.CmdTimeOut = Val(Me.TextCmdTimeOut.Text)

        ' AnsMode changes here only when d_GridType is 6; for any other value the previous AnsMode
        ' is kept.
        If d_GridType = 6 Then
            If Me.CmbAnsMode.SelectedIndex = 0 Then
                Me.AnsMode = True
            Else
                Me.AnsMode = False
            End If
        End If

        '　レンジ、スピードコピー
        For i = 3 To 4
            ' This copy runs after the grid loop, so it uses axis 1's freshly read values. Axes 3
            ' and 4 always end with axis 1's range and four speeds, whatever their own columns
            ' held; for example, Speed1(1) = 500 gives Speed1(3) = Speed1(4) = 500. Axis 2 keeps
            ' its own values.
            Me.Range(i) = Me.Range(1)
            Me.Speed1(i) = Me.Speed1(1)
            Me.Speed2(i) = Me.Speed2(1)
            Me.Speed3(i) = Me.Speed3(1)
            Me.Speed4(i) = Me.Speed4(1)
        Next


        ' Without this exit the normal path would fall through into the handler, show a message
        ' and return False.
        Exit Function

ErrorHandler:
        ' The message shows the form caption, the function name, the error number and the
        ' description, so it identifies which reader failed.
        MsgBox("[" & Me.Text & " SetInputCSG]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetInputCSG = False

    End Function

    ''' <summary>
    ''' Reads FGrid102 with the same column-to-axis mapping as SetInputCSG. This layout has no range
    ''' row, so pitch is in row 13, distance in 14, turn in 15 and position set in 16, and no values
    ''' are copied between axes afterwards.
    ''' </summary>
    Private Function SetInput102() As Boolean
        ' <　入力されたパラメータの反映 - 102>
        '
        ' INPUT
        '
        ' NECESSARY SUB() -
        ' NECESSARY FUNCTION() -
        ' RETURN VALUE    true : Normal
        '                 false : Error
        ' COMMENT SPEED, PITCH, TURN : THIS FUNCT()ION IS ONLY SGS
        '        SPEED: 16Byte HIGH SPEED, MIDDLE SPEED, LOW SPEED, CRAWL SPEED
        '        PITCH, TURN : (X, U, V, W)
        '

        On Error GoTo ErrorHandler

        Dim i As Short
        Dim iAxis As Short

        SetInput102 = True

        With Me.FGrid102

            For i = 2 To .ColumnCount - 1

                iAxis = i - 1

                ' Enable
                If .Item(i, 1).Value = "使用する" _
                    Or .Item(i, 1).Value = My.Resources.str564 Then
                    Me.Enable(iAxis) = True
                Else
                    Me.Enable(iAxis) = False
                End If

                ' 軸名
                Me.AxisName(iAxis) = .Item(i, 2).Value

                '　パルスレート
                If .Item(i, 4).Value = "μｍ" _
                  Or .Item(i, 4).Value = My.Resources.str195 Then
                    ' Only the micrometre unit updates the pulse rate here. A degree unit, which
                    ' the other readers accept, leaves the previous value in place.
                    Me.PulseRate(iAxis) = Val(.Item(i, 3).Value)
                End If

                ' 単位
                Me.unit(iAxis) = .Item(i, 4).Value

                '　原点方向
                If .Item(i, 5).Value = "正転" _
                    Or .Item(i, 5).Value = My.Resources.str566 Then
                    ' The origin direction is in row 5, as in the CSG layout; row 5 means
                    ' something else in the other layouts.
                    Me.RevOrigin(iAxis) = True
                Else
                    Me.RevOrigin(iAxis) = False
                End If

                ' スピード
                Me.Speed1(iAxis) = (.Item(i, 6).Value)
                Me.Speed2(iAxis) = (.Item(i, 7).Value)
                Me.Speed3(iAxis) = (.Item(i, 8).Value)
                Me.Speed4(iAxis) = (.Item(i, 9).Value)

                ' 下限速度
                Me.MinSpeed(iAxis) = Val(.Item(i, 10).Value)

                ' 上限速度
                Me.MaxSpeed(iAxis) = Val(.Item(i, 11).Value)

                '　補正有効スピード
                Me.RateSpeed(iAxis) = Val(.Item(i, 12).Value)

                ' X 方向(mm)
                Me.Dist(iAxis) = Val(.Item(i, 14).Value)

                ' U 方向(mm)
                Me.Pitch(iAxis) = Val(.Item(i, 13).Value)

                '　回転方向
                Me.Turn(iAxis) = Val(.Item(i, 15).Value)

                ' 原点セット
                If .Item(i, 16).Value = "する" _
                    Or .Item(i, 16).Value = My.Resources.str568 Then
                    Me.SetPos(iAxis) = True
                Else
                    Me.SetPos(iAxis) = False
                End If

            Next
        End With

        Me.StopTimeOut = Val(Me.TextStopTimeOut.Text)
        Me.CmdTimeOut = Val(Me.TextCmdTimeOut.Text)

        ' Unlike SetInputCSG, AnsMode is always taken from the combo box: index 0 gives True and
        ' any other index, including -1 when nothing is selected, gives False.
        If Me.CmbAnsMode.SelectedIndex = 0 Then
            Me.AnsMode = True
        Else
            Me.AnsMode = False
        End If

        Exit Function

ErrorHandler:
        MsgBox("[" & Me.Text & " SetInput102]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetInput102 = False

    End Function

    ''' <summary>
    ''' Reads FGrid2XX, whose layout has no origin-direction row. Speeds are in rows 5 to 8, and
    ''' every later row sits one above its FGrid102 position. RevOrigin is not written by this
    ''' function.
    ''' </summary>
    Private Function SetInput2XX() As Boolean
        ' <　入力されたパラメータの反映 - 2XX>
        '
        ' INPUT
        '
        ' NECESSARY SUB() -
        ' NECESSARY FUNCTION() -
        ' RETURN VALUE    true : Normal
        '                 false : Error
        ' COMMENT SPEED, PITCH, TURN : THIS FUNCT()ION IS ONLY SGS
        '        SPEED: 16Byte HIGH SPEED, MIDDLE SPEED, LOW SPEED, CRAWL SPEED
        '        PITCH, TURN : (X, U, V, W)
        '

        On Error GoTo ErrorHandler

        Dim i As Short
        Dim iAxis As Short

        SetInput2XX = True

        With Me.FGrid2XX

            For i = 2 To .ColumnCount - 1

                iAxis = i - 1

                ' Enable
                If .Item(i, 1).Value = "使用する" _
                    Or .Item(i, 1).Value = My.Resources.str564 Then
                    Me.Enable(iAxis) = True
                Else
                    Me.Enable(iAxis) = False
                End If

                ' 軸名
                Me.AxisName(iAxis) = .Item(i, 2).Value

                '　パルスレート
                If .Item(i, 4).Value = "μｍ" _
                    Or .Item(i, 4).Value = My.Resources.str195 _
                    Or .Item(i, 4).Value = "度" _
                    Or .Item(i, 4).Value = My.Resources.str590 Then
                    ' The pulse rate accepts both the micrometre and degree units, as in
                    ' SetInputCSG.
                    Me.PulseRate(iAxis) = Val(.Item(i, 3).Value)
                End If

                ' 単位
                Me.unit(iAxis) = .Item(i, 4).Value

                ' スピード
                Me.Speed1(iAxis) = (.Item(i, 5).Value)
                Me.Speed2(iAxis) = (.Item(i, 6).Value)
                Me.Speed3(iAxis) = (.Item(i, 7).Value)
                Me.Speed4(iAxis) = (.Item(i, 8).Value)

                ' 下限速度
                Me.MinSpeed(iAxis) = Val(.Item(i, 9).Value)

                ' 上限速度
                Me.MaxSpeed(iAxis) = Val(.Item(i, 10).Value)

                '　補正有効スピード
                Me.RateSpeed(iAxis) = Val(.Item(i, 11).Value)

                ' X 方向(mm)
                Me.Dist(iAxis) = Val(.Item(i, 13).Value)

                ' U 方向(mm)
                Me.Pitch(iAxis) = Val(.Item(i, 12).Value)

                '　回転方向
                Me.Turn(iAxis) = Val(.Item(i, 14).Value)

                ' 原点セット
                If .Item(i, 15).Value = "する" _
                    Or .Item(i, 15).Value = My.Resources.str568 Then
                    ' Position set comes from row 15 in this layout and follows the same
                    ' literal-or-str568 rule.
                    Me.SetPos(iAxis) = True
                Else
                    Me.SetPos(iAxis) = False
                End If

            Next
        End With

        ' Trigger and IOmode are True only for combo index 0. IOsign keeps the raw index, so it is
        ' -1 when no entry is selected.
        If Me.CmbTrigger.SelectedIndex = 0 Then
            Me.Trigger = True
        Else
            Me.Trigger = False
        End If
        Me.IOsign = Me.CmbIOSign.SelectedIndex
        If Me.CmbIOMode.SelectedIndex = 0 Then
            Me.IOmode = True
        Else
            Me.IOmode = False
        End If
        ' The timeouts are read after the I/O settings, but nothing in this function depends on
        ' that order.
        Me.StopTimeOut = Val(Me.TextStopTimeOut.Text)
        Me.CmdTimeOut = Val(Me.TextCmdTimeOut.Text)

        If Me.CmbAnsMode.SelectedIndex = 0 Then
            Me.AnsMode = True
        Else
            Me.AnsMode = False
        End If

        Exit Function

ErrorHandler:
        MsgBox("[" & Me.Text & " SetInput2XX]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetInput2XX = False

    End Function

    ''' <summary>
    ''' Reads FGridMS, where row 3 holds a sensor state that both sets LsLev and gates the pulse
    ''' rate. The speed and later rows use the same positions as FGrid102.
    ''' </summary>
    Private Function SetInputMS() As Boolean
        ' <　入力されたパラメータの反映 - MS>
        '
        ' INPUT
        '
        ' NECESSARY SUB() -
        ' NECESSARY FUNCTION() -
        ' RETURN VALUE    true : Normal
        '                 false : Error
        ' COMMENT SPEED, PITCH, TURN : THIS FUNCT()ION IS ONLY SGS
        '        SPEED: 16Byte HIGH SPEED, MIDDLE SPEED, LOW SPEED, CRAWL SPEED
        '        PITCH, TURN : (X, U, V, W)
        '

        On Error GoTo ErrorHandler

        Dim i As Short
        Dim iAxis As Short

        SetInputMS = True

        With Me.FGridMS

            For i = 2 To .ColumnCount - 1

                iAxis = i - 1

                ' Enable
                If .Item(i, 1).Value = "使用する" _
                    Or .Item(i, 1).Value = My.Resources.str564 Then
                    Me.Enable(iAxis) = True
                Else
                    Me.Enable(iAxis) = False
                End If

                ' 軸名
                Me.AxisName(iAxis) = .Item(i, 2).Value

                ' センサー位置
                If .Item(i, 3).Value = "Open" Then
                    ' Only the exact text "Open" sets LsLev; there is no resource-string
                    ' alternative, and every other value clears it.
                    Me.LsLev(iAxis) = True
                Else
                    Me.LsLev(iAxis) = False
                End If


                '　パルスレート
                If .Item(i, 5).Value = "パルス" _
                  Or .Item(i, 5).Value = My.Resources.str194 Then
                ' A pulse unit in row 5 takes the empty first branch and leaves PulseRate
                ' unchanged. Otherwise the rate is read from row 4 only when row 3 is "Open". For
                ' example, a non-pulse unit with sensor "Open" stores Val(row 4), while the same
                ' unit with any other sensor text keeps the old rate.
                ElseIf .Item(i, 3).Value = "Open" Then
                    Me.PulseRate(iAxis) = Val(.Item(i, 4).Value)
                End If

                ' 単位（センサー位置=Closeのみ）
                Me.unit(iAxis) = .Item(i, 5).Value

                ' スピード
                Me.Speed1(iAxis) = (.Item(i, 6).Value)
                Me.Speed2(iAxis) = (.Item(i, 7).Value)
                Me.Speed3(iAxis) = (.Item(i, 8).Value)
                Me.Speed4(iAxis) = (.Item(i, 9).Value)

                ' 下限速度
                Me.MinSpeed(iAxis) = Val(.Item(i, 10).Value)

                ' 上限速度
                Me.MaxSpeed(iAxis) = Val(.Item(i, 11).Value)

                '　補正有効スピード
                Me.RateSpeed(iAxis) = Val(.Item(i, 12).Value)

                ' X 方向(mm)
                Me.Dist(iAxis) = Val(.Item(i, 14).Value)

                ' U 方向(mm)
                Me.Pitch(iAxis) = Val(.Item(i, 13).Value)

                '　回転方向
                Me.Turn(iAxis) = Val(.Item(i, 15).Value)

                ' 原点セット
                If .Item(i, 16).Value = "する" _
                    Or .Item(i, 16).Value = My.Resources.str568 Then
                    ' Position set is in row 16, as in FGrid102.
                    Me.SetPos(iAxis) = True
                Else
                    Me.SetPos(iAxis) = False
                End If

            Next
        End With

        If Me.CmbTrigger.SelectedIndex = 0 Then
            Me.Trigger = True
        Else
            Me.Trigger = False
        End If
        ' IOsign stores the combo index as is, with no mapping to a boolean.
        Me.IOsign = Me.CmbIOSign.SelectedIndex
        If Me.CmbIOMode.SelectedIndex = 0 Then
            Me.IOmode = True
        Else
            Me.IOmode = False
        End If
        Me.StopTimeOut = Val(Me.TextStopTimeOut.Text)
        Me.CmdTimeOut = Val(Me.TextCmdTimeOut.Text)

        If Me.CmbAnsMode.SelectedIndex = 0 Then
            Me.AnsMode = True
        Else
            Me.AnsMode = False
        End If

        ' MSHosei is read from TxtMSHosei only for MarkType 10, 11, 60 or 61; for any other
        ' MarkType the text box is ignored and the previous MSHosei is kept.
        If Me.MarkType = 10 _
           Or Me.MarkType = 11 _
           Or Me.MarkType = 60 _
           Or Me.MarkType = 61 Then

            Me.MSHosei = Val(Me.TxtMSHosei.Text)
        End If

        Exit Function

ErrorHandler:
        MsgBox("[" & Me.Text & " SetInputMS]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetInputMS = False

    End Function

    ''' <summary>
    ''' Reads the same FGrid2XX grid and row layout as SetInput2XX, so both readers have to change
    ''' together if that grid's rows change. It differs only in the dialog-wide settings afterwards:
    ''' Trigger and AnsMode are not written.
    ''' </summary>
    Private Function SetInputPAT() As Boolean
        ' <　入力されたパラメータの反映 - PAT>
        '
        ' INPUT
        '
        ' NECESSARY SUB() -
        ' NECESSARY FUNCTION() -
        ' RETURN VALUE    true : Normal
        '                 false : Error
        ' COMMENT SPEED, PITCH, TURN : THIS FUNCT()ION IS ONLY SGS
        '        SPEED: 16Byte HIGH SPEED, MIDDLE SPEED, LOW SPEED, CRAWL SPEED
        '        PITCH, TURN : (X, U, V, W)
        '

        On Error GoTo ErrorHandler

        Dim i As Short
        Dim iAxis As Short

        SetInputPAT = True

        With Me.FGrid2XX

            For i = 2 To .ColumnCount - 1

                iAxis = i - 1

                ' Enable
                If .Item(i, 1).Value = "使用する" _
                    Or .Item(i, 1).Value = My.Resources.str564 Then
                    Me.Enable(iAxis) = True
                Else
                    Me.Enable(iAxis) = False
                End If

                ' 軸名
                Me.AxisName(iAxis) = .Item(i, 2).Value

                '　パルスレート
                If .Item(i, 4).Value = "μｍ" _
                    Or .Item(i, 4).Value = My.Resources.str195 _
                    Or .Item(i, 4).Value = "度" _
                    Or .Item(i, 4).Value = My.Resources.str590 Then
                    ' The same micrometre or degree rule as SetInput2XX decides whether the pulse
                    ' rate is updated.
                    Me.PulseRate(iAxis) = Val(.Item(i, 3).Value)
                End If

                ' 単位
                Me.unit(iAxis) = .Item(i, 4).Value

                ' スピード
                Me.Speed1(iAxis) = (.Item(i, 5).Value)
                Me.Speed2(iAxis) = (.Item(i, 6).Value)
                Me.Speed3(iAxis) = (.Item(i, 7).Value)
                Me.Speed4(iAxis) = (.Item(i, 8).Value)

                ' 下限速度
                Me.MinSpeed(iAxis) = Val(.Item(i, 9).Value)

                ' 上限速度
                Me.MaxSpeed(iAxis) = Val(.Item(i, 10).Value)

                '　補正有効スピード
                Me.RateSpeed(iAxis) = Val(.Item(i, 11).Value)

                ' X 方向(mm)
                Me.Dist(iAxis) = Val(.Item(i, 13).Value)

                ' U 方向(mm)
                Me.Pitch(iAxis) = Val(.Item(i, 12).Value)

                '　回転方向
                Me.Turn(iAxis) = Val(.Item(i, 14).Value)

                ' 原点セット
                If .Item(i, 15).Value = "する" _
                    Or .Item(i, 15).Value = My.Resources.str568 Then
                    Me.SetPos(iAxis) = True
                Else
                    Me.SetPos(iAxis) = False
                End If

            Next
        End With


        ' IOsign holds the raw combo index, including -1 when nothing is selected, while IOmode is
        ' True only for index 0.
        Me.IOsign = Me.CmbIOSign.SelectedIndex
        If Me.CmbIOMode.SelectedIndex = 0 Then
            Me.IOmode = True
        Else
            Me.IOmode = False
        End If
        Me.StopTimeOut = Val(Me.TextStopTimeOut.Text)
        Me.CmdTimeOut = Val(Me.TextCmdTimeOut.Text)

        Exit Function

ErrorHandler:
        ' The message names SetInputPAT even though the grid is FGrid2XX, which lets this failure
        ' be told apart from one in SetInput2XX.
        MsgBox("[" & Me.Text & " SetInputPAT]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetInputPAT = False

    End Function

End Class
