''' <summary>
''' Edits the settings of a graphic axis control as a dialog: the caller fills the public
''' properties, shows the form, then reads the properties back. Load copies the properties into the
''' combo boxes, text boxes, option buttons and color buttons, and builds WkAxisList so each axis
''' combo index maps to a connected axis number. The color buttons write their picks straight into
''' the color properties. OK runs CheckInput, copies the other controls back and sets Answer to
''' True, while Cancel sets Answer to False. When Langage is True the message boxes show built-in
''' Japanese text and Set_Fontvalue changes the font character set; otherwise captions come from
''' resources.
''' </summary>
Friend Class GraphicAxisCtlSettingsForm
	Inherits System.Windows.Forms.Form
	
	Private Sub Set_Fontvalue()

		' On Error Resume Next lets the loop go on past any control whose font cannot be changed.
		On Error Resume Next
		
		Dim ctlActive As System.Windows.Forms.Control
		
        ' Rebuilds the form font with GDI character set 128; the loop visits only the direct
        ' children in Me.Controls, not controls nested inside them.
        Me.Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeGdiCharSet(Me.Font, 128)
		
		For Each ctlActive In Me.Controls
            ctlActive.Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeGdiCharSet(ctlActive.Font, 128)
		Next ctlActive
		
	End Sub
	
    ''' <summary>
    ''' One slot each for X, Y and Z (index 0 to 2) holding the assigned axis number, where 0 means
    ''' "None".
    ''' </summary>
    Private d_Axis(2) As Short
    ''' <summary>
    ''' Display range per X/Y/Z; TxtArea_Validating keeps each value above 0 and below 100000000.
    ''' </summary>
    Private d_Area(2) As Double
    ''' <summary>
    ''' True when the first direction combo of that axis has index 0 selected.
    ''' </summary>
    Private d_Dir(2) As Boolean
    Private d_Grid As Boolean
    Private d_GridInterval As Double
    ''' <summary>
    ''' Colors are kept as OLE color integers and converted with ColorTranslator for display.
    ''' </summary>
    Private d_GridColor As Integer
    Private d_GridJikuColor As Integer
    Private d_AreaBackColor As Integer
    Private d_Snap As Boolean
    ''' <summary>
    ''' TxtMemoryNum_Validating keeps this between 10 and 1000.
    ''' </summary>
    Private d_MemoryNum As Short
    ''' <summary>
    ''' Load reads these three arrays only at indexes 1 to 4, so slot 0 is never read by this form's
    ''' code.
    ''' </summary>
    Private d_Connect(4) As Boolean
    Private d_AxisName(4) As String
    Private d_Unit(4) As String
    ''' <summary>
    ''' Stays False unless OK passes CheckInput, so the caller can tell a confirmed dialog from a
    ''' cancelled or closed one.
    ''' </summary>
    Private d_Answer As Boolean

    Public Property Answer() As Boolean
        Get
            Answer = d_Answer
        End Get
        Set(ByVal Value As Boolean)
            d_Answer = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps a CmbAxis item index to an axis number: slot 0 stays 0 for "None", the slots from 1
    ''' take the connected axes in order, and unused slots stay 0.
    ''' </summary>
    Private WkAxisList(4) As Short
    ''' <summary>
    ''' As the default property it lets the form be indexed directly, as Me(i); XYZ must be 0 to 2
    ''' or the array access throws.
    ''' </summary>
    Default Public Property Axis(ByVal XYZ As Short) As Short
        Get
            Axis = d_Axis(XYZ)
        End Get
        Set(ByVal Value As Short)
            d_Axis(XYZ) = Value
        End Set
    End Property
    Public Property Area(ByVal XYZ As Short) As Double
        Get
            Area = d_Area(XYZ)
        End Get
        Set(ByVal Value As Double)
            d_Area(XYZ) = Value
        End Set
    End Property
    Public Property AxisDir(ByVal XYZ As Short) As Boolean
        Get
            AxisDir = d_Dir(XYZ)
        End Get
        Set(ByVal Value As Boolean)
            d_Dir(XYZ) = Value
        End Set
    End Property
    Public Property Grid() As Boolean
        Get
            Grid = d_Grid
        End Get
        Set(ByVal Value As Boolean)
            d_Grid = Value
        End Set
    End Property
    Public Property GridInterval() As Double
        Get
            GridInterval = d_GridInterval
        End Get
        Set(ByVal Value As Double)
            d_GridInterval = Value
        End Set
    End Property
    Public Property GridColor() As Integer
        Get
            GridColor = d_GridColor
        End Get
        Set(ByVal Value As Integer)
            d_GridColor = Value
        End Set
    End Property
    Public Property GridJikuColor() As Integer
        Get
            GridJikuColor = d_GridJikuColor
        End Get
        Set(ByVal Value As Integer)
            d_GridJikuColor = Value
        End Set
    End Property
    Public Property AreaBackColor() As Integer
        Get
            AreaBackColor = d_AreaBackColor
        End Get
        Set(ByVal Value As Integer)
            d_AreaBackColor = Value
        End Set
    End Property
    Public Property Snap() As Boolean
        Get
            Snap = d_Snap
        End Get
        Set(ByVal Value As Boolean)
            d_Snap = Value
        End Set
    End Property
    Public Property MemoryNum() As Short
        Get
            MemoryNum = d_MemoryNum
        End Get
        Set(ByVal Value As Short)
            d_MemoryNum = Value
        End Set
    End Property
    ''' <summary>
    ''' Axis may run from 0 to 4 here.
    ''' </summary>
    Public Property Connect(ByVal Axis As Short) As Boolean
        Get
            Connect = d_Connect(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_Connect(Axis) = Value
        End Set
    End Property
    Public Property AxisName(ByVal Axis As Short) As String
        Get
            AxisName = d_AxisName(Axis)
        End Get
        Set(ByVal Value As String)
            d_AxisName(Axis) = Value
        End Set
    End Property
    Public Property unit(ByVal Axis As Short) As String
        Get
            unit = d_Unit(Axis)
        End Get
        Set(ByVal Value As String)
            d_Unit(Axis) = Value
        End Set
    End Property


    ''' <summary>
    ''' Also fires while Load sets SelectedIndex, which is why Load fills WkAxisList before it
    ''' selects any item. With WkAxisList {0,1,3,0,0}, choosing item 2 shows unit(3).
    ''' </summary>
    Private Sub CmbAxis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbAxis.SelectedIndexChanged
        Dim Index As Short = CmbAxis.GetIndex(eventSender)
        ' Item 0 is "None", which has no unit.
        If CmbAxis(Index).SelectedIndex = 0 Then
            LblUnit(Index).Text = ""
        Else
            LblUnit(Index).Text = unit(WkAxisList(CmbAxis(Index).SelectedIndex))
        End If
    End Sub

    Private Sub CmdAreaBackColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaBackColor.Click
        ' The dialog opens at the current color. On OK the button face and the property change at
        ' once, not when the form's OK is pressed; cancelling the color dialog leaves both
        ' unchanged.
        CDlColor.Color = System.Drawing.ColorTranslator.FromOle(AreaBackColor)
        If CDlColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CmdAreaBackColor.BackColor = CDlColor.Color
            AreaBackColor = System.Drawing.ColorTranslator.ToOle(CDlColor.Color)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        ' The caller reads Answer as False after Close.
        d_Answer = False
        Me.Close()
    End Sub

    Private Sub CmdGridColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGridColor.Click
        CDlColor.Color = System.Drawing.ColorTranslator.FromOle(GridColor)
        If CDlColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CmdGridColor.BackColor = CDlColor.Color
            GridColor = System.Drawing.ColorTranslator.ToOle(CDlColor.Color)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub CmdGridJikuColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGridJikuColor.Click
        CDlColor.Color = System.Drawing.ColorTranslator.FromOle(GridJikuColor)
        If CDlColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CmdGridJikuColor.BackColor = CDlColor.Color
            GridJikuColor = System.Drawing.ColorTranslator.ToOle(CDlColor.Color)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        Dim Index As Short

        ' When CheckInput fails, nothing is copied back and the form stays open.
        If CheckInput() = False Then Exit Sub

        For Index = 0 To 2
            ' Turns the combo index back into an axis number, so "None" yields 0.
            Axis(Index) = WkAxisList(CmbAxis(Index).SelectedIndex)
            ' CDbl reads the text with the user's culture, the same way IsNumeric checked it.
            Area(Index) = CDbl(TxtArea(Index).Text)
        Next Index
        ' The first direction combo at index 0 means True; CheckInput has already made sure the
        ' second combo differs.
        If CmbDirX(0).SelectedIndex = 0 Then
            AxisDir(0) = True
        Else
            AxisDir(0) = False
        End If
        If CmbDirY(0).SelectedIndex = 0 Then
            AxisDir(1) = True
        Else
            AxisDir(1) = False
        End If
        If CmbDirZ(0).SelectedIndex = 0 Then
            AxisDir(2) = True
        Else
            AxisDir(2) = False
        End If
        ' OptGrid(0) is the "off" choice, matching Load, which checks OptGrid(1) when Grid is
        ' True.
        If OptGrid(0).Checked = True Then
            Grid = False
        Else
            Grid = True
        End If
        GridInterval = CDbl(TxtGrid.Text)
        ' OptSnap(0) likewise means off.
        If OptSnap(0).Checked = True Then
            Snap = False
        Else
            Snap = True
        End If
        ' CShort rounds any fraction the validator let through, with banker's rounding: "10.5"
        ' becomes 10 and "11.5" becomes 12.
        MemoryNum = CShort(TxtMemoryNum.Text)
        Answer = True
        Me.Close()
    End Sub

	Private Sub GraphicAxisCtlSettingsForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Index As Short
        Dim Index2 As Short
        ' Index3 starts at 1 because slot 0 of WkAxisList belongs to "None".
        Dim Index3 As Short = 1

        ' Every CmbAxis gets the same items, "None" and then the name of each connected axis 1 to
        ' 4 in order, so WkAxisList needs filling only on the first pass.
        For Index = 0 To 2
            CmbAxis(Index).Items.Add("None")
            For Index2 = 1 To 4
                If Connect(Index2) = True Then
                    CmbAxis(Index).Items.Add(AxisName(Index2))
                    If Index = 0 Then
                        WkAxisList(Index3) = Index2
                        Index3 = Index3 + 1
                    End If
                End If
            Next Index2
        Next Index

        ' Finds the item whose WkAxisList entry equals the stored axis. For example, Connect(1)
        ' and Connect(3) True give WkAxisList {0,1,3,0,0}, so Axis 3 selects item 2. If nothing
        ' matches, Index2 ends at 5 and "None" is selected; an Axis of 0 matches slot 0 first.
        For Index = 0 To 2
            For Index2 = 0 To 4
                If Axis(Index) = WkAxisList(Index2) Then Exit For
            Next Index2
            If Index2 > 4 Then
                CmbAxis(Index).SelectedIndex = 0
            Else
                CmbAxis(Index).SelectedIndex = Index2
            End If
        Next Index

        For Index = 0 To 2
            TxtArea(Index).Text = CStr(Area(Index))
        Next Index

        ' The two direction combos of an axis are given opposite indexes, the pairing CheckInput
        ' requires.
        If AxisDir(0) = True Then
            CmbDirX(0).SelectedIndex = 0
            CmbDirX(1).SelectedIndex = 1
        Else
            CmbDirX(0).SelectedIndex = 1
            CmbDirX(1).SelectedIndex = 0
        End If
        If AxisDir(1) = True Then
            CmbDirY(0).SelectedIndex = 0
            CmbDirY(1).SelectedIndex = 1
        Else
            CmbDirY(0).SelectedIndex = 1
            CmbDirY(1).SelectedIndex = 0
        End If
        If AxisDir(2) = True Then
            CmbDirZ(0).SelectedIndex = 0
            CmbDirZ(1).SelectedIndex = 1
        Else
            CmbDirZ(0).SelectedIndex = 1
            CmbDirZ(1).SelectedIndex = 0
        End If

        ' Setting Checked raises OptGrid_CheckedChanged, which enables or disables the grid and
        ' snap controls to match.
        If Grid = True Then
            OptGrid(1).Checked = True
        Else
            OptGrid(0).Checked = True
        End If
        TxtGrid.Text = CStr(GridInterval)
        If Snap = True Then
            OptSnap(1).Checked = True
        Else
            OptSnap(0).Checked = True
        End If
        TxtMemoryNum.Text = CStr(MemoryNum)

        ' Converts the stored OLE integers back to colors so each button shows its color.
        CmdGridColor.BackColor = System.Drawing.ColorTranslator.FromOle(GridColor)
        CmdAreaBackColor.BackColor = System.Drawing.ColorTranslator.FromOle(AreaBackColor)
        CmdGridJikuColor.BackColor = System.Drawing.ColorTranslator.FromOle(GridJikuColor)

        ' Resource captions are applied only when Langage is False; otherwise the captions already
        ' on the controls stay.
        If Langage = False Then
            Frame1.Text = My.Resources.str200
            Frame2.Text = My.Resources.str601
            Frame3.Text = My.Resources.str602
            Frame4.Text = My.Resources.str603
            OptGrid(0).Text = My.Resources.str604
            OptGrid(1).Text = My.Resources.str605
            Label5.Text = My.Resources.str271 & ":"
            Frame5.Text = My.Resources.str606
            OptSnap(0).Text = My.Resources.str607
            OptSnap(1).Text = My.Resources.str608
            Frame6.Text = My.Resources.str609
            Label8.Text = My.Resources.str610
            CmdOK.Text = My.Resources.str142
            CmdCancel.Text = My.Resources.str144
			Frame7.Text = My.Resources.str611
			Label10.Text = My.Resources.str612
			Label13.Text = My.Resources.str613
            Label9.Text = My.Resources.str614
        End If
        ' The font charset is changed only after every control has been filled.
        If Langage = True Then
			Set_Fontvalue()
        End If
	End Sub


    Private Sub OptGrid_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptGrid.CheckedChanged
        ' Both buttons of the group raise this event, one being checked and the other unchecked,
        ' and only the newly checked one is handled. Checked is read late-bound because
        ' eventSender is an Object.
        If eventSender.Checked Then
            Dim Index As Short = OptGrid.GetIndex(eventSender)
            ' Turning the grid off forces snap off and locks the snap controls, so OK can set Snap
            ' to True only while Grid is True.
            If Index = 0 Then
                TxtGrid.Enabled = False
                OptSnap(0).Checked = True
                Frame5.Enabled = False
                OptSnap(0).Enabled = False
                OptSnap(1).Enabled = False
            Else
                TxtGrid.Enabled = True
                Frame5.Enabled = True
                OptSnap(0).Enabled = True
                OptSnap(1).Enabled = True
            End If
        End If
    End Sub

    Private Sub TxtArea_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtArea.Validating
        ' Starts from the incoming Cancel so that a cancel set earlier is kept.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = TxtArea.GetIndex(eventSender)

        ' IsNumeric comes first because CDbl cannot read text such as "12abc" and the range test
        ' needs a number.
        If Not IsNumeric(TxtArea(Index).Text) Then
            If Langage = True Then
                MsgBox("表示範囲:0より大きく100000000より小さい値", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str601 & " : Larger than 0 and smaller than 100000000", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        ElseIf CDbl(TxtArea(Index).Text) <= 0 Or CDbl(TxtArea(Index).Text) >= 100000000 Then
            ' This branch is reached only for numeric text. Both ends are excluded, so 0 and
            ' 100000000 fail while 0.5 passes.
            If Langage = True Then
                MsgBox("表示範囲:0より大きく100000000より小さい値", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str601 & " : Larger than 0 and smaller than 100000000", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If

        ' Cancel True keeps focus in the box until a valid value is typed.
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub TxtGrid_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtGrid.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Zero passes here; CheckInput later narrows the interval against the display ranges.
        If Not IsNumeric(TxtGrid.Text) Then
            If Langage = True Then
                MsgBox("グリッド間隔:0以上", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str271 & " : 0 or more", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        ElseIf CDbl(TxtGrid.Text) < 0 Then
            If Langage = True Then
                MsgBox("グリッド間隔:0以上", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str271 & " : 0 or more", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TxtMemoryNum_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtMemoryNum.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Both 10 and 1000 pass; because the test uses CDbl, non-integers such as 10.5 pass as
        ' well.
        If Not IsNumeric(TxtMemoryNum.Text) Then
            If Langage = True Then
                MsgBox("位置記録最大数:10～1000", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str610 & " 10->1000", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        ElseIf CDbl(TxtMemoryNum.Text) < 10 Or CDbl(TxtMemoryNum.Text) > 1000 Then
            If Langage = True Then
                MsgBox("位置記録最大数:10～1000", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str610 & " 10->1000", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Returns False after one message for the first rule broken, in this order: distinct axes,
    ''' opposite directions, then the grid interval range.
    ''' </summary>
    Private Function CheckInput() As Boolean
        Dim MaxLenth As Double
        Dim MinLenth As Double

        CheckInput = True

        ' "None" (index 0) may be chosen for several axes; only real axes must differ, checked
        ' pairwise as X-Y, X-Z and Y-Z.
        If CmbAxis(0).SelectedIndex = 0 Then 'X
        Else
            If CmbAxis(0).SelectedIndex = CmbAxis(1).SelectedIndex Then
                If Langage = True Then
                    MsgBox("操作軸指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Axis error.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                CheckInput = False
                Exit Function
            ElseIf CmbAxis(0).SelectedIndex = CmbAxis(2).SelectedIndex Then
                If Langage = True Then
                    MsgBox("操作軸指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Axis error.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                CheckInput = False
                Exit Function
            End If
        End If

        If CmbAxis(1).SelectedIndex = 0 Then 'Y
        Else
            If CmbAxis(1).SelectedIndex = CmbAxis(2).SelectedIndex Then
                If Langage = True Then
                    MsgBox("操作軸指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Axis error.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                CheckInput = False
                Exit Function
            End If
        End If

        ' Each axis's two direction combos must hold different indexes. The chain stops at the
        ' first axis that fails, and the grid is checked only when all three pass.
        If CmbDirX(0).SelectedIndex = CmbDirX(1).SelectedIndex Then
            If Langage = True Then
                MsgBox("X軸方向指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("X-Axis direction error.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            CheckInput = False

        ElseIf CmbDirY(0).SelectedIndex = CmbDirY(1).SelectedIndex Then
            If Langage = True Then
                MsgBox("Y軸方向指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Y-Axis direction error.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            CheckInput = False

        ElseIf CmbDirZ(0).SelectedIndex = CmbDirZ(1).SelectedIndex Then
            If Langage = True Then
                MsgBox("Z軸方向指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Z-Axis direction error.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            CheckInput = False

        Else
            ' MaxLenth ends as the smallest of the three display ranges, and MinLenth is a tenth
            ' of it, with both bounds allowed. Areas of 500, 200 and 800 give 200 and 20, so a
            ' grid of 10 or 250 fails and 50 passes. The test runs whether or not the grid is on.
            MaxLenth = CDbl(TxtArea(0).Text)
            If CDbl(TxtArea(1).Text) < MaxLenth Then MaxLenth = CDbl(TxtArea(1).Text)
            If CDbl(TxtArea(2).Text) < MaxLenth Then MaxLenth = CDbl(TxtArea(2).Text)
            MinLenth = MaxLenth / 10
            If (CDbl(TxtGrid.Text) < MinLenth) Then
                If Langage = True Then
                    ' The message gives the allowed range, computed from the current display
                    ' ranges.
                    MsgBox("グリッド間隔エラー (" & MinLenth & "～" & MaxLenth & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Grid Interval error. (" & MinLenth & "->" & MaxLenth & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                CheckInput = False
            ElseIf (CDbl(TxtGrid.Text) > MaxLenth) Then
                If Langage = True Then
                    MsgBox("グリッド間隔エラー (" & MinLenth & "～" & MaxLenth & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Grid Interval error. (" & MinLenth & "->" & MaxLenth & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                CheckInput = False
            End If
        End If
    End Function

End Class
