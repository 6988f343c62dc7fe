' Shows a dialog that sends a write string over one of three communication channels, checks the
' reply and reports the result back to its caller. Before showing the dialog, the caller sets the
' channel kind, channel number, strings, check mode, read wait and enabled modes, and Load copies
' these into the controls. The Test button picks the channel object, runs a ConnectTestClass check
' and shows pass or fail through TestResult and the state pictures, while Off closes an open
' channel. Edits flow back into the properties through the validating and option handlers, and
' Answer tells whether OK closed the form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class CommTestDialog
	Inherits System.Windows.Forms.Form

    Private d_Interface As Short
    Private d_CommNo As Short

    Private d_Wrt_Str As String
    Private d_Check_Mode As Short
    Private d_Check_Str As String

    Private d_TestResult As Short

    ''' <summary>
    ''' Four slots, indexed by check mode 0 to 3; each holds CShort of a Boolean, so True is stored
    ''' as -1 and Mode_Enable reads it back as True.
    ''' </summary>
    Private d_Mode_Enable(3) As Short
    Private d_Read_Wait As Short

    Private d_Answer As Boolean

    Private Read_Str As String

	Private Sub Set_Fontvalue()
		Dim COM_Name As System.Windows.Forms.Control
		' An error while changing any one control's font is skipped, so the loop goes on to the
		' rest; charset 128 is applied to the form and to every child control.
		On Error Resume Next

		Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)

		For	Each COM_Name In Me.Controls
			COM_Name.Font = VB6.FontChangeGdiCharSet(COM_Name.Font, 128)
		Next COM_Name

	End Sub

    Private Sub CommTestDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        ' Answer is reset to False on each load, so it ends True only when OK closed the form.
        d_Answer = False

        If Not Langage Then
            Me.Text = My.Resources.str240
            Frame2.Text = My.Resources.str241
            Frame1.Text = My.Resources.str242
            OptionTest(0).Text = My.Resources.str243
            OptionTest(1).Text = My.Resources.str244
            OptionTest(2).Text = My.Resources.str245
            OptionTest(3).Text = My.Resources.str246
            Frame3.Text = My.Resources.str247
            Frame5.Text = My.Resources.str248
            TestButton.Text = My.Resources.str249
            OffButton.Text = My.Resources.str250
            OKButton.Text = My.Resources.str142
            CancelButton_Renamed.Text = My.Resources.str144
        End If
		TextWrt.Text = Wrt_Str
		' Modes 1 and 2 need no expected text and mode 3 does, so only mode 3 enables TextCheck;
		' any other value, such as 0 or 7, checks option 0 without rewriting Check_Mode.
		If (Check_Mode = 1) Or (Check_Mode = 2) Then
			OptionTest(Check_Mode).Checked = True
			TextCheck.Enabled = False
		ElseIf Check_Mode = 3 Then 
			OptionTest(Check_Mode).Checked = True
			TextCheck.Enabled = True
		Else 
			OptionTest(0).Checked = True
			TextCheck.Enabled = False
		End If

		' Options the caller did not enable through Mode_Enable stay greyed out, even the one
		' checked above.
		For i = 0 To 3
			OptionTest(i).Enabled = Mode_Enable(CShort(i))
		Next i
		
		TextCheck.Text = Check_Str
		TextRed.Text = ""
		For i = 0 To 2
			PictureState(i).Visible = False
		Next i
		
		' -1 means no test has run yet; Off sets 0, a pass sets 1 and a failure sets 2.
		TestResult = - 1
        If Langage Then Call Set_Fontvalue()
    End Sub

    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        d_Answer = False
        Me.Close()
    End Sub

    Private Sub OffButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OffButton.Click

        Dim CommObj As Object
        CommObj = Nothing

        ' Interface 1, 2 and 3 take the channel from RSobj, GPobj or USBobj at index CommNo; any
        ' other value leaves CommObj as Nothing, and the click then does nothing.
        If Interface_Renamed = 1 Then


            CommObj = RSobj(CommNo)


        ElseIf Interface_Renamed = 2 Then

            CommObj = GPobj(CommNo)


        ElseIf Interface_Renamed = 3 Then

            CommObj = USBobj(CommNo)

        End If

        If Not CommObj Is Nothing Then

            ' Only an open channel is closed; afterwards IO_Read_DoEvents is set True on it and
            ' picture 0 alone is shown.
            If CommObj.IO_Open_State = True Then
                Call CommObj.SGIOClose()
                CommObj.IO_Read_DoEvents = True
                TestResult = 0
                PictureState(2).Visible = False
                PictureState(1).Visible = False
                PictureState(0).Visible = True
            End If

        End If


    End Sub


    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        d_Answer = True
        Me.Close()
    End Sub

    Public Property Interface_Renamed() As Short
        Get
            Interface_Renamed = d_Interface
        End Get
        Set(ByVal value As Short)
            d_Interface = value
        End Set
    End Property

    Public Property CommNo() As Short
        Get
            CommNo = d_CommNo
        End Get
        Set(ByVal value As Short)
            d_CommNo = value
        End Set
    End Property

    Public Property Wrt_Str() As String
        Get
            Wrt_Str = d_Wrt_Str
        End Get
        Set(ByVal value As String)
            d_Wrt_Str = value
        End Set
    End Property

    Public Property Check_Mode() As Short
        Get
            Check_Mode = d_Check_Mode
        End Get
        Set(ByVal value As Short)
            d_Check_Mode = value
        End Set
    End Property

    Public Property Check_Str() As String
        Get
            Check_Str = d_Check_Str
        End Get
        Set(ByVal value As String)
            d_Check_Str = value
        End Set
    End Property

    Public Property Read_Wait() As Short
        Get
            Read_Wait = d_Read_Wait
        End Get
        Set(ByVal value As Short)
            d_Read_Wait = value
        End Set
    End Property

    Public ReadOnly Property Answer() As Boolean
        Get
            Answer = d_Answer
        End Get

    End Property

    Public Property TestResult() As Short
        Get
            TestResult = d_TestResult
        End Get
        Set(ByVal value As Short)
            d_TestResult = value
        End Set
    End Property

    Default Public Property Mode_Enable(ByVal ModeNo As Short) As Boolean
        Get
            ' ModeNo must be 0 to 3; any other index raises an out-of-range error from the array.
            Mode_Enable = CBool(d_Mode_Enable(ModeNo))

        End Get
        Set(ByVal value As Boolean)
            d_Mode_Enable(ModeNo) = CShort(value)

        End Set

    End Property

    ''' <summary>
    ''' Same as Mode_Enable: DeviceSetDialog sets which check modes 0 to 3 the device allows.
    ''' </summary>
    Public Property IFstatus(ByVal ModeNo As Short) As Boolean
        Get
            IFstatus = Mode_Enable(ModeNo)
        End Get
        Set(ByVal value As Boolean)
            Mode_Enable(ModeNo) = value
        End Set
    End Property

    Private Sub TestButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TestButton.Click
        Dim CommObj As Object
        Dim HardTestFlg As Boolean
        Dim Counter As Single
        Dim Connect1 As ConnectTestClass
        Connect1 = New ConnectTestClass
        CommObj = Nothing

        PictureState(1).Visible = False

        PictureState(2).Visible = False

        If Interface_Renamed = 1 Then
            CommObj = RSobj(CommNo)
        ElseIf Interface_Renamed = 2 Then
            CommObj = GPobj(CommNo)
        ElseIf Interface_Renamed = 3 Then
            CommObj = USBobj(CommNo)
        End If

        ' Check_Mode is copied to the tester, while the write and check strings are taken straight
        ' from the text boxes, so a test uses the current edits even before validation stores
        ' them.
        Connect1.Check_Mode = Me.Check_Mode

        ' For USB, the driver connection is tried through USBobj(0) only while USB_Success_Flg is
        ' False, so after one success later tests skip that step; a failed connect marks the test
        ' failed without calling Connect_Test.
        If Interface_Renamed = 3 Then

            '10/05/13
            If USB_Success_Flg = False Then


                '…2010/06/04追加
                HardTestFlg = USBobj(0).Driver_Connect(MainForm_hWnd)
                '…2010/06/04追加
                USB_Success_Flg = HardTestFlg

            End If


            If USB_Success_Flg = True Then

                ' Busy-waits about 2 seconds by Timer while pumping messages so the form keeps
                ' responding, then tests with a read wait of 0 instead of Read_Wait.
                Counter = VB.DateAndTime.Timer
                Do While VB.DateAndTime.Timer < Counter + 2.0!
                    Call System.Windows.Forms.Application.DoEvents()
                Loop

                HardTestFlg = Connect1.Connect_Test(Interface_Renamed, CommObj, TextWrt.Text, TextCheck.Text, 0)
            Else
                HardTestFlg = False
            End If

        Else
            ' Interfaces other than 3 go straight to Connect_Test with Read_Wait; for values
            ' outside 1 to 3, CommObj is passed as Nothing.
            HardTestFlg = Connect1.Connect_Test(Interface_Renamed, CommObj, TextWrt.Text, TextCheck.Text, Read_Wait)
        End If

        ' The outcome is kept in TestResult for the caller, and exactly one of pictures 1 (pass)
        ' and 2 (fail) is left visible.
        If HardTestFlg = True Then

            TestResult = 1
            PictureState(0).Visible = False
            PictureState(2).Visible = False
            PictureState(1).Visible = True
        Else
            TestResult = 2
            PictureState(0).Visible = False
            PictureState(2).Visible = True
            PictureState(1).Visible = False
        End If

        ' The reply text read by the tester is shown whether the test passed or failed.
        TextRed.Text = Connect1.Read_Str
    End Sub

    Private Sub TextCheck_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextCheck.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Stores the edited expected text so the caller can read Check_Str after the dialog
        ' closes; Cancel is handed back as it came in.
        Check_Str = TextCheck.Text
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextWrt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextWrt.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Stores the edited write text so the caller can read Wrt_Str after the dialog closes.
        Wrt_Str = TextWrt.Text
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub OptionTest_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionTest_0.Click

        ' Each option handler keeps Check_Mode in step with the chosen option; only mode 3 lets
        ' the user type expected text.
        Check_Mode = 0
        TextCheck.Enabled = False
    End Sub

    Private Sub OptionTest_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionTest_1.Click

        Check_Mode = 1
        TextCheck.Enabled = False
    End Sub

    Private Sub OptionTest_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionTest_2.Click

        Check_Mode = 2
        TextCheck.Enabled = False
    End Sub

    Private Sub OptionTest_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionTest_3.Click

        Check_Mode = 3
        TextCheck.Enabled = True
    End Sub

End Class
