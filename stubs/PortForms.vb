' Stand-ins for the settings dialogs and terminals of the maker's RS-232C and GPIB classes
' (RS232C_Settings, GPIB_Settings, RS232C_TerminalForm, GPIB_TerminalForm).

Public Class RS232C_TerminalForm
    Inherits TerminalForm
    Public Sub New()
        Text = "RS-232C Terminal"
    End Sub
End Class

Public Class GPIB_TerminalForm
    Inherits TerminalForm
    Public Sub New()
        Text = "GPIB Terminal"
    End Sub
End Class

' Base of the two settings dialogs: a column of labelled fields with OK and Cancel.
' State is True only when closed with OK.
Public Class PortSettingsForm
    Inherits Form
    Public State As Boolean
    Public ReadOnly OKButton As New Button
    Public ReadOnly CancelBtn As New Button
    Protected ReadOnly Delims() As String = {vbCr, vbLf, vbCrLf, ""}
    Private y As Integer = 10

    Protected Sub AddField(ByVal Caption As String, ByVal Field As Control)
        Dim l As New Label
        l.SetBounds(10, y + 3, 110, 20)
        l.Text = Caption
        Field.SetBounds(130, y, 130, 20)
        Controls.AddRange(New Control() {l, Field})
        y += 30
    End Sub

    Protected Function NewCombo(ByVal Items() As String, ByVal Editable As Boolean) As ComboBox
        Dim c As New ComboBox
        c.DropDownStyle = If(Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
        c.Items.AddRange(Items)
        Return c
    End Function

    ' Call after the fields are added.
    Protected Sub AddButtons()
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(280, y + 45)
        OKButton.SetBounds(80, y + 5, 80, 28)
        OKButton.Text = "OK"
        CancelBtn.SetBounds(180, y + 5, 80, 28)
        CancelBtn.Text = "Cancel"
        Controls.AddRange(New Control() {OKButton, CancelBtn})
        AcceptButton = OKButton
        CancelButton = CancelBtn
        AddHandler OKButton.Click, AddressOf OKButton_Click
        AddHandler CancelBtn.Click, Sub() Close()
    End Sub

    Protected Overridable Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        State = True
        Close()
    End Sub
End Class

Public Class RS232C_Settings
    Inherits PortSettingsForm
    Public ReadOnly ComboCommPort As ComboBox = NewCombo(New String() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"}, False)
    Public ReadOnly ComboBaudRate As ComboBox = NewCombo(New String() {"2400", "4800", "9600", "19200", "38400", "57600"}, True)
    Public ReadOnly ComboDataBits As ComboBox = NewCombo(New String() {"7", "8"}, True)
    Public ReadOnly ComboStopBits As ComboBox = NewCombo(New String() {"1", "1.5", "2"}, False)
    Public ReadOnly ComboParity As ComboBox = NewCombo(New String() {"None", "Even", "Odd"}, False)
    Public ReadOnly ComboHandshaking As ComboBox = NewCombo(New String() {"None", "XON/XOFF", "RTS/CTS", "RTS/CTS + XON/XOFF"}, False)
    Public ReadOnly ComboDelimiter As ComboBox = NewCombo(New String() {"CR", "LF", "CR+LF", "None"}, False)
    Public ReadOnly TextTimeOut As New TextBox
    Public ReadOnly TextBinDlm As New TextBox
    Public ReadOnly ComboInputMode As ComboBox = NewCombo(New String() {"Text", "Binary"}, False)
    Private OtherDelimiter As String

    Public Sub New()
        Text = "RS-232C Settings"
        AddField("Port", ComboCommPort)
        AddField("Baud rate", ComboBaudRate)
        AddField("Data bits", ComboDataBits)
        AddField("Stop bits", ComboStopBits)
        AddField("Parity", ComboParity)
        AddField("Handshaking", ComboHandshaking)
        AddField("Delimiter", ComboDelimiter)
        AddField("TimeOut (ms)", TextTimeOut)
        AddField("Binary delimiter (hex)", TextBinDlm)
        AddField("Input mode", ComboInputMode)
        TextBinDlm.MaxLength = 2
        AddButtons()
    End Sub

    Public Property CommPort() As Short
        Get
            Return CShort(ComboCommPort.SelectedIndex + 1)
        End Get
        Set(ByVal value As Short)
            ComboCommPort.SelectedIndex = Math.Max(0, Math.Min(7, value - 1))
        End Set
    End Property

    Public Property BaudRate() As Integer
        Get
            Return CInt(Val(ComboBaudRate.Text))
        End Get
        Set(ByVal value As Integer)
            ComboBaudRate.Text = CStr(value)
        End Set
    End Property

    Public Property DataBits() As Short
        Get
            Return CShort(Val(ComboDataBits.Text))
        End Get
        Set(ByVal value As Short)
            ComboDataBits.Text = CStr(value)
        End Set
    End Property

    ' StopBits, Parity, Handshaking and InputMode are the list indexes.
    Public Property StopBits() As Short
        Get
            Return CShort(ComboStopBits.SelectedIndex)
        End Get
        Set(ByVal value As Short)
            ComboStopBits.SelectedIndex = Math.Max(0, Math.Min(2, CInt(value)))
        End Set
    End Property

    Public Property Parity() As Short
        Get
            Return CShort(ComboParity.SelectedIndex)
        End Get
        Set(ByVal value As Short)
            ComboParity.SelectedIndex = Math.Max(0, Math.Min(2, CInt(value)))
        End Set
    End Property

    Public Property Handshaking() As Short
        Get
            Return CShort(ComboHandshaking.SelectedIndex)
        End Get
        Set(ByVal value As Short)
            ComboHandshaking.SelectedIndex = Math.Max(0, Math.Min(3, CInt(value)))
        End Set
    End Property

    ' A delimiter outside the list is kept as it is unless another one is chosen.
    Public Property Delimiter() As String
        Get
            If ComboDelimiter.SelectedIndex < 0 Then Return OtherDelimiter
            Return Delims(ComboDelimiter.SelectedIndex)
        End Get
        Set(ByVal value As String)
            OtherDelimiter = value
            ComboDelimiter.SelectedIndex = Array.IndexOf(Delims, value)
        End Set
    End Property

    Public Property TimeOut() As Integer
        Get
            Return CInt(Val(TextTimeOut.Text))
        End Get
        Set(ByVal value As Integer)
            TextTimeOut.Text = CStr(value)
        End Set
    End Property

    ' Hex text such as "0D"; empty for none.
    Public Property BinDlm() As String
        Get
            Return UCase(Trim(TextBinDlm.Text))
        End Get
        Set(ByVal value As String)
            TextBinDlm.Text = value
        End Set
    End Property

    Public Property InputMode() As Short
        Get
            Return CShort(ComboInputMode.SelectedIndex)
        End Get
        Set(ByVal value As Short)
            ComboInputMode.SelectedIndex = Math.Max(0, Math.Min(1, CInt(value)))
        End Set
    End Property
End Class

' Shows the GPIB object's Address, TimeOut, EOI, EOS and Delimiter and writes them back into
' it only on OK.
Public Class GPIB_Settings
    Inherits PortSettingsForm
    Public ReadOnly TextAddress As New TextBox
    Public ReadOnly TextTimeOut As New TextBox
    Public ReadOnly CheckEOI As New CheckBox
    Public ReadOnly TextEOS As New TextBox
    Public ReadOnly ComboDelimiter As ComboBox = NewCombo(New String() {"CR", "LF", "CR+LF", "None"}, False)
    Private Data As SGGPIB

    Public Sub New()
        Text = "GPIB Settings"
        AddField("Address", TextAddress)
        AddField("TimeOut (s)", TextTimeOut)
        AddField("EOI", CheckEOI)
        AddField("EOS", TextEOS)
        AddField("Delimiter", ComboDelimiter)
        AddButtons()
    End Sub

    Public Property GPIB_Data() As SGGPIB
        Get
            Return Data
        End Get
        Set(ByVal value As SGGPIB)
            Data = value
            TextAddress.Text = CStr(Data.Address)
            TextTimeOut.Text = CStr(Data.TimeOut)
            CheckEOI.Checked = Data.EOI
            TextEOS.Text = CStr(Data.EOS)
            ComboDelimiter.SelectedIndex = Array.IndexOf(Delims, Data.Delimiter)
        End Set
    End Property

    Protected Overrides Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Data.Address = CShort(Val(TextAddress.Text))
        Data.TimeOut = CSng(Val(TextTimeOut.Text))
        Data.EOI = CheckEOI.Checked
        Data.EOS = CShort(Val(TextEOS.Text))
        If ComboDelimiter.SelectedIndex >= 0 Then Data.Delimiter = Delims(ComboDelimiter.SelectedIndex)
        MyBase.OKButton_Click(sender, e)
    End Sub
End Class
