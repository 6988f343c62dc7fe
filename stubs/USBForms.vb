' Stand-ins for the settings dialog and the terminal of the maker's USB driver library.
Namespace sigma_usb32lib

    Public Class USB_TerminalForm
        Inherits TerminalForm
        Public Sub New()
            Text = "USB Terminal"
        End Sub
    End Class

    ' Edits ID, TimeOut and Delimiter; State is True only when closed with OK.
    Public Class USB_Settings
        Inherits Form
        Public State As Boolean
        Public ReadOnly ComboID As New ComboBox
        Public ReadOnly TextTimeOut As New TextBox
        Public ReadOnly ComboDelimiter As New ComboBox
        Public ReadOnly OKButton As New Button
        Public ReadOnly CancelBtn As New Button
        Private ReadOnly Delims() As String = {vbCr, vbLf, vbCrLf}

        Public Sub New()
            Text = "USB Settings"
            ClientSize = New Size(260, 150)
            FormBorderStyle = FormBorderStyle.FixedDialog
            Dim y As Integer = 10
            For Each t As String In New String() {"ID", "TimeOut (ms)", "Delimiter"}
                Dim l As New Label
                l.SetBounds(10, y + 3, 90, 20)
                l.Text = t
                Controls.Add(l)
                y += 30
            Next
            ComboID.SetBounds(110, 10, 130, 20)
            ComboID.DropDownStyle = ComboBoxStyle.DropDownList
            For i As Integer = 1 To 8
                ComboID.Items.Add(CStr(i))
            Next
            TextTimeOut.SetBounds(110, 40, 130, 20)
            ComboDelimiter.SetBounds(110, 70, 130, 20)
            ComboDelimiter.DropDownStyle = ComboBoxStyle.DropDownList
            ComboDelimiter.Items.AddRange(New Object() {"CR", "LF", "CR+LF"})
            OKButton.SetBounds(60, 110, 80, 28)
            OKButton.Text = "OK"
            CancelBtn.SetBounds(160, 110, 80, 28)
            CancelBtn.Text = "Cancel"
            Controls.AddRange(New Control() {ComboID, TextTimeOut, ComboDelimiter, OKButton, CancelBtn})
            AcceptButton = OKButton
            CancelButton = CancelBtn
            AddHandler OKButton.Click, AddressOf OKButton_Click
            AddHandler CancelBtn.Click, Sub() Close()
        End Sub

        Public Property ID() As String
            Get
                Return CStr(ComboID.SelectedIndex + 1)
            End Get
            Set(ByVal value As String)
                ComboID.SelectedIndex = Math.Max(0, Math.Min(7, CInt(Val(value)) - 1))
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

        Public Property Delimiter() As String
            Get
                Return Delims(Math.Max(0, ComboDelimiter.SelectedIndex))
            End Get
            Set(ByVal value As String)
                ComboDelimiter.SelectedIndex = Math.Max(0, Array.IndexOf(Delims, value))
            End Set
        End Property

        Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            State = True
            Close()
        End Sub
    End Class
End Namespace
