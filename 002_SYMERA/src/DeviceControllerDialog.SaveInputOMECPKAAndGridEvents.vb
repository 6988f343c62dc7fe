' Copies the per-axis settings edited in the OMEC and PKA grids into the form's per-axis arrays
' and timeout fields. It also handles the editing events of six controller grids: MINI, CSG-01,
' CSG-02, 2XX/310C, MS and OMEC. In every grid, columns 0 and 1 are headings, each column from 2
' on is one axis, and row 1 holds the use/not-use flag. A click or keypress on an axis cell calls
' that grid's ReadyInput routine unless the axis is marked unused and the cell is not the flag row
' itself. Entering a cell or scrolling hides the grid's combo box and text box, and ending an edit
' can uppercase some rows or copy one value into every axis column; small helpers count decimal
' places and check the current environment's graphic axes against the use flags.
Imports System.ComponentModel

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OMECを設定する
    ''' </summary>
    Private Function SetInputOMEC() As Boolean
        ' Any conversion that raises an error jumps to L0, which shows the error and returns
        ' False. Axes processed before the failing cell keep their new values, so the arrays can
        ' be left partly updated.
        On Error GoTo L0

        ' Despite the name, this is the first axis column: columns 0 and 1 hold labels, so axis
        ' data starts at column 2.
        Const TOP_ROWS = 2
        Dim row, col As Short
        SetInputOMEC = True

        With Me.FGridOMEC
            For col = TOP_ROWS To .ColumnCount - 1
                ' Axis arrays are filled from element 1: grid column 2 fills element 1, column 3
                ' fills element 2, and so on.
                row = col - 1
                ' The flag is accepted either as the literal Japanese text or as the localized
                ' resource string, so grids filled in either language parse the same way. Any
                ' other value, including an empty cell, counts as not used.
                If .Item(col, 1).Value = "使用する" Or .Item(col, 1).Value = My.Resources.str564 Then
                    Me.UseAxis(row) = True
                Else
                    Me.UseAxis(row) = False
                End If
                Me.AxisName(row) = CStr(.Item(col, 2).Value)
                ' Unlike the Val-based reads below, CDbl raises an error on non-numeric text,
                ' which sends control to L0 and makes the function return False.
                Me.PulseRate(row) = CDbl(.Item(col, 3).Value)
                Me.unit(row) = CStr(.Item(col, 4).Value)

                ' Speeds are stored as the cell text with no numeric check.
                Me.Speed1(row) = CStr(.Item(col, 5).Value)
                Me.Speed2(row) = CStr(.Item(col, 6).Value)
                Me.Speed3(row) = CStr(.Item(col, 7).Value)
                Me.Speed4(row) = CStr(.Item(col, 8).Value)
                ' Val takes the leading number and yields 0 for text that does not start with one,
                ' so blank or non-numeric cells become 0 instead of raising.
                Me.MinSpeed(row) = CInt(Val(.Item(col, 9).Value))
                Me.MaxSpeed(row) = CInt(Val(.Item(col, 9).Value))
                Me.RateSpeed(row) = CInt(Val(.Item(col, 9).Value))
                Me.Pitch(row) = CDbl(Val(.Item(col, 10).Value))
                Me.Dist(row) = Val(.Item(col, 11).Value)
                ' CShort still raises on values outside the Short range, e.g. a turn value of
                ' 40000, which jumps to L0.
                Me.Turn(row) = CShort(Val(.Item(col, 12).Value))
                ' Same two-spelling rule as the use flag: only the literal or the localized text
                ' sets SetPos to True.
                If .Item(col, 13).Value = "する" Or .Item(col, 13).Value = My.Resources.str568 Then
                    Me.SetPos(row) = True
                Else
                    Me.SetPos(row) = False
                End If
            Next
        End With

        ' Val makes blank input 0, while values too large for Short raise and go to L0.
        Me.StopTimeOut = CShort(Val(Me.TextStopTimeOut.Text))
        Me.CmdTimeOut = CShort(Val(Me.TextCmdTimeOut.Text))

        Exit Function
L0:
        ' The message names the form caption and this routine so the failing path can be told
        ' apart from SetInputPKA.
        MsgBox("[" & Me.Text & " SetInputOMEC]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        ' False tells the caller that the grid contents were not fully applied.
        SetInputOMEC = False

    End Function

    ''' <summary>
    ''' PKAを設定する
    ''' </summary>
    Private Function SetInputPKA() As Boolean
        ' Same error handling as SetInputOMEC: the first conversion failure shows a message and
        ' returns False, leaving earlier axes already written.
        On Error GoTo L0

        Const TOP_ROWS = 2
        Dim row, col As Short
        SetInputPKA = True

        With Me.FGridPKA
            For col = TOP_ROWS To .ColumnCount - 1
                ' Column 2 maps to axis element 1, as in SetInputOMEC.
                row = col - 1
                If .Item(col, 1).Value = "使用する" Or .Item(col, 1).Value = My.Resources.str564 Then
                    Me.UseAxis(row) = True
                Else
                    Me.UseAxis(row) = False
                End If
                Me.AxisName(row) = CStr(.Item(col, 2).Value)
                ' PulseRate is only refreshed when the unit cell holds one of the four accepted
                ' unit spellings, literal or localized. For any other unit, the PulseRate already
                ' stored for that axis is kept.
                If .Item(col, 4).Value = "μｍ" Or .Item(col, 4).Value = My.Resources.str195 Or .Item(col, 4).Value = "度" Or .Item(col, 4).Value = My.Resources.str590 Then
                    '単位がμｍの時
                    Me.PulseRate(row) = CDbl(Val(.Item(col, 3).Value))
                End If
                Me.unit(row) = CStr(.Item(col, 4).Value)

                ' The PKA grid has no speed rows, so pitch, distance, turn and set-position sit at
                ' rows 5–8 rather than the OMEC rows 10–13.
                Me.Pitch(row) = CDbl(Val(.Item(col, 5).Value))
                Me.Dist(row) = Val(.Item(col, 6).Value)
                Me.Turn(row) = CShort(Val(.Item(col, 7).Value))
                If .Item(col, 8).Value = "する" Or .Item(col, 8).Value = My.Resources.str568 Then
                    Me.SetPos(row) = True
                Else
                    Me.SetPos(row) = False
                End If
            Next
        End With

        Me.StopTimeOut = CShort(Val(Me.TextStopTimeOut.Text))
        Me.CmdTimeOut = CShort(Val(Me.TextCmdTimeOut.Text))

        Exit Function
