' Stand-in for the devices behind the ports (stage controllers, measuring instruments, control
' units): a plain simulation in memory, no hardware. Every port address has one simulated device,
' which the USB and GPIB stand-ins share. The device does not know its model; it answers
' each controller dialect by the shape of the command:
'  - SHOT/MARK, CSG, MINI and levelling stages: H: R: M: A: G(:) J: L: D: C: O: T: K: Q: !: ?:V,
'    and V:n (the voltage of axis n, a number alone);
'  - BS-30xGS (Bio): moves with fractional pulses, JY:n +s (a jog that starts at once), ACC:;
'  - OMEC (OPT): the axes are named in the command ("M:34+P100-P200"), a move needs no G, and
'    "Q:1" or "Q:34" asks about the named axes only and answers "N" for ready.
' Moves take effect at once (G only confirms them); a jog runs on at 100 pulses per status query
' until L:. Q: answers the positions, then the status letters twice: the SHOT and OMEC parsers
' read the last three (K accepted, K normal, R/N ready or B busy), the Bio parser the last six
' (stop state first, ready last). Axes grows with the axes the commands name.
' Any other text is an instrument or control-unit command: a query (it holds "?" or starts with
' READ or MEAS) gets a reading that changes with every read and with the stage positions, any
' other text gets "OK".
Namespace DeviceSim

    Public Class SimDevice
        Public Axes As Short = 2
        Public Pos(9) As Double
        Private JogDir(9) As Short
        Public Reads As Integer

        Public Function Answer(ByVal Cmd As String) As String
            Dim p As Integer = InStr(Cmd, ":")
            Dim head As String = UCase(If(p > 0, Left(Cmd, p - 1), Cmd))
            Dim body As String = If(p > 0, Mid(Cmd, p + 1), "")
            Dim ax As List(Of Short)
            Select Case head
                Case "H", "R"
                    For Each a As Short In AxisList(body)
                        Pos(a) = 0 : JogDir(a) = 0
                    Next
                Case "M", "A"
                    Dim vals As New List(Of Double)
                    For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(body, "([+-])P([0-9.]+)")
                        vals.Add(If(m.Groups(1).Value = "-", -1, 1) * Val(m.Groups(2).Value))
                    Next
                    If Left(body, 1) = "W" And vals.Count > Axes Then Axes = CShort(Math.Min(vals.Count, 9))
                    ax = AxisList(body)
                    For i As Integer = 0 To Math.Min(ax.Count, vals.Count) - 1
                        Pos(ax(i)) = If(head = "M", Pos(ax(i)), 0) + vals(i)
                    Next
                Case "J", "JY"
                    ax = AxisList(body)
                    Dim signs As String = System.Text.RegularExpressions.Regex.Replace(body, "[^+-]", "")
                    For i As Integer = 0 To ax.Count - 1
                        JogDir(ax(i)) = If(Mid(signs, Math.Min(i + 1, Len(signs) + 1), 1) = "-", -1, 1)
                    Next
                Case "L"
                    For Each a As Short In AxisList(body)
                        JogDir(a) = 0
                    Next
                Case "G", "D", "C", "O", "T", "K", "ACC"
                Case "Q"
                    Dim s As String = ""
                    For Each a As Short In AxisList(body)
                        Pos(a) += JogDir(a) * 100
                        s &= CStr(Pos(a)).PadLeft(10) & ","
                    Next
                    Dim ready As String = If(Busy(), "B", If(body = "", "R", "N"))
                    Return s & "K,K," & ready & ",K,K," & ready
                Case "!"
                    Return If(Busy(), "B", "R")
                Case "?"
                    Return "V1.00"
                Case "V"
                    Return Format(75 + Pos(AxisList(body)(0)) / 1000, "0.000")
                Case Else
                    ' An instrument or control-unit command.
                    If InStr(Cmd, "?") = 0 And Not UCase(Cmd).StartsWith("READ") And Not UCase(Cmd).StartsWith("MEAS") Then Return "OK"
                    Reads += 1
                    Return Format(Reads * 0.125 + SimBus.StageSum() / 1000, "0.000")
            End Select
            Return "OK"
        End Function

        Private Function Busy() As Boolean
            For i As Integer = 1 To 9
                If JogDir(i) <> 0 Then Return True
            Next
            Return False
        End Function

        ' The axes a command names: its leading digits, one axis each ("1", "34"), or all axes
        ' for "W", "E" or none.
        Private Function AxisList(ByVal body As String) As List(Of Short)
            Dim l As New List(Of Short)
            Dim i As Integer = 1
            Do While i <= Len(body) AndAlso Mid(body, i, 1) >= "1" AndAlso Mid(body, i, 1) <= "9"
                l.Add(CShort(Mid(body, i, 1)))
                If l(l.Count - 1) > Axes Then Axes = l(l.Count - 1)
                i += 1
            Loop
            If l.Count = 0 Then
                For a As Short = 1 To Axes
                    l.Add(a)
                Next
            End If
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

        ' The sum of all stage positions on all ports, which the instrument readings follow.
        Public Function StageSum() As Double
            Dim sum As Double = 0
            SyncLock Devices
                For Each d As SimDevice In Devices.Values
                    For Each v As Double In d.Pos
                        sum += v
                    Next
                Next
            End SyncLock
            Return sum
        End Function
    End Module
End Namespace
