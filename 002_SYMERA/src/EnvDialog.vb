' Edits a set of run settings: how Excel is closed and whether a close confirmation is shown, the
' text-file separator and alignment space count, elapsed-time writing, return to origin before and
' after measurement, the Excel display mode during measurement, and a communication test flag. The
' caller assigns the public properties before showing the form, and the Load handler copies them
' into the controls. Each change or validation handler then writes straight back into its backing
' field. OK and Cancel only set Answer and close, so the caller reads Answer to decide whether to
' use the property values.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class EnvDialog
	Inherits System.Windows.Forms.Form
	'=====================================================================================================
	'   クラス名:   EnvDialog.frm
	'
	'   機能：  動作環境設定フォーム
	'=====================================================================================================

    Private d_Answer As Boolean 'OKボタン,キャンセルボタン実行時の結果プロパティ(True OKボタンクリック,False キャンセルボタンクリック)
    Private d_Ex_Close As Boolean 'Excelの終了方法プロパティ
    Private d_Ex_MsgClose As Boolean 'Excel動作終了確認メッセージを表示設定プロパティ
    Private d_Separator As String 'Textファイル区切り文字設定プロパティ
    Private d_SpaceNum As Short 'Textファイル桁合せのスペース数を設定プロパティ
    Private d_Time_Wrt As Boolean 'Textファイル経過時間書き込み設定プロパティ
    Private d_ReturnOrg As Boolean '測定前,測定後の原点復帰を行うかプロパティ(True 復帰を行う, False 復帰を行わない)
    ''' <summary>
    ''' Index 0 to 2 into the OptionExcelSize buttons; the ExcelDisplayMode setter and CommandInit
    ''' keep it in that range.
    ''' </summary>
    Private d_ExcelDisplayMode As Short '測定実行中のExcel.Applicationの動作設定プロパティ
    Private d_Auto_Test As Boolean 'sgsフォルダーから行うときの通信ﾃｽﾄ設定プロパティ


    ''' <summary>
    ''' Applies GDI character set 128 to the form's font and then to each direct child control,
    ''' replacing each Font with a copy that differs only in that charset. On Error Resume Next lets
    ''' the loop continue past any control whose font cannot be set. It is called only at the end of
    ''' Load when Langage is True.
    ''' </summary>
    Private Sub Set_Fontvalue()

        On Error Resume Next
        Dim obj As Control

        Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)

        For Each obj In Me.Controls
            obj.Font = VB6.FontChangeGdiCharSet(obj.Font, 128)
        Next

    End Sub

    ''' <summary>
    ''' Indeterminate counts as on, because only Unchecked maps to False; the other
    ''' CheckStateChanged handlers follow the same rule.
    ''' </summary>
    Private Sub CheckAutoTest_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAutoTest.CheckStateChanged

        If CheckAutoTest.CheckState = CheckState.Unchecked Then
            d_Auto_Test = False
        Else
            d_Auto_Test = True
        End If

    End Sub

    ''' <summary>
    ''' Restores the default settings. Each field is assigned directly as well as its control,
    ''' because setting TextSeparator.Text and TextSpace.Text in code does not raise Validating, the
    ''' only other place those two fields are written.
    ''' </summary>
    Private Sub CommandInit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandInit.Click

        OptionExcel.Item(0).Checked = True
        ' The message option is disabled while the first close option is selected, as in Load and
        ' OptionExcel_CheckedChanged. Its check state is still reset to Checked, so it is ready if
        ' the other option is chosen.
        FrameMsg.Enabled = False
        CheckExcelMsg.Enabled = False
        d_Ex_Close = False

        CheckExcelMsg.CheckState = System.Windows.Forms.CheckState.Checked
        d_Ex_MsgClose = True

        TextSeparator.Text = ","
        d_Separator = TextSeparator.Text

        ' With Option Strict Off the integer 15 becomes the text "15", which CShort then reads
        ' back.
        TextSpace.Text = 15
        d_SpaceNum = CShort(TextSpace.Text)

        CheckTimeWrt.CheckState = System.Windows.Forms.CheckState.Unchecked
        d_Time_Wrt = False

        CheckReturnOrigin.CheckState = CheckState.Checked
        d_ReturnOrg = True

        d_ExcelDisplayMode = 0
        OptionExcelSize.Item(d_ExcelDisplayMode).Checked = True

        d_Auto_Test = False
        CheckAutoTest.CheckState = CheckState.Unchecked
    End Sub

    Private Sub EnvDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Answer starts False, so closing the window any way other than OKButton reports a cancel.
        Answer = False

        ' When Langage is False, the designer captions are replaced from resources and three check
        ' box fonts shrink to 8 points. When it is True, the designer text is kept and
        ' Set_Fontvalue runs at the end instead.
        If Langage = False Then
            '\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\
            Text = My.Resources.str226
            Frame2.Text = My.Resources.str223
            Frame4.Text = My.Resources.str219
            Frame5.Text = My.Resources.str224
            Label1.Text = My.Resources.str225
            Frame8.Text = My.Resources.str221

            CommandInit.Text = My.Resources.str220
            CancelButton_Renamed.Text = My.Resources.str144
            CheckAutoTest.Font = VB6.FontChangeSize(Me.CheckAutoTest.Font, 8)
            CheckAutoTest.Text = My.Resources.str227

            Frame7.Text = My.Resources.str121
            CheckTimeWrt.Font = VB6.FontChangeSize(Me.CheckTimeWrt.Font, 8)
            CheckTimeWrt.Text = My.Resources.str228
            CheckReturnOrigin.Font = VB6.FontChangeSize(Me.CheckReturnOrigin.Font, 8)
            CheckReturnOrigin.Text = My.Resources.str229

            FrameMsg.Text = My.Resources.str230
            CheckExcelMsg.Text = My.Resources.str231
            Frame3.Text = My.Resources.str232
            OptionExcel.Item(0).Text = My.Resources.str234
            OptionExcel.Item(1).Text = My.Resources.str233
            Frame6.Text = My.Resources.str235
            OptionExcelSize.Item(0).Text = My.Resources.str236
            OptionExcelSize.Item(1).Text = My.Resources.str237
            OptionExcelSize.Item(2).Text = My.Resources.str238
            '\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\
        End If

        ' Setting Checked here raises OptionExcel_CheckedChanged, which writes d_Ex_Close back
        ' with the value it came from. The Enabled lines repeat that handler's work, so the state
        ' holds even when the button was already checked and no event fires.
        If Ex_Close = False Then
            OptionExcel.Item(0).Checked = True
            FrameMsg.Enabled = False
            CheckExcelMsg.Enabled = False

        Else
            OptionExcel.Item(1).Checked = True
            FrameMsg.Enabled = True
            CheckExcelMsg.Enabled = True

        End If


        If Ex_MsgClose = False Then
            CheckExcelMsg.CheckState = System.Windows.Forms.CheckState.Unchecked

        Else
            CheckExcelMsg.CheckState = System.Windows.Forms.CheckState.Checked

        End If

        ' These assignments bypass Validating. The values come from Separator and SpaceNum, whose
        ' setters already limit them to one character and 0 to 99.
        TextSeparator.Text = Separator
        TextSpace.Text = CStr(SpaceNum)

        If Time_Wrt = False Then
            CheckTimeWrt.CheckState = System.Windows.Forms.CheckState.Unchecked

        Else
            CheckTimeWrt.CheckState = System.Windows.Forms.CheckState.Checked

        End If

        If Return_Origin = False Then
            CheckReturnOrigin.CheckState = CheckState.Unchecked

        Else
            CheckReturnOrigin.CheckState = CheckState.Checked

        End If

        ' ExcelDisplayMode is used directly as the button index, relying on its setter's 0 to 2
        ' limit.
        OptionExcelSize.Item(ExcelDisplayMode).Checked = True

        If Auto_Test = True Then
            CheckAutoTest.CheckState = System.Windows.Forms.CheckState.Checked

        Else
            CheckAutoTest.CheckState = System.Windows.Forms.CheckState.Unchecked

        End If

        If Langage = True Then
            Set_Fontvalue()
        End If

    End Sub

    ''' <summary>
    ''' Only Answer changes here. Fields already edited by the handlers keep their new values, so
    ''' the caller must check Answer before taking them.
    ''' </summary>
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click

        Answer = False

        Me.Close()

    End Sub

    Private Sub CheckExcelMsg_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckExcelMsg.CheckStateChanged

        If CheckExcelMsg.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            d_Ex_MsgClose = False

        Else
            d_Ex_MsgClose = True

        End If

    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        ' The handlers have already updated the fields, so OK only records the result.
        Answer = True

        Me.Close()

    End Sub

    Private Sub OptionExcel_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionExcel.CheckedChanged

        ' CheckedChanged fires both for the button losing the check and for the one gaining it.
        ' Acting only on the checked sender skips the deselection. Under Option Strict Off,
        ' eventSender.Checked is resolved late-bound.
        If eventSender.Checked Then
            Dim Index As Short = OptionExcel.GetIndex(CType(eventSender, RadioButton))

            ' Button 0 gives d_Ex_Close False and disables the confirmation setting; button 1
            ' gives True and enables it.
            If Index = 0 Then
                d_Ex_Close = False
                FrameMsg.Enabled = False
                CheckExcelMsg.Enabled = False

            Else
                d_Ex_Close = True
                FrameMsg.Enabled = True
                CheckExcelMsg.Enabled = True

            End If

        End If

    End Sub

    Private Sub OptionExcelSize_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionExcelSize.CheckedChanged

        If eventSender.Checked Then
            Dim i As Short
            Dim Index As Short = OptionExcelSize.GetIndex(CType(eventSender, RadioButton))

            ' The handler runs only when a button has just become checked, so the loop stops at
            ' that button. For example, checking the third button exits with i = 2, which is
            ' stored as the display mode.
            For i = 0 To 2
                If OptionExcelSize.Item(i).Checked = True Then Exit For
            Next

            d_ExcelDisplayMode = i
        End If

    End Sub

    Private Sub TextSeparator_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSeparator.Validating

        ' Cancel starts from the incoming value and is written back at the end. True keeps focus
        ' in the box until the entry is corrected.
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Exactly one character is required. An empty box or ";;" shows the error and is rejected,
        ' while ";" is stored.
        If Len(TextSeparator.Text) <> 1 Then
            '\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\
            If Langage = True Then
                MsgBox("区切り文字を１文字指定してください。", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)

            Else
                MsgBox(My.Resources.str1027, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)

            End If
            '\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\
            Cancel = True

        Else
            d_Separator = TextSeparator.Text
            Cancel = False

        End If

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub TextSpace_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSpace.Validating

        Dim Cancel As Boolean = eventArgs.Cancel

        ' OrElse stops before CDbl when the text is not numeric. The range is checked on the
        ' Double before conversion, so "99.4" passes and CShort rounds it to 99, while "99.6"
        ' fails. "12.5" becomes 12, because CShort rounds halves to even.
        If Not IsNumeric(TextSpace.Text) OrElse CDbl(TextSpace.Text) < 0 OrElse CDbl(TextSpace.Text) > 99 Then
            '\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\
            If Langage = True Then
                MsgBox("ｽﾍﾟｰｽ = 0 - 99", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)

            Else
                MsgBox(My.Resources.str224 + " = 0 - 99", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
                '\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\
            End If
            Cancel = True

        Else
            d_SpaceNum = CShort(TextSpace.Text)
            Cancel = False

        End If

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub CheckTimeWrt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckTimeWrt.CheckStateChanged

        If CheckTimeWrt.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            d_Time_Wrt = False
        Else
            d_Time_Wrt = True
        End If

    End Sub

    Private Sub CheckReturnOrigin_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckReturnOrigin.CheckStateChanged

        If CheckReturnOrigin.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            d_ReturnOrg = False
        Else
            d_ReturnOrg = True
        End If

    End Sub

    ''' <summary>
    ''' Answer is set by Load, OKButton and CancelButton_Renamed, and it is True only after
    ''' OKButton.
    ''' </summary>
    Public Property Answer() As Boolean
        Get
            Return d_Answer
        End Get
        Set(ByVal Value As Boolean)
            d_Answer = Value
        End Set
    End Property

    Public Property Ex_Close() As Boolean
        Get
            Return d_Ex_Close
        End Get
        Set(ByVal Value As Boolean)
            d_Ex_Close = Value
        End Set
    End Property

    Public Property Ex_MsgClose() As Boolean
        Get
            Return d_Ex_MsgClose
        End Get
        Set(ByVal Value As Boolean)
            d_Ex_MsgClose = Value
        End Set
    End Property

    Public Property Separator() As String
        Get
            Return d_Separator
        End Get
        Set(ByVal Value As String)

            '//Nothing入力時にプロパティを初期化させない
            If Len(Value) > 0 Then
                ' Only the first character is kept, so ";x" stores ";". An empty string or Nothing
                ' has length 0 and leaves the previous separator in place.
                d_Separator = Mid(Value, 1, 1)
            End If

        End Set
    End Property

    Public Property SpaceNum() As Short
        Get
            Return d_SpaceNum
        End Get
        Set(ByVal Value As Short)

            ' Out-of-range values are dropped silently, so assigning 120 leaves the old count
            ' unchanged.
            If Value < 0 Or Value > 99 Then Exit Property

            d_SpaceNum = Value

        End Set
    End Property

    Public Property Time_Wrt() As Boolean
        Get
            Return d_Time_Wrt
        End Get
        Set(ByVal Value As Boolean)
            d_Time_Wrt = Value
        End Set
    End Property

    Public Property Return_Origin() As Boolean
        Get
            Return d_ReturnOrg
        End Get
        Set(ByVal Value As Boolean)
            d_ReturnOrg = Value
        End Set
    End Property

    Public Property ExcelDisplayMode() As Short
        Get
            Return d_ExcelDisplayMode
        End Get
        Set(ByVal Value As Short)

            ' Keeps the value a valid index for the three OptionExcelSize buttons used in Load;
            ' any other value leaves the old mode in place.
            If Value < 0 Or Value > 2 Then Exit Property

            d_ExcelDisplayMode = Value
        End Set
    End Property

    Public Property Auto_Test() As Boolean
        Get
            Return d_Auto_Test
        End Get
        Set(ByVal Value As Boolean)
            d_Auto_Test = Value
        End Set
    End Property

End Class
