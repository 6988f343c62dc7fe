''' <summary>
''' Settings of one measuring instrument (EnvKeisoku). The caller sets the properties, shows the
''' dialog modally and copies the properties back only when Answer is True, as with
''' DeviceSeigyoDialog.
''' </summary>
Friend Class DeviceKeisokuDialog
	Inherits System.Windows.Forms.Form
	Private d_Wrt_Str As String
	Private d_Red_Str As String
	''' <summary>Seconds between sending Wrt_Str and reading the reply.</summary>
	Private d_Read_Wait As Short
	''' <summary>Fields the reply is split into at Sep_Str; 0 keeps it whole.</summary>
	Private d_Data_Div As Short
	Private d_Sep_Str As String
	''' <summary>When True only Edit_Length characters from Edit_Start (1 = first) are kept.</summary>
	Private d_Edit_Enable As Boolean
	Private d_Edit_Start As Short
	Private d_Edit_Length As Short
	Private d_Retry_Num As Short
	''' <summary>Seconds between failed attempts.</summary>
	Private d_Retry_Interval As Short
	''' <summary>Readings taken and discarded before the one that is kept.</summary>
	Private d_Dummy_Num As Short
	Private d_Interval_Enable As Boolean
	''' <summary>Run-list interval in units of 100 ms.</summary>
	Private d_Interval As Short
	Private d_Answer As Boolean

	Private Sub Set_Fontvalue()
		On Error Resume Next
		' &H80 is the GDI Shift-JIS character set, applied only when Japanese text is shown.
		Me.Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeGdiCharSet(Me.Font, CByte(&H80S))
		Dim wTemp As System.Windows.Forms.Control
		For Each wTemp In Me.Controls
			wTemp.Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeGdiCharSet(wTemp.Font, CByte(&H80S))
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

	Public Property Read_Wait() As Short
		Get
			Return d_Read_Wait
		End Get
		Set(ByVal Value As Short)
			d_Read_Wait = Value
		End Set
	End Property

	Public Property Data_Div() As Short
		Get
			Return d_Data_Div
		End Get
		Set(ByVal Value As Short)
			d_Data_Div = Value
		End Set
	End Property

	Public Property Sep_Str() As String
		Get
			Return d_Sep_Str
		End Get
		Set(ByVal Value As String)
			d_Sep_Str = Value
		End Set
	End Property

	Public Property Edit_Enable() As Boolean
		Get
			Return d_Edit_Enable
		End Get
		Set(ByVal Value As Boolean)
			d_Edit_Enable = Value
		End Set
	End Property

	Public Property Edit_Start() As Short
		Get
			Return d_Edit_Start
		End Get
		Set(ByVal Value As Short)
			d_Edit_Start = Value
		End Set
	End Property

	Public Property Edit_Length() As Short
		Get
			Return d_Edit_Length
		End Get
		Set(ByVal Value As Short)
			d_Edit_Length = Value
		End Set
	End Property

	Public Property Retry_Num() As Short
		Get
			Return d_Retry_Num
		End Get
		Set(ByVal Value As Short)
			d_Retry_Num = Value
		End Set
	End Property

	Public Property Retry_Interval() As Short
		Get
			Return d_Retry_Interval
		End Get
		Set(ByVal Value As Short)
			d_Retry_Interval = Value
		End Set
	End Property

	Public Property Dummy_Num() As Short
		Get
			Return d_Dummy_Num
		End Get
		Set(ByVal Value As Short)
			d_Dummy_Num = Value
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

	Public ReadOnly Property Answer() As Boolean
		Get
			Return d_Answer
		End Get
	End Property

	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		d_Answer = False
		Me.Close()
	End Sub

	Private Sub DeviceKeisokuDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Answer becomes True only through OK; Cancel or closing the window leaves it False.
		d_Answer = False
		TextWrt.Text = Wrt_Str
		TextRead.Text = Red_Str
		TextReadWait.Text = CStr(Read_Wait)
		TextDataDiv.Text = CStr(Data_Div)
		TextSep.Text = Sep_Str
		CheckEdit.Checked = Edit_Enable
		TextEditStart.Text = CStr(Edit_Start)
		TextEditLength.Text = CStr(Edit_Length)
		TextRetryNum.Text = CStr(Retry_Num)
		TextRetryInterval.Text = CStr(Retry_Interval)
		TextDummyNum.Text = CStr(Dummy_Num)
		TextInterval.Text = CStr(Interval)
		FrameInterval.Visible = Interval_Enable

		If Not Langage Then
			Me.Text = "Measuring Instrument Settings"
			FrameWrt.Text = My.Resources.str168
			FrameRead.Text = "Last reading"
			LabelReadWait.Text = My.Resources.str170
			LabelDataDiv.Text = My.Resources.str171
			LabelSep.Text = "Separator"
			CheckEdit.Text = My.Resources.str172
			LabelEditStart.Text = My.Resources.str173
			LabelEditLength.Text = My.Resources.str174
			LabelRetryNum.Text = My.Resources.str175
			LabelRetryInterval.Text = My.Resources.str176
			LabelDummyNum.Text = My.Resources.str177
			FrameInterval.Text = My.Resources.str136
			OKButton.Text = My.Resources.str142
			CancelButton_Renamed.Text = My.Resources.str144
		End If

		If Langage Then Call Set_Fontvalue()
	End Sub

	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		' Every number has passed Check_Number (OK causes validation), so CShort cannot fail.
		Wrt_Str = TextWrt.Text
		Sep_Str = TextSep.Text
		Edit_Enable = CheckEdit.Checked
		Read_Wait = CShort(TextReadWait.Text)
		Data_Div = CShort(TextDataDiv.Text)
		Edit_Start = CShort(TextEditStart.Text)
		Edit_Length = CShort(TextEditLength.Text)
		Retry_Num = CShort(TextRetryNum.Text)
		Retry_Interval = CShort(TextRetryInterval.Text)
		Dummy_Num = CShort(TextDummyNum.Text)
		Interval = CShort(TextInterval.Text)

		d_Answer = True
		Me.Close()
	End Sub

	''' <summary>
	''' A whole number from Low to 9999, else a message and the focus stays. The start position is
	''' counted from 1.
	''' </summary>
	Private Sub Check_Number(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextReadWait.Validating, TextDataDiv.Validating, TextEditStart.Validating, TextEditLength.Validating, TextRetryNum.Validating, TextRetryInterval.Validating, TextDummyNum.Validating, TextInterval.Validating
		Dim Box As System.Windows.Forms.TextBox = CType(eventSender, System.Windows.Forms.TextBox)
		Dim Low As Short = 0
		Dim Caption As String

		If Box Is TextEditStart Then Low = 1
		If Not IsNumeric(Box.Text) OrElse CDbl(Box.Text) <> Int(CDbl(Box.Text)) OrElse CDbl(Box.Text) < Low OrElse CDbl(Box.Text) > 9999 Then
			If Box Is TextInterval Then
				Caption = FrameInterval.Text
			Else
				Caption = Box.Tag.Text
			End If
			MsgBox(Caption & " = " & CStr(Low) & " - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
			eventArgs.Cancel = True
		End If
	End Sub
End Class
