' Handles the drop-down editors of five settings grids on this dialog. Each SelectedIndexChanged
' handler writes the chosen text into its grid's current cell and restyles dependent cells
' according to the row that was edited. It then calls SetNotUseProperty on that grid, hides the
' combo box and returns focus to the grid. The matching Leave handlers only hide the combo box, so
' leaving without choosing changes no cell. Grid indexers take the column first and the row
' second, and these handlers never restyle row 0. Runtime errors are trapped with On Error GoTo
' and shown in a critical message box naming the form and handler.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで必要です。"
#End Region
	
	''' <summary>
	''' Runs on every change of SelectedIndex, including changes made in code. Row 1 of a column
	''' acts as its switch: index 1 paints the column red and locks it, and any other index restores
	''' black text and editing. Row 4 decides whether row 3 of the same column may be edited.
	''' </summary>
	Private Sub CmbInput102_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInput102.SelectedIndexChanged
		On Error GoTo PROC_ERR
		
		Dim i As Short
		Dim c As Short
		Dim r As Short
		
		With FGrid102
			r = .CurrentCellAddress.Y
			c = .CurrentCellAddress.X
			.CurrentCell.Value = CmbInput102.Text
			Select Case .CurrentCellAddress.Y
				Case 1
					If CmbInput102.SelectedIndex = 1 Then
						' FromOle(255) gives red and FromOle(0) gives black, because OLE colours
						' store blue-green-red with red in the low byte. The loop starts at row 1,
						' so row 0 keeps its colour, and with a single row the loop does nothing.
						For i = 1 To .RowCount - 1
							.Item(c, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
						Next 
						' The column is locked first and the row-1 cell is unlocked afterwards, so
						' the switch cell stays editable and the user can turn the column back on.
						' Swapping these two lines would let the column lock override the cell.
						.Columns(c).ReadOnly = True
                        FGrid102(c, 1).ReadOnly = False
                    Else
						For i = 1 To .RowCount - 1
							.Item(c, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
						Next 
						.Columns(c).ReadOnly = False
					End If
				Case 4
					' Example: choosing index 0 while in row 4 of column 3 greys cell (3, 3) and
					' makes it read-only. Any other index makes it white and editable again.
					If CmbInput102.SelectedIndex = 0 Then
						.Item(c, 3).Style.BackColor = System.Drawing.Color.LightGray
                        FGrid102(c, 3).ReadOnly = True
                    Else
						.Item(c, 3).Style.BackColor = System.Drawing.Color.White
                        FGrid102(c, 3).ReadOnly = False
                    End If
                Case Else
            End Select
		End With
		' Called only after the cell value and styles are set, so it works on the updated grid
		' whichever row was edited.
		Call SetNotUseProperty(FGrid102)
		CmbInput102.Visible = False
        FGrid102.Focus()
        Exit Sub

' Reached on any runtime error in the handler. SetNotUseProperty, hiding the combo box and
' refocusing are then skipped, so the combo box stays visible.
PROC_ERR:
        MsgBox("[" & Me.Text & " CmbInput102_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
    End Sub
	
	''' <summary>
	''' Hides the editor without copying its text, so a cell changes only through
	''' SelectedIndexChanged.
	''' </summary>
	Private Sub CmbInput102_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInput102.Leave
		CmbInput102.Visible = False
	End Sub
	
	''' <summary>
	''' Follows the same flow as the 102 handler, on FGrid2XX, with one extra condition in row 4.
	''' </summary>
	Private Sub CmbInput2XX_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInput2XX.SelectedIndexChanged
        On Error GoTo PROC_ERR

        Dim i As Short
        Dim c As Short
        Dim r As Short

        With FGrid2XX
            r = .CurrentCellAddress.Y
            c = .CurrentCellAddress.X
            .CurrentCell.Value = CmbInput2XX.Text
            Select Case .CurrentCellAddress.Y
                Case 1
                    If CmbInput2XX.SelectedIndex = 1 Then
                        For i = 1 To .RowCount - 1
                            .Item(c, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
                        Next 
                        .Columns(c).ReadOnly = True
                        FGrid2XX(c, 1).ReadOnly = False
                    Else
                        For i = 1 To .RowCount - 1
                            .Item(c, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
                        Next 
                        .Columns(c).ReadOnly = False
                    End If
                Case 4
                    ' When Check_Bio_Dev returns True for the current MarkType, Exit Select leaves
                    ' row 3's colour and read-only state as they were, whatever index was chosen.
                    If Check_Bio_Dev((MarkType)) Then
                        Exit Select
                    End If
                    If CmbInput2XX.SelectedIndex = 0 Then
                        .Item(c, 3).Style.BackColor = System.Drawing.Color.LightGray
                        FGrid2XX(c, 3).ReadOnly = True
                    Else
                        .Item(c, 3).Style.BackColor = System.Drawing.Color.White
                        FGrid2XX(c, 3).ReadOnly = False
                    End If
                Case Else
            End Select
        End With
        Call SetNotUseProperty(FGrid2XX)
        CmbInput2XX.Visible = False
        FGrid2XX.Focus()
        Exit Sub

PROC_ERR:
        MsgBox("[" & Me.Text & " CmbInput2XX_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
    End Sub
	
	Private Sub CmbInput2XX_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInput2XX.Leave
		CmbInput2XX.Visible = False
	End Sub
	
	''' <summary>
	''' Uses the same row-1 switch as the other grids. Here the row-3 choice also drives rows 4 and
	''' 5, with behaviour chosen by Langage and MarkType, and row 5 locks row 4.
	''' </summary>
	Private Sub CmbInputMS_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInputMS.SelectedIndexChanged
        On Error GoTo PROC_ERR

        Dim i As Short
        Dim c As Short
        Dim r As Short


        With FGridMS
            r = .CurrentCellAddress.Y
            c = .CurrentCellAddress.X
            .CurrentCell.Value = CmbInputMS.Text

            Select Case .CurrentCellAddress.Y
                Case 1
                    If CmbInputMS.SelectedIndex = 1 Then
                        For i = 1 To .RowCount - 1
                            .Item(c, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
                        Next 
                        .Columns(c).ReadOnly = True
                        FGridMS(c, 1).ReadOnly = False
                    Else
                        For i = 1 To .RowCount - 1
                            .Item(c, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
                        Next 
                        .Columns(c).ReadOnly = False
                    End If


                Case 3
                    ' The two Langage branches have the same structure. They differ only in the
                    ' strings compared with and written to row 5: literals here, and resource
                    ' strings str194 and str195 in the Else branch. The nm unit is the same in
                    ' both.
                    If Langage Then
                        Select Case MarkType
                            Case 12, 13, 14
                                ' For MarkType 12, 13 and 14, the chosen text is copied to row 3
                                ' of every column from 2 to the last, and each of those columns is
                                ' then restyled, so one choice sets them all. Columns 0 and 1 are
                                ' skipped.
                                For i = 2 To .ColumnCount - 1
                                    .Item(i, 3).Value = CmbInputMS.Text
                                    ' For each column, when row 3 is "Open", row 4 is locked only
                                    ' if row 5 holds "パルス". When row 3 is not "Open", row 4 is
                                    ' locked and row 5 is overwritten with the unit. Under Option
                                    ' Strict Off the Object values are compared late-bound, so an
                                    ' empty cell counts as not "Open".
                                    If .Item(i, 3).Value = "Open" Then
                                        If .Item(i, 5).Value = "パルス" Then
                                            .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                                            FGridMS(i, 4).ReadOnly = True
                                        Else
                                            .Item(i, 4).Style.BackColor = System.Drawing.Color.White
                                            FGridMS(i, 4).ReadOnly = False
                                        End If
                                    Else
                                        .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS(i, 4).ReadOnly = True
                                        .Item(i, 5).Value = "μｍ"
                                    End If
                                Next
                            ' MarkType 31 to 34 touch only the current column, and they reset its
                            ' row 5 to "nm" when row 3 is not "Open".
                            Case 31, 32, 33, 34
                                If .Item(c, 3).Value = "Open" Then
                                    If .Item(c, 5).Value = "パルス" Then
                                        .Item(c, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS(c, 4).ReadOnly = True
                                    Else
                                        .Item(c, 4).Style.BackColor = System.Drawing.Color.White
                                        FGridMS(c, 4).ReadOnly = False
                                    End If
                                Else
                                    .Item(c, 4).Style.BackColor = System.Drawing.Color.LightGray
                                    FGridMS(c, 4).ReadOnly = True
                                    .Item(c, 5).Value = "nm"
                                End If
                            ' Any other MarkType also handles only the current column, using "μｍ"
                            ' as the reset unit.
                            Case Else
                                If .Item(c, 3).Value = "Open" Then
                                    If .Item(c, 5).Value = "パルス" Then
                                        .Item(c, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS(c, 4).ReadOnly = True
                                    Else
                                        .Item(c, 4).Style.BackColor = System.Drawing.Color.White
                                        FGridMS(c, 4).ReadOnly = False
                                    End If
                                Else
                                    .Item(c, 4).Style.BackColor = System.Drawing.Color.LightGray
                                    FGridMS(c, 4).ReadOnly = True
                                    .Item(c, 5).Value = "μｍ"
                                End If

                        End Select

                    Else
                        Select Case MarkType
                            Case 12, 13, 14
                                ' Resource-string version of the 12 to 14 branch: every column
                                ' from 2 onward receives the chosen text, and a column that is not
                                ' "Open" gets str195 in row 5.
                                For i = 2 To .ColumnCount - 1
                                    .Item(i, 3).Value = CmbInputMS.Text
                                    If .Item(i, 3).Value = "Open" Then
                                        If .Item(i, 5).Value = My.Resources.str194 Then
                                            .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                                            FGridMS(i, 4).ReadOnly = True
                                        Else
                                            .Item(i, 4).Style.BackColor = System.Drawing.Color.White
                                            FGridMS(i, 4).ReadOnly = False
                                        End If
                                    Else
                                        .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS(i, 4).ReadOnly = True
                                        .Item(i, 5).Value = My.Resources.str195
                                    End If
                                Next i
                            Case 31, 32, 33, 34
                                If .Item(c, 3).Value = "Open" Then
                                    If .Item(c, 5).Value = My.Resources.str194 Then
                                        .Item(c, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS(c, 4).ReadOnly = True
                                    Else
                                        .Item(c, 4).Style.BackColor = System.Drawing.Color.White
                                        FGridMS(c, 4).ReadOnly = False
                                    End If
                                Else
                                    .Item(c, 4).Style.BackColor = System.Drawing.Color.LightGray
                                    FGridMS(c, 4).ReadOnly = True
                                    .Item(c, 5).Value = "nm"
                                End If

                            Case Else
                                If .Item(c, 3).Value = "Open" Then
                                    If .Item(c, 5).Value = My.Resources.str194 Then
                                        .Item(c, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS(c, 4).ReadOnly = True
                                    Else
                                        .Item(c, 4).Style.BackColor = System.Drawing.Color.White
                                        FGridMS(c, 4).ReadOnly = False
                                    End If
                                Else
                                    .Item(c, 4).Style.BackColor = System.Drawing.Color.LightGray
                                    FGridMS(c, 4).ReadOnly = True
                                    .Item(c, 5).Value = My.Resources.str195
                                End If
                        End Select
                    End If

                ' Example: index 0 chosen in row 5 of column 2 greys cell (2, 4) and makes it
                ' read-only, while any other index reopens it. Unlike row 3, this does not change
                ' row 5's unit.
                Case 5
                    If CmbInputMS.SelectedIndex = 0 Then
                        .Item(c, 4).Style.BackColor = System.Drawing.Color.LightGray
                        FGridMS(c, 4).ReadOnly = True
                    Else
                        .Item(c, 4).Style.BackColor = System.Drawing.Color.White
                        FGridMS(c, 4).ReadOnly = False
                    End If
                Case Else
            End Select
        End With
        Call SetNotUseProperty(FGridMS)
        CmbInputMS.Visible = False
        FGridMS.Focus()
        Exit Sub

PROC_ERR:
        MsgBox("[" & Me.Text & " CmbInputMS_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
    End Sub
	
	Private Sub CmbInputMS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInputMS.Leave
        CmbInputMS.Visible = False
    End Sub
	
	''' <summary>
	''' After the row-1 switch, rows 3 to 9 of all data columns are recoloured from a scan of row 1
	''' instead of from the edited cell. The outcome is therefore the same whichever row was
	''' changed.
	''' </summary>
	Private Sub CmbInputOMEC_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInputOMEC.SelectedIndexChanged
        On Error GoTo PROC_ERR

        Dim i As Short
        Dim k As Short
        Dim c As Short
        Dim r As Short
        Dim t As Boolean

        With FGridOMEC
            r = .CurrentCellAddress.Y
            c = .CurrentCellAddress.X
            .CurrentCell.Value = CmbInputOMEC.Text

            Select Case .CurrentCellAddress.Y
                Case 1
                    If CmbInputOMEC.SelectedIndex = 1 Then
                        For i = 1 To .RowCount - 1
                            .Item(c, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
                        Next 
                        .Columns(c).ReadOnly = True
                        FGridOMEC(c, 1).ReadOnly = False
                    Else
                        For i = 1 To .RowCount - 1
                            .Item(c, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
                        Next 
                        .Columns(c).ReadOnly = False
                    End If
                ' Rows 2, 3 and 4 have no per-row handling: Exit Select only ends the Select, and
                ' the scan below still runs.
                Case 2
                    Exit Select
                Case 3
                    Exit Select
                Case 4
                    Exit Select
            End Select

            ' t becomes True as soon as any column from 2 onward has row 1 equal to "使用する" or to
            ' resource string str564, and the scan stops at the first match.
            t = False
            For i = 2 To .ColumnCount - 1
                If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
                    t = True
                    Exit For
                End If
            Next i

            ' Example: with columns 0 to 3 and only column 3 set in row 1, t is True and rows 3 to
            ' 9 of columns 2 and 3 turn black. With no column set, those rows all turn red. When t
            ' is True, this overrides the red painted by the row-1 switch in rows 3 to 9. The
            ' loops need at least ten rows, and fewer raise an index error that goes to PROC_ERR.
            If t = True Then
                For i = 2 To .ColumnCount - 1
                    For k = 3 To 9
                        .Item(i, k).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
                    Next
                Next i
            Else
                For i = 2 To .ColumnCount - 1
                    For k = 3 To 9
                        .Item(i, k).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
                    Next
                Next i
            End If

        End With
        Call SetNotUseProperty(FGridOMEC)
        CmbInputOMEC.Visible = False
        FGridOMEC.Focus()
        Exit Sub

PROC_ERR:
        MsgBox("[" & Me.Text & " CmbInputOMEC_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)

    End Sub
	
	Private Sub CmbInputOMEC_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInputOMEC.Leave
        CmbInputOMEC.Visible = False

    End Sub
	
	''' <summary>
	''' Follows the same flow as the 102 handler, on FGridPKA, with the difference confined to row
	''' 4.
	''' </summary>
	Private Sub CmbInputPKA_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInputPKA.SelectedIndexChanged
		On Error GoTo PROC_ERR
		
		Dim i As Short
		Dim c As Short
		Dim r As Short
		
		With FGridPKA
			r = .CurrentCellAddress.Y
			c = .CurrentCellAddress.X
			.CurrentCell.Value = CmbInputPKA.Text
			Select Case .CurrentCellAddress.Y
				Case 1
                    If CmbInputPKA.SelectedIndex = 1 Then
                        For i = 1 To .RowCount - 1
                            .Item(c, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
                        Next 
                        .Columns(c).ReadOnly = True
                        FGridPKA(c, 1).ReadOnly = False
                    Else
                        For i = 1 To .RowCount - 1
                            .Item(c, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
                        Next 
                        .Columns(c).ReadOnly = False
                    End If
                ' Here index 0 only greys row 3 and other indexes only whiten it; the cell's
                ' read-only state is left unchanged in both cases.
                Case 4
                    If CmbInputPKA.SelectedIndex = 0 Then
                        .Item(c, 3).Style.BackColor = System.Drawing.Color.LightGray
                    Else
                        .Item(c, 3).Style.BackColor = System.Drawing.Color.White
                    End If
            End Select
        End With
        Call SetNotUseProperty(FGridPKA)
        CmbInputPKA.Visible = False
        FGridPKA.Focus()
        Exit Sub

PROC_ERR:
        MsgBox("[" & Me.Text & " CmbInputPKA_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
    End Sub
	
	''' <summary>
	''' Hides the editor only, so the current cell keeps its value.
	''' </summary>
	Private Sub CmbInputPKA_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInputPKA.Leave
		CmbInputPKA.Visible = False
	End Sub
End Class
