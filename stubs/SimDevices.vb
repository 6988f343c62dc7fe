' Stand-in for the devices behind the ports (stage controllers, measuring instruments, control
' units): a plain simulation in memory, no hardware. Every port address has one simulated device,
' which the USB and GPIB stand-ins share. It keeps the position of each axis and answers the
' controller command strings (H: R: M: A: G J: L: D: Q: !: ?:V); any other text is taken as an
' instrument query and answered with a computed reading.
Namespace DeviceSim

    Public Class SimDevice
        ' Number of axes reported by Q:. It grows with the highest axis number a command names.
        Public Axes As Short = 2
        Public Pos(9) As Long
        Private Target(9) As Long
        Private JogDir(9) As Short
        Public Reads As Integer

        Public Function Answer(ByVal Cmd As String) As String
            Dim head As String = Cmd
            Dim body As String = ""
            Dim p As Integer = InStr(Cmd, ":")
            If p > 0 Then
                head = UCase(Left(Cmd, p - 1))
                body = Mid(Cmd, p + 1)
            Else
                head = UCase(Cmd)
            End If
            Select Case head
                Case "H", "R"
                    For Each ax As Short In AxisList(body)
                        Pos(ax) = 0 : Target(ax) = 0 : JogDir(ax) = 0
                    Next
                    Return "OK"
                Case "M", "A"
                    Dim ax As List(Of Short) = AxisList(body)
                    Dim vals As List(Of Long) = Values(body)
                    For i As Integer = 0 To Math.Min(ax.Count, vals.Count) - 1
                        Target(ax(i)) = If(head = "M", Pos(ax(i)) + vals(i), vals(i))
                    Next
                    Return "OK"
                Case "G"
                    For i As Integer = 1 To 9
                        Pos(i) = Target(i)
                    Next
                    Return "OK"
                Case "J"
                    Dim ax As List(Of Short) = AxisList(body)
                    Dim signs As String = body.Replace("W", "").TrimStart("0123456789".ToCharArray())
                    For i As Integer = 0 To ax.Count - 1
                        JogDir(ax(i)) = If(Mid(signs, i + 1, 1) = "-", -1, 1)
                    Next
                    Return "OK"
                Case "L"
                    For i As Integer = 1 To 9
                        JogDir(i) = 0 : Target(i) = Pos(i)
                    Next
                    Return "OK"
                Case "D", "C", "O", "I"
                    Return "OK"
                Case "Q"
                    Dim s As String = ""
                    For i As Integer = 1 To Axes
                        If JogDir(i) <> 0 Then Pos(i) += JogDir(i) * 100 : Target(i) = Pos(i)
                        s &= CStr(Pos(i)).PadLeft(10) & ","
                    Next
                    Return s & "K,K," & If(Busy(), "B", "R")
                Case "!"
                    Return If(Busy(), "B", "R")
                Case "?"
                    Return "V1.00"
            End Select
            ' Anything else is an instrument query: a reading that changes with each read and
            ' with the stage position of this address.
            Reads += 1
            Return Format(Reads * 0.125 + Pos(1) / 1000.0, "0.000")
        End Function

        Private Function Busy() As Boolean
            For i As Integer = 1 To 9
                If JogDir(i) <> 0 Then Return True
            Next
            Return False
        End Function

        ' "1+P100" names axis 1, "W+P1-P2" all axes, "" all axes.
        Private Function AxisList(ByVal body As String) As List(Of Short)
            Dim l As New List(Of Short)
            Dim c As String = Left(body, 1)
            If c >= "1" And c <= "9" Then
                l.Add(CShort(c))
                If CShort(c) > Axes Then Axes = CShort(c)
            Else
                For i As Short = 1 To Axes
                    l.Add(i)
                Next
            End If
            Return l
        End Function

        ' The signed pulse values of a move body: "W+P100-P200" gives 100, -200.
        Private Function Values(ByVal body As String) As List(Of Long)
            Dim l As New List(Of Long)
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(body, "([+-])P(\d+)")
                l.Add(If(m.Groups(1).Value = "-", -1, 1) * CLng(m.Groups(2).Value))
            Next
            Return l
        End Function
    End Class

    ' The devices by port, as "USB1" or "GPIB5".
    Public Module SimBus
        Private ReadOnly Devices As New Dictionary(Of String, SimDevice)

        Public Function Device(ByVal Port As String) As SimDevice
            SyncLock Devices
                If Not Devices.ContainsKey(Port) Then Devices(Port) = New SimDevice
                Return Devices(Port)
            End SyncLock
        End Function
    End Module
End Namespace