L0:
        MsgBox("[" & Me.Text & " SetInputPKA]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetInputPKA = False

    End Function

    Private Sub TextInterval_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextInterval.Validating
        ' Setting Cancel to True keeps focus in the text box until a valid value is entered.
        Dim Cancel As Boolean = eventArgs.Cancel
        With Me.TextInterval
            ' OrElse short-circuits, so CDbl is only evaluated once IsNumeric has passed. The
            ' accepted range is 0 to 9999 inclusive: "9999" passes, while "10000" or "-1" is
            ' rejected.
            If Not IsNumeric(.Text) OrElse CDbl(.Text) < 0 OrElse CDbl(.Text) > 9999 Then
                ' Langage selects the literal message; otherwise the localized resource label is
                ' used.
                If Langage Then
                    MsgBox("ｲﾝﾀｰﾊﾞﾙ = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str271 & " = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Cancel = True
            Else
                Cancel = False
            End If
        End With
        eventArgs.Cancel = Cancel
    End Sub

    '小数点以下桁数を求める
    Private Function GetSyosuKeta(ByRef Txt As String) As Short
        ' InStr is 1-based and returns 0 when the text has no dot.
        Dim there As Short = InStr(Txt, ".")
        If there = 0 Then
            GetSyosuKeta = 0
        Else
            ' Counts the characters after the first dot: for "12.345" the dot is at 3 and the
            ' length is 6, giving 3, while "12." gives 0.
            GetSyosuKeta = Len(Txt) - there
        End If
    End Function
    '小数点以下桁数をつっこんで，みあってたらTrue
    Private Function CheckSyosuKeta(ByRef Txt As String, ByRef KetaMax As Short) As Boolean
        ' True when the text has no more decimal places than KetaMax. With KetaMax 2, "1.25"
        ' passes and "1.255" (3 places) fails, and text without a dot always passes.
        CheckSyosuKeta = True
        Dim KetaNow As Short = GetSyosuKeta(Txt)
        If KetaNow > KetaMax Then
            CheckSyosuKeta = False
        End If
    End Function

    '画面上で設定されている軸がすべて使用中であればTrueが返される．
    '１軸でもFalseがあればFalseが返される
    Private Function CheckGraphicAxis() As Boolean
        CheckGraphicAxis = True
        Dim i As Short
        ' Three axis slots are checked for the current EnvNum.
        For i = 0 To 2
            ' A slot value of 0 means no axis is assigned and is skipped. Otherwise the value is
            ' used directly as the index into UseAxis, which SetInputOMEC and SetInputPKA fill
            ' from element 1.
            If GraphicAxisCtl.Axis(EnvNum, i) <> 0 Then
                If Not UseAxis(GraphicAxisCtl.Axis(EnvNum, i)) Then
                    CheckGraphicAxis = False
                    ' Stops at the first assigned axis that is not in use.
                    Exit For
                End If
            End If
        Next i
    End Function

#Region "     MINI"

    Private Sub FGridMINI_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridMINI.CellClick
        ' Clicks on the two heading columns move the current cell to column 2 of the same row, so
        ' the headings never become the edit target.
        If e.ColumnIndex < 2 Then
            Me.FGridMINI.CurrentCell = Me.FGridMINI(2, e.RowIndex)
        ElseIf e.ColumnIndex >= 2 And e.RowIndex >= 1 Then
            ' Row 1 is the use flag and stays editable even when the axis is unused, so a disabled
            ' axis can be switched back on. Other rows of an unused axis ignore the click.
            If e.RowIndex <> 1 AndAlso (FGridMINI.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridMINI.Item(e.ColumnIndex, 1).Value = My.Resources.str565) Then
                Exit Sub
            Else
                ReadyInputMINI()
            End If
        End If

    End Sub

    Private Sub FGridMINI_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridMINI.CellEnter
        ' Both input controls are hidden on every cell change, so a control opened for the
        ' previous cell does not stay over the grid.
        Me.CmbInputMINI.Visible = False
        Me.TxtInputMINI.Visible = False
    End Sub


    Private Sub FGridMINI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGridMINI.KeyDown
        '「タブ」キーでの自動移動を抑止する
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.HanjaMode Then
            e.Handled = True
            '軸名がいつのまにか別の行に移動してしまうバグが発見されたため上下移動を抑止
        ElseIf Me.FGridMINI.CurrentCell.ColumnIndex = 2 AndAlso e.KeyCode = Keys.Left Then
            ' Left is swallowed in column 2 so the current cell cannot move back into the heading
            ' columns.
            e.Handled = True
        End If
    End Sub

    Private Sub FGridMINI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGridMINI.KeyPress
        ' Works from the current cell rather than event arguments but applies the same rule as
        ' CellClick: on an unused axis only row 1 accepts typing.
        If Me.FGridMINI.CurrentCell.RowIndex <> 1 AndAlso (FGridMINI.Item(Me.FGridMINI.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridMINI.Item(Me.FGridMINI.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565) Then
            Exit Sub
        Else
            ReadyInputMINI()
        End If
    End Sub

    Private Sub FGridMINI_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGridMINI.Scroll
        ' Hides both input controls when the grid scrolls, as on cell entry.
        Me.CmbInputMINI.Visible = False
        Me.TxtInputMINI.Visible = False
    End Sub
#End Region

#Region "     CSG-01"

    Private Sub FGridCSG_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridCSG.CellClick
        If e.ColumnIndex < 2 Then
            Me.FGridCSG.CurrentCell = Me.FGridCSG(2, e.RowIndex)
            Exit Sub
        ElseIf e.ColumnIndex >= 2 And e.RowIndex >= 1 Then
            If e.RowIndex <> 1 AndAlso (FGridCSG.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridCSG.Item(e.ColumnIndex, 1).Value = My.Resources.str565) Then
                Exit Sub
            Else
                ReadyInputCSG()
            End If
        End If
    End Sub

    Private Sub FGridCSG_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridCSG.CellEnter
        Me.CmbInputCSG.Visible = False
        Me.TxtInputCSG.Visible = False
    End Sub

    ''' <summary>
    ''' Runs on CellEndEdit despite its name, so it sees the value committed by the grid's own
    ''' editor.
    ''' </summary>
    Private Sub FGridCSG_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridCSG.CellEndEdit
        '検証後の処理
        Const TOP_ROWS = 2
        Dim i As Short
        Dim TmpTxt As String

        ' Heading columns are never processed.
        If e.ColumnIndex < 2 Then
            Exit Sub
        End If

        ' Rows 6–9 are stored in upper case before the value is reread, so the copy below spreads
        ' the uppercased text.
        If (e.RowIndex >= 6 And e.RowIndex <= 9) Then
            '大文字化
            TmpTxt = CStr(Me.FGridCSG.Item(e.ColumnIndex, e.RowIndex).Value)
            Me.FGridCSG.Item(e.ColumnIndex, e.RowIndex).Value = TmpTxt.ToUpper
        End If
        TmpTxt = CStr(Me.FGridCSG.Item(e.ColumnIndex, e.RowIndex).Value)

        Select Case e.RowIndex
            Case 6, 7, 8, 9, 13
                '6:軸定数A 7:軸定数B 8:データビット 9:ステータスビット 13:回転方向する・しないは値を複写
                If TmpTxt = "" Then TmpTxt = " "
                ' Writes the same value into every axis column from column 2 on, so these rows
                ' hold one shared value for all axes. For example, editing row 8 in column 3 also
                ' overwrites row 8 in columns 2, 4, 5 and so on.
                For i = TOP_ROWS To Me.FGridCSG.ColumnCount - 1
                    Me.FGridCSG.Item(i, e.RowIndex).Value = TmpTxt
                Next i
        End Select
    End Sub

    Private Sub FGridCSG_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGridCSG.KeyDown
        '「タブ」キーでの自動移動を抑止する
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.HanjaMode Then
            e.Handled = True
            '軸名がいつのまにか別の行に移動してしまうバグが発見されたため上下移動を抑止
        ElseIf Me.FGridCSG.CurrentCell.ColumnIndex = 2 AndAlso e.KeyCode = Keys.Left Then
            e.Handled = True
        End If
    End Sub

    Private Sub FGridCSG_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGridCSG.KeyPress
        If Me.FGridCSG.CurrentCell.RowIndex <> 1 AndAlso (FGridCSG.Item(Me.FGridCSG.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridCSG.Item(Me.FGridCSG.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565) Then
            Exit Sub
        Else
            ReadyInputCSG()
        End If
    End Sub

    Private Sub FGridCSG_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGridCSG.Scroll
        Me.CmbInputCSG.Visible = False
        Me.TxtInputCSG.Visible = False
    End Sub
#End Region

#Region "     CSG-02"

    Private Sub FGrid102_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGrid102.CellClick
        If e.ColumnIndex < 2 Then
            FGrid102.CurrentCell = FGrid102(2, e.RowIndex)
        ElseIf e.ColumnIndex >= 2 And e.RowIndex >= 1 Then
            If e.RowIndex <> 1 AndAlso (FGrid102.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGrid102.Item(e.ColumnIndex, 1).Value = My.Resources.str565) Then
                Exit Sub
            Else
                ReadyInput102()
            End If
        End If
    End Sub

    Private Sub FGrid102_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGrid102.CellEnter
        Me.CmbInput102.Visible = False
        Me.TxtInput102.Visible = False
    End Sub

    Private Sub FGrid102_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGrid102.CellEndEdit
        '検証後の処理
        Dim TmpTxt As String

        ' The empty branch skips heading columns. Only axis columns in rows 6–9 are uppercased,
        ' and nothing is copied across axes, unlike CSG-01.
        If e.ColumnIndex < 2 Then
        ElseIf (e.RowIndex >= 6 And e.RowIndex <= 9) Then
            '大文字化
            TmpTxt = CStr(Me.FGrid102.Item(e.ColumnIndex, e.RowIndex).Value)
            Me.FGrid102.Item(e.ColumnIndex, e.RowIndex).Value = TmpTxt.ToUpper
        End If
    End Sub

    Private Sub FGrid102_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGrid102.KeyDown
        '「タブ」キーでの自動移動を抑止する
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.HanjaMode Then
            e.Handled = True
            '軸名がいつのまにか別の行に移動してしまうバグが発見されたため上下移動を抑止
        ElseIf Me.FGrid102.CurrentCell.ColumnIndex = 2 AndAlso e.KeyCode = Keys.Left Then
            e.Handled = True
        End If
    End Sub

    Private Sub FGrid102_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGrid102.KeyPress
        If Me.FGrid102.CurrentCell.RowIndex <> 1 AndAlso (FGrid102.Item(Me.FGrid102.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGrid102.Item(Me.FGrid102.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565) Then
            Exit Sub
        Else
            ReadyInput102()
        End If
    End Sub

    Private Sub FGrid102_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGrid102.Scroll
        'グリッド上でコンボボックスが使われていた場合互いに重なって正常な動作ができないため一方を隠す
        Me.CmbInput102.Visible = False
        Me.TxtInput102.Visible = False
    End Sub

#End Region

#Region "     2XX/310C"

    Private Sub FGrid2XX_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGrid2XX.CellClick
        If e.ColumnIndex < 2 Then
            FGrid2XX.CurrentCell = FGrid2XX(2, e.RowIndex)
        ElseIf e.ColumnIndex >= 2 And e.RowIndex >= 1 Then
            If e.RowIndex <> 1 AndAlso (FGrid2XX.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGrid2XX.Item(e.ColumnIndex, 1).Value = My.Resources.str565) Then
                Exit Sub
            Else
                'Bio/310 and dev用処理
                If (d_MarkType = 24) Or (d_MarkType = 9) Then
                    If (e.RowIndex = 18) AndAlso (e.ColumnIndex = 4 Or e.ColumnIndex = 5) Then
                        Exit Sub
                    End If
                End If
                ' The choice of input routine depends on Me.MarkType through Check_Bio_Dev, not on
                ' the d_MarkType checked above. When it returns True, ReadyInputBio runs instead
                ' of ReadyInput2XX.
                Dim da As Short = Me.MarkType
                If Check_Bio_Dev(da) = True Then
                    ReadyInputBio()
                    ' Leaving here keeps ReadyInput2XX from also running after ReadyInputBio.
                    Exit Sub
                End If
                ReadyInput2XX()
            End If
        End If
    End Sub

    Private Sub FGrid2XX_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGrid2XX.CellEnter
        Me.CmbInput2XX.Visible = False
        Me.TxtInput2XX.Visible = False
    End Sub

    Private Sub FGrid2XX_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGrid2XX.CellEndEdit
        '検証後の処理
        Dim TmpTxt As String

        If e.ColumnIndex < 2 Then
        ElseIf (e.RowIndex >= 6 And e.RowIndex <= 9) Then
            '大文字化
            TmpTxt = CStr(Me.FGrid2XX.Item(e.ColumnIndex, e.RowIndex).Value)
            Me.FGrid2XX.Item(e.ColumnIndex, e.RowIndex).Value = TmpTxt.ToUpper
        End If
    End Sub

    Private Sub FGrid2XX_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGrid2XX.KeyDown
        '「タブ」キーでの自動移動を抑止する
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.HanjaMode Then
            e.Handled = True
            '軸名がいつのまにか別の行に移動してしまうバグが発見されたため上下移動を抑止
        ElseIf Me.FGrid2XX.CurrentCell.ColumnIndex = 2 AndAlso e.KeyCode = Keys.Left Then
            e.Handled = True
        End If
    End Sub

    Private Sub FGrid2XX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGrid2XX.KeyPress
        If Me.FGrid2XX.CurrentCell.RowIndex <> 1 AndAlso (FGrid2XX.Item(Me.FGrid2XX.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGrid2XX.Item(Me.FGrid2XX.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565) Then
            Exit Sub
        Else
            'Bio/310 and dev用処理
            If (d_MarkType = 24) Or (d_MarkType = 9) Then
                ' Applies the same row 18, columns 4 and 5 lock as CellClick, this time to typing.
                If (Me.FGrid2XX.CurrentCell.RowIndex = 18) AndAlso (Me.FGrid2XX.CurrentCell.ColumnIndex = 4 Or Me.FGrid2XX.CurrentCell.ColumnIndex = 5) Then
                    Exit Sub
                End If
            End If
            Dim da As Short = Me.MarkType
            ' Uses the same Check_Bio_Dev choice between the two input routines as CellClick.
            If Check_Bio_Dev(da) = True Then
                ReadyInputBio()
                Exit Sub
            End If
            ReadyInput2XX()
        End If
    End Sub

    Private Sub FGrid2XX_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGrid2XX.Scroll
        'グリッド上でコンボボックスが使われていた場合互いに重なって正常な動作ができないため一方を隠す
        Me.CmbInput2XX.Visible = False
        Me.TxtInput2XX.Visible = False
    End Sub

#End Region

#Region "     MS"

    Private Sub FGridMS_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridMS.CellClick
        If e.ColumnIndex < 2 Then
            'グラフィック仕様に改訂(1999/03/24)
            Me.FGridMS.CurrentCell = Me.FGridMS(2, e.RowIndex)
        ElseIf e.ColumnIndex >= 2 And e.RowIndex >= 1 Then
            If e.RowIndex <> 1 AndAlso (FGridMS.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridMS.Item(e.ColumnIndex, 1).Value = My.Resources.str565) Then
                Exit Sub
            Else
                ReadyInputMS()
            End If
        End If
    End Sub

    Private Sub FGridMS_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridMS.CellEnter
        Me.CmbInputMS.Visible = False
        Me.TxtInputMS.Visible = False
    End Sub

    Private Sub FGridMS_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridMS.CellEndEdit
        '検証後の処理
        Dim TmpTxt As String

        If e.ColumnIndex < 2 Then
        ElseIf (e.RowIndex >= 8 And e.RowIndex <= 11) Then
            '大文字化
            TmpTxt = CStr(Me.FGridMS.Item(e.ColumnIndex, e.RowIndex).Value)
            Me.FGridMS.Item(e.ColumnIndex, e.RowIndex).Value = TmpTxt.ToUpper
        End If
    End Sub

    Private Sub FGridMS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGridMS.KeyDown
        '「タブ」キーでの自動移動を抑止する
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.HanjaMode Then
            e.Handled = True
            '軸名がいつのまにか別の行に移動してしまうバグが発見されたため上下移動を抑止
        ElseIf Me.FGridMS.CurrentCell.ColumnIndex = 2 AndAlso e.KeyCode = Keys.Left Then
            e.Handled = True
        End If
    End Sub

    Private Sub FGridMS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGridMS.KeyPress
        If Me.FGridMS.CurrentCell.RowIndex <> 1 AndAlso (FGridMS.Item(Me.FGridMS.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridMS.Item(Me.FGridMS.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565) Then
            Exit Sub
        Else
            ReadyInputMS()
        End If
    End Sub

    Private Sub FGridMS_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGridMS.Scroll
        Me.CmbInputMS.Visible = False
        Me.TxtInputMS.Visible = False
    End Sub
#End Region

#Region "     OMEC"

    Private Sub FGridOMEC_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridOMEC.CellClick
        If e.ColumnIndex < 2 Then
            'グラフィック仕様に改訂(1999/03/24)
            Me.FGridOMEC.CurrentCell = Me.FGridOMEC(2, e.RowIndex)
        ElseIf e.ColumnIndex >= 2 And e.RowIndex >= 1 Then
            If e.RowIndex <> 1 AndAlso (FGridOMEC.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridOMEC.Item(e.ColumnIndex, 1).Value = My.Resources.str565) Then
                Exit Sub
            Else
                ReadyInputOMEC()
            End If
        End If
    End Sub

    Private Sub FGridOMEC_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridOMEC.CellEnter
        Me.CmbInputOMEC.Visible = False
        Me.TxtInputOMEC.Visible = False
    End Sub

    Private Sub FGridOMEC_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridOMEC.CellEndEdit
        '検証後の処理
        Const TOP_ROWS = 2
        Dim i As Short
        Dim TmpTxt As String

        If e.ColumnIndex < 2 Then
            Exit Sub
        End If

        ' Unlike CSG-01, no rows are uppercased here; the value is read as entered.
        TmpTxt = CStr(Me.FGridOMEC.Item(e.ColumnIndex, e.RowIndex).Value)
        Select Case e.RowIndex
            ' Rows 5 through 9 are shared across axes: the edited value, or a single space if it
            ' is empty, is copied into every axis column from column 2 on.
            Case 5, 6, 7, 8, 9
                '5:逓倍 6:運転速度パルス周波数 7:分周比 8:クローズループする・しないは値を複写
                If TmpTxt = "" Then TmpTxt = " "
                For i = TOP_ROWS To Me.FGridOMEC.ColumnCount - 1
                    Me.FGridOMEC.Item(i, e.RowIndex).Value = TmpTxt
                Next i
        End Select
    End Sub

    Private Sub FGridOMEC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGridOMEC.KeyDown
        '「タブ」キーでの自動移動を抑止する
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.HanjaMode Then
            e.Handled = True
            '軸名がいつのまにか別の行に移動してしまうバグが発見されたため上下移動を抑止
        ElseIf Me.FGridOMEC.CurrentCell.ColumnIndex = 2 AndAlso e.KeyCode = Keys.Left Then
            e.Handled = True
        End If
    End Sub

    Private Sub FGridOMEC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGridOMEC.KeyPress
        If Me.FGridOMEC.CurrentCell.RowIndex <> 1 AndAlso (FGridOMEC.Item(Me.FGridOMEC.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridOMEC.Item(Me.FGridOMEC.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565) Then
            Exit Sub
        Else
            ReadyInputOMEC()
        End If
    End Sub

    Private Sub FGridOMEC_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGridOMEC.Scroll
        Me.CmbInputOMEC.Visible = False
        Me.TxtInputOMEC.Visible = False
    End Sub
#End Region

End Class
