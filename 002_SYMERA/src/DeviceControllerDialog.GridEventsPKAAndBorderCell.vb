' Routes user actions on FGridPKA to the input overlay. Clicks and keypresses in editable cells
' call ReadyInputPKA, while entering a cell or scrolling hides CmbInputPKA and TxtInputPKA. A
' column counts as switched off when its row 1 holds "使用しない" or My.Resources.str565, and then only
' its row 1 reaches ReadyInputPKA. Edits in rows 6 to 9 are upper-cased, Tab and KanjiMode are
' swallowed, and Left is swallowed in column 2. BorderBottomNone is a text cell painted without a
' bottom border.
Partial Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    'CellNoBorderBottom 
    Public Class BorderBottomNone
        Inherits DataGridViewTextBoxCell
        Protected Overrides Sub PaintBorder(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal bounds As Rectangle, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle)
            ' The style is changed before the base call, so the cell draws no line against the row
            ' below.
            advancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
            MyBase.PaintBorder(graphics, clipBounds, bounds, cellStyle, advancedBorderStyle)
        End Sub
    End Class

    Private Sub FGridPKA_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridPKA.CellClick
        ' Columns 0 and 1 are not edited; a click there moves the current cell to column 2 of the
        ' same row.
        If e.ColumnIndex < 2 Then
            FGridPKA.CurrentCell = FGridPKA.Item(2, e.RowIndex)
            Exit Sub
        Else
            If e.ColumnIndex >= 2 And e.RowIndex >= 1 Then
                ' Row 1 is exempt from the switched-off check, so that row stays editable and the
                ' column can be switched back on.
                If e.RowIndex <> 1 Then
                    If FGridPKA.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridPKA.Item(e.ColumnIndex, 1).Value = My.Resources.str565 Then
                        Exit Sub
                    End If
                End If
                Call ReadyInputPKA()
            End If
        End If
    End Sub


    Private Sub FGridPKA_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridPKA.CellEnter
        CmbInputPKA.Visible = False
        TxtInputPKA.Visible = False
    End Sub

    Private Sub FGridPKA_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridPKA.CellEndEdit
        ' This handler runs on CellEndEdit, so it runs once for each finished edit.
        If e.ColumnIndex < 2 Then
            Exit Sub
        ElseIf e.RowIndex >= 6 And e.RowIndex <= 9 Then
            Dim s As String = FGridPKA.Item(e.ColumnIndex, e.RowIndex).Value
            FGridPKA.Item(e.ColumnIndex, e.RowIndex).Value = s.ToUpper
        End If
    End Sub

    Private Sub FGridPKA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGridPKA.KeyDown
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.KanjiMode Then
            e.Handled = True
        ElseIf FGridPKA.CurrentCell.ColumnIndex = 2 Then
            If e.KeyCode = Keys.Left Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub FGridPKA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGridPKA.KeyPress
        If FGridPKA.CurrentCell.RowIndex <> 1 Then
            If FGridPKA.Item(FGridPKA.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridPKA.Item(FGridPKA.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565 Then
                Exit Sub
            End If
        End If
        Call ReadyInputPKA()
    End Sub

    Private Sub FGridPKA_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGridPKA.Scroll
        CmbInputPKA.Visible = False
        TxtInputPKA.Visible = False
    End Sub

End Class
