' A settings dialog for a device command: a write string, a read string, a wait time and an
' optional interval. The caller sets the properties, shows the form, then reads Answer and the
' properties after it closes. Load copies the properties into the text boxes, and Validating
' handlers copy edits back as focus leaves each box. The two numeric boxes are held to 0–9999. OK
' sets Answer to True; Cancel leaves it False.
Imports Microsoft.VisualBasic.Compatibility

Friend Class DeviceSeigyoDialog
	Inherits System.Windows.Forms.Form
	Private d_Wrt_Str As String
	Private d_Red_Str As String
	''' <summary>
	''' Updated only when TextWaitTime passes its range check, so 0–9999 always fits in a Short.
	''' </summary>
	Private d_Wait_Time As Short
	Private d_Interval_Enable As Boolean
	Private d_Interval As Short
	''' <summary>
	''' True only after OK. Load resets it, so reopening the dialog never reports an earlier OK.
	''' </summary>
	Private d_Answer As Boolean

	Private Sub Set_Fontvalue()
		'==========================================================================
		' Form毎に設定 ★
		'==========================================================================
		On Error Resume Next
		' On Error Resume Next lets the loop go on past any control whose font cannot be changed.
		Me.Font = VB6.FontChangeGdiCharSet(Me.Font, CByte(&H80S))
		Dim wTemp As System.Windows.Forms.Control
		For Each wTemp In Me.Controls
			wTemp.Font = VB6.FontChangeGdiCharSet(wTemp.Font, CByte(&H80S))
		Next wTemp
	End Sub
	
	Public Property Wrt_Str() As String
		Get
			Return d_Wrt_Str
		End Get
		Set(ByVal Value As String)
			d_Wrt_Str = Value
		End Set
	End Property

	Public Property Red_Str() As String
		Get
			Return d_Red_Str
		End Get
		Set(ByVal Value As String)
			d_Red_Str = Value
		End Set
	End Property


	Public Property Wait_Time() As Short
		Get
			Return d_Wait_Time
		End Get
		Set(ByVal Value As Short)
			d_Wait_Time = Value
		End Set
	End Property

	Public Property Interval_Enable() As Boolean
		Get
			Return d_Interval_Enable
		End Get
		Set(ByVal Value As Boolean)
			d_Interval_Enable = Value
		End Set
	End Property

	Public Property Interval() As Short
		Get
			Return d_Interval
		End Get
		Set(ByVal Value As Short)
			d_Interval = Value
		End Set
	End Property

	''' <summary>
	''' Read-only so that only the OK and Cancel buttons decide it; the caller uses it to decide
	''' whether to accept the edited properties.
	''' </summary>
	Public ReadOnly Property Answer() As Boolean
		Get
			Return d_Answer
		End Get
	End Property

	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		d_Answer = False
		Me.Close()
	End Sub
	
	Private Sub DeviceSeigyoDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		d_Answer = False
		TextSeigyo.Text = Wrt_Str
		TextRead.Text = Red_Str
		TextWaitTime.Text = CStr(Wait_Time)
		TextInterval.Text = CStr(Interval)

		' Hiding the frame does not clear Interval; OK still copies the hidden box back into it.
		FrameInterval.Visible = Interval_Enable

		'=========================================
		If Not Langage Then
			Me.Text = My.Resources.str209
			Me.Frame5.Text = My.Resources.str168
			Me.Frame1.Text = My.Resources.str169
			Me.Frame2.Text = My.Resources.str210
			Me.FrameInterval.Text = My.Resources.str136
			Me.OKButton.Text = My.Resources.str142
			Me.CancelButton_Renamed.Text = My.Resources.str144
		End If
		'=========================================

		If Langage Then Call Set_Fontvalue()
	End Sub

	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		' Unlike the wait time, the interval is committed only here. CShort rounds half to even,
		' so "7.5" becomes 8.
		Interval = CShort(TextInterval.Text)

		d_Answer = True
		Me.Close()
	End Sub

	Private Sub TextRead_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextRead.Validating
		' Cancel is read and written back unchanged, so this handler only records the text and
		' never holds focus.
		Dim Cancel As Boolean = eventArgs.Cancel
		Red_Str = TextRead.Text
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub TextSeigyo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSeigyo.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Wrt_Str = TextSeigyo.Text
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub TextWaitTime_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextWaitTime.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		' OrElse stops at the first true operand, so CDbl only reads text that passed IsNumeric.
		' IsNumeric accepts decimals: "12.5" passes and CShort rounds it to even, giving 12.
		If Not IsNumeric(TextWaitTime.Text) OrElse CDbl(TextWaitTime.Text) < 0 OrElse CDbl(TextWaitTime.Text) > 9999 Then
			If Langage Then
				MsgBox("待機時間" & " = " & "0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str274 & " = " & "0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If

			' Setting Cancel keeps focus in the box until the value is in range, so Wait_Time
			' keeps its previous value.
			Cancel = True
		Else
			Cancel = False
			Wait_Time = CShort(TextWaitTime.Text)
		End If

		eventArgs.Cancel = Cancel
	End Sub

	Private Sub TextInterval_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextInterval.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		' Same range check as the wait time, but a valid value is not stored here; OKButton_Click
		' does that.
		If Not IsNumeric(TextInterval.Text) OrElse CDbl(TextInterval.Text) < 0 OrElse CDbl(TextInterval.Text) > 9999 Then
			If Langage Then
				MsgBox("ｲﾝﾀｰﾊﾞﾙ" & " = " & "0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str271 & " = " & "0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		Else
			Cancel = False
		End If

		eventArgs.Cancel = Cancel
	End Sub
End Class
