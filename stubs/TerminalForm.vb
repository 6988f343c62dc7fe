' Stand-in for the terminal windows of the maker's communication library (USB, GPIB, RS-232C):
' type a command, send it through Term_IOobj.SGIOWrite and show what SGIORead returns.
Public Class TerminalForm
    Inherits Form
    Public Term_IOobj As Object
    Public ReadOnly TextCmd As New TextBox
    Public ReadOnly CmdSend As New Button
    Public ReadOnly ListLog As New ListBox

    Public Sub New()
        Text = "Terminal"
        ClientSize = New Size(360, 260)
        TextCmd.SetBounds(8, 8, 260, 20)
        CmdSend.SetBounds(276, 6, 76, 24)
        CmdSend.Text = "Send"
        ListLog.SetBounds(8, 36, 344, 216)
        Controls.AddRange(New Control() {TextCmd, CmdSend, ListLog})
        AcceptButton = CmdSend
        AddHandler CmdSend.Click, AddressOf CmdSend_Click
    End Sub

    Private Sub CmdSend_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim reply As String = ""
        ListLog.Items.Add("> " & TextCmd.Text)
        If Term_IOobj.SGIOWrite(TextCmd.Text) = False Then
            ListLog.Items.Add("Write error")
        ElseIf Term_IOobj.SGIORead(reply) = True Then
            ListLog.Items.Add("< " & reply.TrimEnd(vbCr(0), vbLf(0)))
        Else
            ListLog.Items.Add("No reply")
        End If
    End Sub
End Class
