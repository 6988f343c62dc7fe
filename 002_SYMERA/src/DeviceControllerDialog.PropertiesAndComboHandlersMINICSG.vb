' Holds a dialog's per-axis controller settings and lets the user edit them in two grids
' (FGridMINI and FGridCSG) through combo boxes that sit over the cells. Callers read and write the
' settings through indexed properties backed by parallel d_ arrays keyed by axis number, plus a
' few scalar fields. When a combo selection changes, its handler writes the combo text into the
' current cell, recolors and locks or unlocks cells depending on the row, calls SetNotUseProperty,
' then hides the combo and returns focus to the grid. Cancel clears Answer and closes the form.
' SpeedCnvFrom102To5P adds a class digit in front of an "S...F...R..." speed string.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.DataGridView
Imports Microsoft.VisualBasic.Compatibility
Imports System.io

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------------
    '   機能      : フォント変更サブルーチン
    '   返り値    : なし
    '   機能説明  : 設定言語に応じてフォントの文字セットを変更する
    '   備考      : For 三国言語対応
    '---------------------------------------------------------------------------------------
    Private Sub Set_Fontvalue()
        ' Errors are ignored, so a control whose font cannot be changed keeps its old font and the
        ' loop goes on to the next control.
        On Error Resume Next
        Dim cls As System.Windows.Forms.Control
        ' The form's own font is changed first, and then each control's font is changed
        ' separately.
        Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)
        ' Me.Controls lists only the form's direct children, so controls nested inside containers
        ' are not changed by this loop.
        For Each cls In Me.Controls
            cls.Font = VB6.FontChangeGdiCharSet(cls.Font, 128)
        Next

    End Sub
