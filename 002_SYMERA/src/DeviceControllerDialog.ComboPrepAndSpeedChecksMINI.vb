' Builds the drop-down choices for the editable cells of several settings grids (FGrid2XX,
' FGridMS, FGridOMEC, FGridPKA) and checks speed values typed into those settings. Each ReadyInput
' method first calls SetInputArea with its grid and combo, then looks at the current cell's row.
' For rows that take a fixed choice, it fills the combo, preselects the item that matches the
' cell's current text, and shows and focuses the combo. Every choice list comes in two forms:
' Japanese literals when Langage is True, and resource strings otherwise. CheckSpeed_MINI tests
' one speed string and CheckSpeed_MINI2 tests whether two speeds fall in the same range; both
' return 0 for accepted and 1 after showing a warning.
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Works on FGrid2XX and CmbInput2XX. Only rows 1, 4 and 15 get a combo; on any other row
    ''' nothing is added and the combo is not shown.
    ''' </summary>
    Private Sub ReadyInput2XX()

        ' SetInputArea runs before any item is added, so the items and selection below are applied
        ' to the combo as it stands after that call.
        SetInputArea(FGrid2XX, CmbInput2XX)

        With FGrid2XX
            ' The row index alone picks the choice list, so moving a setting to another row of
            ' FGrid2XX means changing these case numbers as well.
            Select Case .CurrentCell.RowIndex
                Case 1 'Unit
                    ' Both branches add the items in the same order, so index 0 and index 1 mean
                    ' the same choice whatever Langage is.
                    If Langage = True Then
                        CmbInput2XX.Items.Add("使用する")
                        CmbInput2XX.Items.Add("使用しない")
                        ' The cell text is compared as a string. Only an exact match with the
                        ' first item selects index 0, and any other text, including text in the
                        ' other language, falls to index 1.
                        If .CurrentCell.Value = "使用する" Then
                            CmbInput2XX.SelectedIndex = 0
                        Else
                            CmbInput2XX.SelectedIndex = 1
                        End If
                    Else
                        CmbInput2XX.Items.Add(My.Resources.str564)
                        CmbInput2XX.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then
                            CmbInput2XX.SelectedIndex = 0
                        Else
                            CmbInput2XX.SelectedIndex = 1
                        End If
                    End If
                    CmbInput2XX.Visible = True
                    CmbInput2XX.Focus()
                ' Three choices here. The cell text picks index 0 or 1 on an exact match, and
                ' anything else selects index 2. For example, a cell holding "度" or an unknown
                ' string both end on the third item.
                Case 4  'Z pulse
                    If Langage = True Then
                        CmbInput2XX.Items.Add("パルス")
                        ' This literal ends in a full-width ｍ, so a cell only matches index 1 if
                        ' it holds that same character, not an ASCII m.
                        CmbInput2XX.Items.Add("μｍ")
                        CmbInput2XX.Items.Add("度")
                        If .CurrentCell.Value = "パルス" Then
                            CmbInput2XX.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = "μｍ" Then
                            CmbInput2XX.SelectedIndex = 1
                        Else
                            CmbInput2XX.SelectedIndex = 2
                        End If
                    Else
                        CmbInput2XX.Items.Add(My.Resources.str194)
                        CmbInput2XX.Items.Add(My.Resources.str195)
                        CmbInput2XX.Items.Add(My.Resources.str590)
                        If .CurrentCell.Value = My.Resources.str194 Then
                            CmbInput2XX.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = My.Resources.str195 Then
                            CmbInput2XX.SelectedIndex = 1
                        Else
                            CmbInput2XX.SelectedIndex = 2
                        End If
                    End If
                    CmbInput2XX.Visible = True
                    CmbInput2XX.Focus()

                ' Same two-item pattern as row 1 but with a different pair: an exact match on the
                ' first item gives index 0, and everything else gives index 1.
                Case 15 'Rotate Cross fade
                    If Langage = True Then
                        CmbInput2XX.Items.Add("する")
                        CmbInput2XX.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then
                            CmbInput2XX.SelectedIndex = 0
                        Else
                            CmbInput2XX.SelectedIndex = 1
                        End If
                    Else
                        CmbInput2XX.Items.Add(My.Resources.str568)
                        CmbInput2XX.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then
                            CmbInput2XX.SelectedIndex = 0
                        Else
                            CmbInput2XX.SelectedIndex = 1
                        End If
                    End If
                    CmbInput2XX.Visible = True
                    CmbInput2XX.Focus()
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Uses the same grid and combo as ReadyInput2XX and the same rows 1 and 15, but row 4 offers a
    ''' different unit list.
    ''' </summary>
    Private Sub ReadyInputBio()

        SetInputArea(FGrid2XX, CmbInput2XX)

        With FGrid2XX
            Select Case .CurrentCell.RowIndex
                Case 1 'Unit
                    If Langage = True Then
                        CmbInput2XX.Items.Add("使用する")
                        CmbInput2XX.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then
                            CmbInput2XX.SelectedIndex = 0
                        Else
                            CmbInput2XX.SelectedIndex = 1
                        End If
                    Else
                        CmbInput2XX.Items.Add(My.Resources.str564)
                        CmbInput2XX.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then
                            CmbInput2XX.SelectedIndex = 0
                        Else
                            CmbInput2XX.SelectedIndex = 1
                        End If
                    End If
                    CmbInput2XX.Visible = True
                    CmbInput2XX.Focus()
                ' Rows 3 and 9 are listed but do nothing, so for them the combo is neither filled
                ' nor shown, just as for rows not listed.
                Case 3
                Case 4  'Z pulse
                    If Langage = True Then
                        ' Only two units here. The literal "mm" is the same in both language
                        ' branches, so a cell reading "mm" selects index 0 in either language.
                        CmbInput2XX.Items.Add("mm")
                        CmbInput2XX.Items.Add("μｍ")
                        If .CurrentCell.Value = "mm" Then
                            CmbInput2XX.SelectedIndex = 0
                        Else
                            CmbInput2XX.SelectedIndex = 1
                        End If
                    Else
                        CmbInput2XX.Items.Add("mm")
                        ' Any text other than "mm" selects index 1, including a value left over
                        ' from the three-item list used by ReadyInput2XX.
                        CmbInput2XX.Items.Add(My.Resources.str195)
                        If .CurrentCell.Value = "mm" Then
                            CmbInput2XX.SelectedIndex = 0
                        Else
                            CmbInput2XX.SelectedIndex = 1
                        End If
                    End If
                    CmbInput2XX.Visible = True
                    CmbInput2XX.Focus()
                Case 9
                Case 15 'Rotate Cross fade
                    If Langage = True Then
                        CmbInput2XX.Items.Add("する")
                        CmbInput2XX.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then
                            CmbInput2XX.SelectedIndex = 0
                        Else
                            CmbInput2XX.SelectedIndex = 1
                        End If
                    Else
                        CmbInput2XX.Items.Add(My.Resources.str568)
                        CmbInput2XX.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then
                            CmbInput2XX.SelectedIndex = 0
                        Else
                            CmbInput2XX.SelectedIndex = 1
                        End If
                    End If
                    CmbInput2XX.Visible = True
                    CmbInput2XX.Focus()
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Handles FGridMS. d_MarkType values 31 to 34 hand the whole job to ReadyInputFINE; every
    ''' other value uses the micrometre lists below.
    ''' </summary>
    Private Sub ReadyInputMS()


        ' Exit Sub after the hand-off keeps SetInputArea and the row handling from running a
        ' second time for the same cell.
        If d_MarkType = 31 Or d_MarkType = 32 Or d_MarkType = 33 Or d_MarkType = 34 Then
            ReadyInputFINE()
            Exit Sub
        End If


        ' Rows 1, 3, 5 and 16 get a combo in this grid, so the row numbers differ from the 2XX
        ' grid by one from row 5 onward.
        SetInputArea(FGridMS, CmbInputMS)

        With FGridMS
            Select Case .CurrentCell.RowIndex
                Case 1 'Unit
                    If Langage = True Then
                        CmbInputMS.Items.Add("使用する")
                        CmbInputMS.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then
                            CmbInputMS.SelectedIndex = 0
                        Else
                            CmbInputMS.SelectedIndex = 1
                        End If
                    Else
                        CmbInputMS.Items.Add(My.Resources.str564)
                        CmbInputMS.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then
                            CmbInputMS.SelectedIndex = 0
                        Else
                            CmbInputMS.SelectedIndex = 1
                        End If
                    End If
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()
                ' This pair is not language dependent. "Open" selects index 0 and anything else
                ' selects index 1. Row 5 of the same column reads this row's text.
                Case 3  'LumiMemory
                    CmbInputMS.Items.Add("Open")
                    CmbInputMS.Items.Add("Close")
                    If .CurrentCell.Value = "Open" Then  'LumiMemory
                        CmbInputMS.SelectedIndex = 0
                    Else
                        CmbInputMS.SelectedIndex = 1
                    End If
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()
                ' The list depends on row 3 of the same column, not on the current cell. When row
                ' 3 reads exactly "Open", three units are offered; otherwise only one.
                Case 5  'Z pulse
                    If Langage = True Then
                        ' Three ElseIf tests with no final Else: if the cell text matches none of
                        ' the three items, SelectedIndex is not assigned here.
                        If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then    'Z pulse
                            CmbInputMS.Items.Add("パルス")
                            CmbInputMS.Items.Add("μｍ")
                            CmbInputMS.Items.Add("度")
                            If .CurrentCell.Value = "パルス" Then
                                CmbInputMS.SelectedIndex = 0
                            ElseIf .CurrentCell.Value = "μｍ" Then
                                CmbInputMS.SelectedIndex = 1
                            ElseIf .CurrentCell.Value = "度" Then
                                CmbInputMS.SelectedIndex = 2
                            End If
                        Else                                                        'Dist/angle
                            ' With row 3 not "Open", the single micrometre item is added and
                            ' always selected, whatever the cell currently says.
                            CmbInputMS.Items.Add("μｍ")
                            CmbInputMS.SelectedIndex = 0
                        End If
                    Else
                        ' Same test on row 3 as the Japanese branch. The "Open" literal is
                        ' compared in both languages because row 3 stores that literal.
                        If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then   'Z pulse
                            CmbInputMS.Items.Add(My.Resources.str194)
                            CmbInputMS.Items.Add(My.Resources.str195)
                            CmbInputMS.Items.Add(My.Resources.str590)
                            If .CurrentCell.Value = My.Resources.str194 Then
                                CmbInputMS.SelectedIndex = 0
                            ElseIf .CurrentCell.Value = My.Resources.str195 Then
                                CmbInputMS.SelectedIndex = 1
                            ElseIf .CurrentCell.Value = My.Resources.str590 Then
                                CmbInputMS.SelectedIndex = 2
                            End If
                        Else                                                        'Dist/angle
                            ' The single fallback item reuses the resource string that holds the
                            ' second slot of the three-item list.
                            CmbInputMS.Items.Add(My.Resources.str195)
                            CmbInputMS.SelectedIndex = 0
                        End If
                    End If
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()
                ' Row 16 in this grid plays the role row 15 plays in FGrid2XX: an exact match on
                ' the first item gives index 0, and anything else gives index 1.
                Case 16 'Rotate Cross fade
                    If Langage = True Then
                        CmbInputMS.Items.Add("する")
                        CmbInputMS.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then
                            CmbInputMS.SelectedIndex = 0
                        Else
                            CmbInputMS.SelectedIndex = 1
                        End If
                    Else
                        CmbInputMS.Items.Add(My.Resources.str568)
                        CmbInputMS.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then
                            CmbInputMS.SelectedIndex = 0
                        Else
                            CmbInputMS.SelectedIndex = 1
                        End If
                    End If
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Reached only from ReadyInputMS when d_MarkType is 31 to 34. It uses the same grid, combo and
    ''' rows as ReadyInputMS, but the distance unit is "nm".
    ''' </summary>
    Private Sub ReadyInputFINE()

        SetInputArea(FGridMS, CmbInputMS)

        With FGridMS
            Select Case .CurrentCell.RowIndex
                Case 1
                    If Langage = True Then
                        CmbInputMS.Items.Add("使用する")
                        CmbInputMS.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then
                            CmbInputMS.SelectedIndex = 0
                        Else
                            CmbInputMS.SelectedIndex = 1
                        End If
                    Else
                        CmbInputMS.Items.Add(My.Resources.str564)
                        CmbInputMS.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then
                            CmbInputMS.SelectedIndex = 0
                        Else
                            CmbInputMS.SelectedIndex = 1
                        End If
                    End If
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()
                Case 3  'LumiMemory
                    CmbInputMS.Items.Add("Open")
                    CmbInputMS.Items.Add("Close")
                    If .CurrentCell.Value = "Open" Then  'LumiMemory
                        CmbInputMS.SelectedIndex = 0
                    Else
                        CmbInputMS.SelectedIndex = 1
                    End If
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()
                ' Like ReadyInputMS row 5: row 3 of this column decides between three items and a
                ' single one. With no final Else, text matching none of the three leaves
                ' SelectedIndex unassigned.
                Case 5  'Z pulse
                    If Langage = True Then
                        If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then    'Z pulse
                            CmbInputMS.Items.Add("パルス")
                            ' "nm" is a plain literal in both language branches. A cell that still
                            ' holds a micrometre unit from the ReadyInputMS list matches nothing
                            ' here.
                            CmbInputMS.Items.Add("nm")
                            CmbInputMS.Items.Add("度")
                            If .CurrentCell.Value = "パルス" Then
                                CmbInputMS.SelectedIndex = 0
                            ElseIf .CurrentCell.Value = "nm" Then
                                CmbInputMS.SelectedIndex = 1
                            ElseIf .CurrentCell.Value = "度" Then
                                CmbInputMS.SelectedIndex = 2
                            End If
                        Else                                                    'Dist/angle
                            CmbInputMS.Items.Add("nm")
                            CmbInputMS.SelectedIndex = 0
                        End If
                    Else
                        If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then   'Z pulse
                            CmbInputMS.Items.Add(My.Resources.str194)
                            ' Only the first and third slots come from resources, and the middle
                            ' slot keeps the same "nm" literal as the Japanese branch.
                            CmbInputMS.Items.Add("nm")
                            CmbInputMS.Items.Add(My.Resources.str590)
                            If .CurrentCell.Value = My.Resources.str194 Then
                                CmbInputMS.SelectedIndex = 0
                            ElseIf .CurrentCell.Value = "nm" Then
                                CmbInputMS.SelectedIndex = 1
                            ElseIf .CurrentCell.Value = My.Resources.str590 Then
                                CmbInputMS.SelectedIndex = 2
                            End If
                        Else                                                    'Dist/angle
                            ' When row 3 is not "Open", "nm" is the only choice and is always
                            ' preselected.
                            CmbInputMS.Items.Add("nm")
                            CmbInputMS.SelectedIndex = 0
                        End If
                    End If
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()
                Case 16 'Rotate Cross fade
                    If Langage = True Then
                        CmbInputMS.Items.Add("する")
                        CmbInputMS.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then
                            CmbInputMS.SelectedIndex = 0
                        Else
                            CmbInputMS.SelectedIndex = 1
                        End If
                    Else
                        CmbInputMS.Items.Add(My.Resources.str568)
                        CmbInputMS.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then
                            CmbInputMS.SelectedIndex = 0
                        Else
                            CmbInputMS.SelectedIndex = 1
                        End If
                    End If
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Handles FGridOMEC. Rows 1, 4 and 13 get a combo, and row 3 is an explicit no-op like any
    ''' unlisted row.
    ''' </summary>
    Private Sub ReadyInputOMEC()

        SetInputArea(FGridOMEC, CmbInputOMEC)

        With FGridOMEC
            Select Case .CurrentCell.RowIndex
                Case 1 'Unit
                    If Langage = True Then
                        CmbInputOMEC.Items.Add("使用する")
                        CmbInputOMEC.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then
                            CmbInputOMEC.SelectedIndex = 0
                        Else
                            CmbInputOMEC.SelectedIndex = 1
                        End If
                    Else
                        CmbInputOMEC.Items.Add(My.Resources.str564)
                        CmbInputOMEC.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then
                            CmbInputOMEC.SelectedIndex = 0
                        Else
                            CmbInputOMEC.SelectedIndex = 1
                        End If
                    End If
                    CmbInputOMEC.Visible = True
                    CmbInputOMEC.Focus()
                Case 3
                ' Only two units are offered here. With no final Else, a cell text matching
                ' neither item leaves SelectedIndex unassigned, unlike ReadyInput2XX, which falls
                ' back to the last item.
                Case 4  'Z pulse
                    If Langage = True Then
                        CmbInputOMEC.Items.Add("パルス")
                        CmbInputOMEC.Items.Add("μｍ")
                        If .CurrentCell.Value = "パルス" Then
                            CmbInputOMEC.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = "μｍ" Then
                            CmbInputOMEC.SelectedIndex = 1
                        End If
                    Else
                        CmbInputOMEC.Items.Add(My.Resources.str194)
                        CmbInputOMEC.Items.Add(My.Resources.str195)
                        If .CurrentCell.Value = My.Resources.str194 Then
                            CmbInputOMEC.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = My.Resources.str195 Then
                            CmbInputOMEC.SelectedIndex = 1
                        End If
                    End If
                    CmbInputOMEC.Visible = True
                    CmbInputOMEC.Focus()

                ' Row 13 carries the same two-item choice as row 15 of FGrid2XX and row 16 of
                ' FGridMS: an exact match on the first item selects index 0, and anything else
                ' selects index 1.
                Case 13 'Rotate Cross fade
                    If Langage = True Then
                        CmbInputOMEC.Items.Add("する")
                        CmbInputOMEC.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then
                            CmbInputOMEC.SelectedIndex = 0
                        Else
                            CmbInputOMEC.SelectedIndex = 1
                        End If
                    Else
                        CmbInputOMEC.Items.Add(My.Resources.str568)
                        CmbInputOMEC.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then
                            CmbInputOMEC.SelectedIndex = 0
                        Else
                            CmbInputOMEC.SelectedIndex = 1
                        End If
                    End If
                    CmbInputOMEC.Visible = True
                    CmbInputOMEC.Focus()
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Handles FGridPKA, using rows 1, 4 and 8. Row 4 uses the same three-unit list and fallback as
    ''' ReadyInput2XX.
    ''' </summary>
    Private Sub ReadyInputPKA()

        SetInputArea(FGridPKA, CmbInputPKA)

        With FGridPKA
            Select Case .CurrentCell.RowIndex
                Case 1 'Unit
                    If Langage = True Then
                        CmbInputPKA.Items.Add("使用する")
                        CmbInputPKA.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then
                            CmbInputPKA.SelectedIndex = 0
                        Else
                            CmbInputPKA.SelectedIndex = 1
                        End If
                    Else
                        CmbInputPKA.Items.Add(My.Resources.str564)
                        CmbInputPKA.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then
                            CmbInputPKA.SelectedIndex = 0
                        Else
                            CmbInputPKA.SelectedIndex = 1
                        End If
                    End If
                    CmbInputPKA.Visible = True
                    CmbInputPKA.Focus()
                ' Pulse, micrometre and a third unit. Exact matches give index 0 or 1, and any
                ' other cell text lands on index 2.
                Case 4  'Z pulse
                    If Langage = True Then
                        CmbInputPKA.Items.Add("パルス")
                        CmbInputPKA.Items.Add("μｍ")
                        CmbInputPKA.Items.Add("度")
                        If .CurrentCell.Value = "パルス" Then
                            CmbInputPKA.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = "μｍ" Then
                            CmbInputPKA.SelectedIndex = 1
                        Else
                            CmbInputPKA.SelectedIndex = 2
                        End If
                    Else
                        CmbInputPKA.Items.Add(My.Resources.str194)
                        CmbInputPKA.Items.Add(My.Resources.str195)
                        CmbInputPKA.Items.Add(My.Resources.str590)

                        If .CurrentCell.Value = My.Resources.str194 Then
                            CmbInputPKA.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = My.Resources.str195 Then
                            CmbInputPKA.SelectedIndex = 1
                        Else
                            CmbInputPKA.SelectedIndex = 2
                        End If
                    End If
                    CmbInputPKA.Visible = True
                    CmbInputPKA.Focus()

                ' Row 8 in this grid holds the two-item choice that sits at row 15, 16 or 13 in
                ' the other grids.
                Case 8 'Rotate Cross fade
                    If Langage = True Then
                        CmbInputPKA.Items.Add("する")
                        CmbInputPKA.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then
                            CmbInputPKA.SelectedIndex = 0
                        Else
                            CmbInputPKA.SelectedIndex = 1
                        End If
                    Else
                        CmbInputPKA.Items.Add(My.Resources.str568)
                        CmbInputPKA.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then
                            CmbInputPKA.SelectedIndex = 0
                        Else
                            CmbInputPKA.SelectedIndex = 1
                        End If
                    End If
                    CmbInputPKA.Visible = True
                    CmbInputPKA.Focus()
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Returns 0 when SpeedVal is accepted and 1 after a warning box. SpeedVal is passed ByRef but
    ''' is only read. Accepted values are numeric text of at most four characters whose value lies
    ''' in 1 to 125 or 2000 to 8000.
    ''' </summary>
    Private Function CheckSpeed_MINI(ByRef SpeedVal As String) As Short
        ' Starts at 0, so the empty Then branch of the range test leaves the result as success.
        CheckSpeed_MINI = 0
        Dim msg As String
        ' The same message is used by all three rejection paths, so the user sees the allowed
        ' ranges whichever test failed.
        If Langage = True Then
            msg = "速度：1～125または2000～8000"
        Else
            msg = My.Resources.str562 & " : 1 -> 125 or 2000 -> 8000"
        End If
        ' The tests run in order. A non-numeric string stops at the first, and a numeric string
        ' longer than four characters stops at the second before any range is checked. For
        ' example, "10000" fails on length and "8001" fails on range.
        If IsNumeric(SpeedVal) = False Then
            MsgBox(msg, vbExclamation, My.Application.Info.Title)
            CheckSpeed_MINI = 1
        ElseIf Len(SpeedVal) > 4 Then
            MsgBox(msg, vbExclamation, My.Application.Info.Title)
            CheckSpeed_MINI = 1
        ElseIf Val(SpeedVal) >= 1 And Val(SpeedVal) <= 125 Or Val(SpeedVal) >= 2000 And Val(SpeedVal) <= 8000 Then
        Else
            ' In the range test above, And binds tighter than Or, so it reads as (1 to 125) Or
            ' (2000 to 8000). Worked cases: "125" and "2000" pass, while "126", "1999" and "0"
            ' reach this warning. "1.5" passes, because Val gives 1.5, which lies inside 1 to 125.
            MsgBox(msg, vbExclamation, My.Application.Info.Title)
            CheckSpeed_MINI = 1
        End If
    End Function
    ''' <summary>
    ''' Returns 1 after a warning when the two speeds fall in different bands, and 0 otherwise. Both
    ''' parameters are ByRef but only read. It does not check the ranges itself; it only compares
    ''' which band each value is in.
    ''' </summary>
    Private Function CheckSpeed_MINI2(ByRef SpeedVal1 As String, ByRef SpeedVal2 As String) As Short
        ' Starts at 0, so two values in the same band return success without any message.
        CheckSpeed_MINI2 = 0
        Dim step1 As Short
        Dim step2 As Short
        ' Band 1 is 1 to 125 by Val. Every other value goes to band 2, including 0, 500 and
        ' non-numeric text, which Val turns into 0 when it has no leading digits.
        If Val(SpeedVal1) >= 1 And Val(SpeedVal1) <= 125 Then
            step1 = 1
        Else
            step1 = 2
        End If
        ' The same banding is applied to the second speed, so the comparison below is symmetric.
        If Val(SpeedVal2) >= 1 And Val(SpeedVal2) <= 125 Then
            step2 = 1
        Else
            step2 = 2
        End If
        ' For example, 100 and 3000 give bands 1 and 2 and are rejected, while 3000 and 8000 share
        ' band 2 and pass. 500 and 3000 also pass, since both count as band 2 here even though 500
        ' fails CheckSpeed_MINI.
        If step1 <> step2 Then
            If Langage = True Then
                MsgBox("速度：1軸と2軸で同じ範囲（1～125または2000～8000）", vbExclamation, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1005, vbExclamation, My.Application.Info.Title)
            End If
            ' Set only after the message is shown, so a return of 1 always means the user has
            ' already been warned.
            CheckSpeed_MINI2 = 1
        End If

    End Function


End Class
