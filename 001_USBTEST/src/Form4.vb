' Keeps one USB object for the form's lifetime: on load it connects the driver, then opens the IO
' after a pause; one button edits the object's ID, timeout and delimiter through a dialog, and
' another gives the same object to a terminal window.
Imports sigma_usb32lib
Public Class Form4

    Dim _usb As USBClass = New USBClass()
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ret As Boolean
        Dim mode As Integer
        ret = _usb.Driver_Connect(mode)
        ' Blocks the UI thread for two seconds between connecting and opening.
        Threading.Thread.Sleep(2000)
        ret = _usb.SGIOOpen()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ret As Boolean
        Dim mode As Integer
        ret = _usb.Driver_Connect(mode)
        Me.Dispose()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim fr As USB_Settings = New USB_Settings
        fr.ID = CStr(_usb.ID)
        fr.TimeOut = _usb.TimeOut
        fr.Delimiter = _usb.Delimiter
        fr.ShowDialog()
        ' Values are copied back only when the dialog's State is True; otherwise the object keeps
        ' its settings.
        If fr.State = True Then
            _usb.ID = fr.ID
            _usb.TimeOut = fr.TimeOut
            _usb.Delimiter = fr.Delimiter
        End If
        fr.Dispose()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim FR As USB_TerminalForm = New USB_TerminalForm
        ' The terminal receives this same instance, so it shares any settings saved through
        ' Button3.
        FR.Term_IOobj = _usb
        FR.Show()

    End Sub
End Class