#Region "DlgPrmStep: 更新プロパティ"

    '成否フラグ
    Public ReadOnly Property Answer() As Boolean
        Get
            ' The Cancel handler sets this flag to False before closing the form.
            Answer = d_Answer
        End Get
    End Property

    'コントローラとの接続
    Default Public Property Connect(ByVal Axis As Short) As Boolean
        Get
            ' This is the default property, so dlg(axis) reads or writes this flag. The getter
            ' does not check Axis, so an index outside the array bounds throws an exception. The
            ' same is true of every indexed getter below.
            Connect = d_Connect(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_Connect(Axis) = Value
        End Set
    End Property

    '軸名称
    Public Property AxisName(ByVal Axis As Short) As String
        Get
            AxisName = d_AxisName(Axis)
        End Get
        Set(ByVal Value As String)
            d_AxisName(Axis) = Value
        End Set
    End Property


    '最高速度
    Public Property MaxSpeed(ByVal Axis As Short) As Integer
        Get
            MaxSpeed = d_MaxSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            d_MaxSpeed(Axis) = Value
        End Set
    End Property

    '最低速度
    Public Property MinSpeed(ByVal Axis As Short) As Integer
        Get
            MinSpeed = d_MinSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            d_MinSpeed(Axis) = Value
        End Set
    End Property

    '最高速度の入力レート
    Public Property RateSpeed(ByVal Axis As Short) As Integer
        Get
            RateSpeed = d_RateSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            d_RateSpeed(Axis) = Value
        End Set
    End Property

    'リニアスケール値/モータ1回転あたりのパルス数
    Public Property Range(ByVal Axis As Short) As Short
        Get
            Range = d_Range(Axis)
        End Get
        Set(ByVal Value As Short)
            d_Range(Axis) = Value
        End Set
    End Property

    'モータ1回転あたりのパルス数
    Public Property PulseRate(ByVal Axis As Short) As Double
        Get
            PulseRate = d_PulseRate(Axis)
        End Get
        Set(ByVal Value As Double)
            d_PulseRate(Axis) = Value
        End Set
    End Property

    'リニアスケール名称
    Public Property unit(ByVal Axis As Short) As String
        Get
            unit = d_Unit(Axis)
        End Get
        Set(ByVal Value As String)
            d_Unit(Axis) = Value
        End Set
    End Property

    '速度クラス1(1xxx)
    Public Property Speed1(ByVal Axis As Short) As String
        Get
            Speed1 = d_Speed1(Axis)
        End Get
        Set(ByVal Value As String)
            d_Speed1(Axis) = Value
        End Set
    End Property

    '速度クラス2(2xxx)
    Public Property Speed2(ByVal Axis As Short) As String
        Get
            Speed2 = d_Speed2(Axis)
        End Get
        Set(ByVal Value As String)
            d_Speed2(Axis) = Value
        End Set
    End Property

    '速度クラス3(3xxx)
    Public Property Speed3(ByVal Axis As Short) As String
        Get
            Speed3 = d_Speed3(Axis)
        End Get
        Set(ByVal Value As String)
            d_Speed3(Axis) = Value
        End Set
    End Property

    '速度クラス4(4xxx)
    Public Property Speed4(ByVal Axis As Short) As String
        Get
            Speed4 = d_Speed4(Axis)
        End Get
        Set(ByVal Value As String)
            d_Speed4(Axis) = Value
        End Set
    End Property

    '分割数
    Public Property RevDiv(ByVal Axis As Short) As Short
        Get
            RevDiv = d_RevDiv(Axis)
        End Get
        Set(ByVal Value As Short)
            d_RevDiv(Axis) = Value
        End Set
    End Property

    '回転精度
    Public Property Resolution(ByVal Axis As Short) As Single
        Get
            Resolution = d_Resolution(Axis)
        End Get
        Set(ByVal Value As Single)
            d_Resolution(Axis) = Value
        End Set
    End Property

    'リミットセンサの検出レベル
    Public Property LsLev(ByVal Axis As Short) As Boolean
        Get
            LsLev = d_LsLev(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_LsLev(Axis) = Value
        End Set
    End Property

    '回転の方向
    Public Property RevOrigin(ByVal Axis As Short) As Boolean
        Get
            RevOrigin = d_RevOrigin(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_RevOrigin(Axis) = Value
        End Set
    End Property

    'Stop時間
    Public Property StopTimeOut() As Short
        Get
            StopTimeOut = d_StopTimeOut
        End Get
        Set(ByVal Value As Short)
            d_StopTimeOut = Value
        End Set
    End Property

    'コマンドアンサ時間
    Public Property CmdTimeOut() As Short
        Get
            CmdTimeOut = d_CmdTimeOut
        End Get
        Set(ByVal Value As Short)
            d_CmdTimeOut = Value
        End Set
    End Property

    '位相マーク検出
    Public Property MarkType() As Short
        Get
            MarkType = d_MarkType
        End Get
        Set(ByVal Value As Short)
            d_MarkType = Value
        End Set
    End Property

    'アンサバック
    Public Property AnsMode() As Boolean
        Get
            AnsMode = d_AnsMode
        End Get
        Set(ByVal Value As Boolean)
            d_AnsMode = Value
        End Set
    End Property

    '送りピッチ
    Public Property Pitch(ByVal Axis As Short) As Double
        Get
            Pitch = d_Pitch(Axis)
        End Get
        Set(ByVal Value As Double)
            '2003/07/09 追加
            If Axis >= 1 And Axis <= 32 Then
                ' Only axes 1 to 32 are stored. For any other index the setter returns without a
                ' change or an error, while the getter still indexes the array directly.
                d_Pitch(Axis) = Value
            End If
        End Set
    End Property

    '送り量
    Public Property Dist(ByVal Axis As Short) As Double
        Get
            Dist = d_Dist(Axis)
        End Get
        Set(ByVal Value As Double)
            '2003/07/09 追加
            If Axis >= 1 And Axis <= 32 Then
                ' Only the magnitude is kept, so assigning -2.5 stores 2.5. The direction of
                ' travel therefore cannot come from this value.
                d_Dist(Axis) = System.Math.Abs(Value)
            End If
        End Set
    End Property

    '何ターン後にスキャン
    Public Property Turn(ByVal Axis As Short) As Short
        Get
            Turn = d_Turn(Axis)
        End Get
        Set(ByVal Value As Short)
            '2003/07/09 追加
            If Axis >= 1 And Axis <= 32 Then
                ' A value outside 1 to 4 is ignored. For example, Turn(3) = 5 leaves the earlier
                ' value of axis 3 in place.
                If Value >= 1 And Value <= 4 Then
                    d_Turn(Axis) = Value
                End If
            End If
        End Set
    End Property

    '現在値をセットする(原点位置）
    Public Property SetPos(ByVal Axis As Short) As Boolean
        Get
            SetPos = d_SetPos(Axis)
        End Get
        Set(ByVal Value As Boolean)
            '2003/07/09 追加
            If Axis >= 1 And Axis <= 32 Then
                ' Like Pitch, writes to axes outside 1 to 32 are dropped silently.
                d_SetPos(Axis) = Value
            End If
        End Set
    End Property
    '相対値をセットする（オフセット）
    Public Property Sync(ByVal Axis As Short) As Boolean
        Get
            Sync = d_Sync(Axis)
        End Get
        Set(ByVal Value As Boolean)
            '2003/07/09 追加
            If Axis >= 1 And Axis <= 32 Then
                ' Same 1 to 32 guard as SetPos. Out-of-range writes are dropped.
                d_Sync(Axis) = Value
            End If

        End Set
    End Property

    ''' <summary>
    ''' Unlike the indexed setters above, this and the scalar properties below store the value
    ''' without any range check.
    ''' </summary>
    Public Property Trigger() As Boolean
        Get
            Trigger = d_Trigger
        End Get
        Set(ByVal Value As Boolean)
            d_Trigger = Value
        End Set
    End Property

    Public Property IOsign() As Short
        Get
            IOsign = d_IOsign
        End Get
        Set(ByVal Value As Short)
            d_IOsign = Value
        End Set
    End Property

    Public Property IOmode() As Boolean
        Get
            IOmode = d_IOmode
        End Get
        Set(ByVal Value As Boolean)
            d_IOmode = Value
        End Set
    End Property

    Public Property MSHosei() As Double
        Get
            MSHosei = d_MSHosei
        End Get
        Set(ByVal Value As Double)
            d_MSHosei = Value
        End Set
    End Property

    Public Property Interval_Enable() As Boolean
        Get
            Interval_Enable = d_Interval_Enable
        End Get
        Set(ByVal Value As Boolean)
            d_Interval_Enable = Value
        End Set
    End Property

    Public Property Interval() As Short
        Get
            Interval = d_Interval
        End Get
        Set(ByVal Value As Short)
            d_Interval = Value
        End Set
    End Property

    Public Property EnvNum() As Short
        Get
            EnvNum = d_EnvNum
        End Get
        Set(ByVal Value As Short)
            d_EnvNum = Value
        End Set
    End Property

    Public Property Hokan() As Boolean
        Get
            Hokan = d_Hokan
        End Get
        Set(ByVal Value As Boolean)
            d_Hokan = Value
        End Set
    End Property

#End Region
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click

        ' Answer is cleared before closing, so a caller that reads Answer after the dialog closes
        ' sees a cancelled dialog.
        d_Answer = False
        Me.Close()

    End Sub
    '-------------------------------------------------------------------------------
    'Copy from DeviceController.vb
    Private Function SpeedCnvFrom102To5P(ByRef Speed1 As String, ByRef Speed2 As String) As String

        Dim pos1, pos2 As Short
        Dim fspd, rspd, tdrv1, Syu As String

        ' A string that does not start with "S" is returned as Speed1 followed by Speed2, with no
        ' class digit added. The ByRef arguments are never modified.
        If VB.Left(Speed1, 1) <> "S" Then
            SpeedCnvFrom102To5P = Speed1 & Speed2
            Exit Function
        End If

        ' The search for "F" starts at position 2, after the leading "S". In "S100F200R300" it
        ' finds F at 5.
        pos1 = VB.InStr(2, Speed1, "F", CompareMethod.Binary)
        If pos1 = 0 Then
            SpeedCnvFrom102To5P = Speed1 & Speed2
            Exit Function
        End If

        ' This takes the characters between "S" and "F". For "S100F200R300" that is Mid(s, 2, 3) =
        ' "100". If F is at position 2, the length is 0 and fspd is empty, so Val gives 0 and the
        ' class stays "1".
        fspd = VB.Mid(Speed1, 2, pos1 - 2)

        ' The "R" is searched for only after the F. A string with no R after the F is returned
        ' unchanged, with no class digit.
        pos2 = VB.InStr(pos1 + 1, Speed1, "R", CompareMethod.Binary)
        If pos2 = 0 Then
            SpeedCnvFrom102To5P = Speed1 & Speed2
            Exit Function
        End If
        ' These are the characters between F and R. For the example, Mid(s, 6, 9 - 5 - 1) = "200".
        rspd = VB.Mid(Speed1, pos1 + 1, pos2 - pos1 - 1)
        ' Everything after R becomes tdrv1, here Mid(s, 10, 3) = "300". Val reads only the leading
        ' number, so trailing text does not cause an error.
        tdrv1 = VB.Mid(Speed1, pos2 + 1, Len(Speed1) - pos2)

        ' Class "1" is the default. Class "2" is chosen only when all three numbers are in range:
        ' both speeds from 50 to 10000 and tdrv1 from 0 to 5000.
        Syu = "1"
        If Val(fspd) >= 50 And Val(fspd) <= 10000 Then
            If Val(rspd) >= 50 And Val(rspd) <= 10000 Then
                If Val(tdrv1) >= 0 And Val(tdrv1) <= 5000 Then
                    Syu = "2"
                End If
            End If
        End If
        ' The class digit is placed in front of both strings. With Speed2 = "", the example gives
        ' "2S100F200R300". With "S10F200R300" the first speed is below 50, so the result is
        ' "1S10F200R300".
        SpeedCnvFrom102To5P = Syu & Speed1 & Speed2

    End Function
    '-------------------------------------------------------------------------------
    Private Sub CmbInputMINI_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInputMINI.SelectedIndexChanged
        On Error GoTo SCMSerror
        Dim i As Short
        Dim RowNum As Short
        Dim ColNum As Short
        ' The combo text is copied into the cell before any other step, so the checks below see
        ' the newly selected text.
        Me.FGridMINI.CurrentCell.Value = Me.CmbInputMINI.Text

        'リミット検出レベル
        RowNum = Me.FGridMINI.CurrentCellAddress.Y 'CurrentRow
        ColNum = Me.FGridMINI.CurrentCellAddress.X 'CurrentCol

        With Me.FGridMINI
            ' Row 1 of this grid is the limit detection level row, and it is the only row that
            ' triggers extra formatting here.
            Select Case .CurrentCellAddress.Y
                Case 1 'リミット検出レベル
                    ' Selection index 1 gives each row below the header in this column the &HFF
                    ' fore color and makes the column read-only. Any other index sets those rows
                    ' back to black and makes the column editable.
                    If Me.CmbInputMINI.SelectedIndex = 1 Then '逆さま使用する
                        For i = 1 To .RowCount - 1
                            .Item(ColNum, i).Style.ForeColor = ColorTranslator.FromOle(&HFF)
                        Next
                        .Columns(ColNum).ReadOnly = True
                        ' Row 1 is unlocked again after the whole column is locked, so the user
                        ' can still change the selection back and unlock the column.
                        Me.FGridMINI.Item(ColNum, 1).ReadOnly = False
                    Else
                        For i = 1 To .RowCount - 1
                            .Item(ColNum, i).Style.ForeColor = ColorTranslator.FromOle(&H0S)
                        Next
                        .Columns(ColNum).ReadOnly = False
                    End If
                Case Else
            End Select
        End With
        ' This is called after the cell value and colors are updated, so it works on the new state
        ' of the grid.
        Call SetNotUseProperty(Me.FGridMINI)
        ' The combo is hidden only on success. An error jumps past these lines, so the combo stays
        ' visible and the grid does not get focus.
        Me.CmbInputMINI.Visible = False
        Me.FGridMINI.Focus()
        Exit Sub

' The message names the handler and shows the error number and description. The cell may already
' hold the new text at this point.
SCMSerror:
        MsgBox("[" & Me.Text & " CmbInputMINI_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)

    End Sub

    Private Sub CmbInputMini_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInputMINI.Leave
        ' Hiding the combo when it loses focus means it is not left over the grid when the user
        ' clicks elsewhere without choosing.
        Me.CmbInputMINI.Visible = False
    End Sub
    '-------------------------------------------------------------------------------
    'Copy from DeviceController.vb
    '2000.06.13:04 Grid内コンボボックスの入力完了イベントによりセルへの入力を行う
    Private Sub CmbInputCSG_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInputCSG.SelectedIndexChanged
        On Error GoTo SCMSerror
        Dim i, j As Short
        Dim RowNum, ColNum As Short

        'ｺﾝﾎﾞﾎﾞｯｸｽの表示文字列をｾﾙに表示
        Me.FGridCSG.CurrentCell.Value = Me.CmbInputCSG.Text

        'リミット検出レベル
        RowNum = Me.FGridCSG.CurrentCellAddress.Y 'CurrentRow
        ColNum = Me.FGridCSG.CurrentCellAddress.X 'CurrentCol

        With Me.FGridCSG
            ' Row 1 behaves as in the MINI handler. Row 4 also changes the back color of row 3 in
            ' the same column.
            Select Case .CurrentCellAddress.Y
                Case 1 'リミット検出レベル
                    If Me.CmbInputCSG.SelectedIndex = 1 Then '逆さま使用する
                        For i = 1 To .RowCount - 1
                            .Item(ColNum, i).Style.ForeColor = ColorTranslator.FromOle(&HFF)
                        Next
                        .Columns(ColNum).ReadOnly = True
                        Me.FGridCSG.Item(ColNum, 1).ReadOnly = False
                    Else
                        For i = 1 To .RowCount - 1
                            .Item(ColNum, i).Style.ForeColor = ColorTranslator.FromOle(&H0S)
                        Next
                        .Columns(ColNum).ReadOnly = False
                    End If
                ' Index 0 greys out row 3 of the current column. Any other index sets its back
                ' color to white.
                Case 4 '回転精度
                    If Me.CmbInputCSG.SelectedIndex = 0 Then
                        .Item(ColNum, 3).Style.BackColor = Color.LightGray '使用しない
                    Else
                        .Item(ColNum, 3).Style.BackColor = Color.White '使用する 2009/08
                    End If
                Case Else
            End Select
        End With


        ' Both columns 2 and 3 are checked, whichever column was edited. The text is compared with
        ' a literal string and with resource str564, so either form of the text matches.
        If Me.FGridCSG.Item(2, 1).Value = "使用する" Or Me.FGridCSG.Item(3, 1).Value = "使用する" _
            Or Me.FGridCSG.Item(2, 1).Value = My.Resources.str564 Or Me.FGridCSG.Item(3, 1).Value = My.Resources.str564 Then
            ' If either column matches, rows 6 to 9 and row 13 are set to black in every column
            ' from 2 to the last.
            For i = 2 To Me.FGridCSG.ColumnCount - 1
                Me.FGridCSG.Item(i, 13).Style.ForeColor = ColorTranslator.FromOle(&H0S)
                For j = 6 To 9
                    Me.FGridCSG.Item(i, j).Style.ForeColor = ColorTranslator.FromOle(&H0S) '黒
                Next j
            Next
        Else
            ' If neither column matches, the same rows and columns get the &HFF fore color
            ' instead.
            For i = 2 To Me.FGridCSG.ColumnCount - 1
                Me.FGridCSG.Item(i, 13).Style.ForeColor = ColorTranslator.FromOle(&HFF)
                For j = 6 To 9
                    Me.FGridCSG.Item(i, j).Style.ForeColor = ColorTranslator.FromOle(&HFF)
                Next j
            Next
        End If


        ' As in the MINI handler, this call comes after all the color changes for this selection.
        Call SetNotUseProperty(Me.FGridCSG)
        Me.CmbInputCSG.Visible = False
        Me.FGridCSG.Focus()
        Exit Sub
' On error the combo stays visible and the message names the handler that failed.
SCMSerror:
        MsgBox("[" & Me.Text & " CmbInputCSG_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)

    End Sub

    ''' <summary>
    ''' Hides the combo when focus leaves it, in the same way as the MINI combo.
    ''' </summary>
    Private Sub CmbInputCSG_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInputCSG.Leave
        Me.CmbInputCSG.Visible = False
    End Sub
End Class
