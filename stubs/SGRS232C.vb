' Stand-in for the maker's RS-232C communication class (SGRS232C), which can't be had here.
' It does its I/O through the SerialPort the program hands it in RSobj; when the port can't be
' opened (no serial device on this machine), IO_Open_State stays False.
Public Class SGRS232C
    Public RSobj As System.IO.Ports.SerialPort
    Public CommPort As Short = 1
    Public Baudrate As Integer = 9600
    Public DataBit As Short = 8
    ' Indexes as the settings dialog lists them: StopBit 0 = 1, 1 = 1.5, 2 = 2;
    ' Parity 0 = none, 1 = even, 2 = odd; Handshaking 0 = none, 1 = XON/XOFF, 2 = RTS, 3 = RTS + XON/XOFF.
    Public StopBit As Short
    Public Parity As Short
    Public Handshaking As Short
    Public Delimiter As String = vbCrLf
    ' Milliseconds.
    Public TimeOut As Integer = 1000
    ' 0 = text, 1 = binary.
    Public IO_InputMode As Short
    ' Binary delimiter as hex text ("0D"); BinDlmVal is its value, 0 when none is set.
    Public BinDlm As String = ""
    Public BinDlmVal As Integer
    Public DTREnable As Boolean = True
    Public RTSEnable As Boolean = True
    Public EOFEnable As Boolean
    Public NullDiscard As Boolean
    Public InBufferSize As Integer = 4096
    Public OutBufferSize As Integer = 2048
    Public ParityReplace As String = "?"
    Public RThreshold As Short = 1
    Public IO_Read_DoEvents As Boolean = True
    Public IO_Read_Stop As Boolean

    Public ReadOnly Property IO_Open_State() As Boolean
        Get
            Return RSobj IsNot Nothing AndAlso RSobj.IsOpen
        End Get
    End Property

    Public Function SGIOOpen() As Boolean
        Dim StopBitList() As System.IO.Ports.StopBits = {IO.Ports.StopBits.One, IO.Ports.StopBits.OnePointFive, IO.Ports.StopBits.Two}
        Dim ParityList() As System.IO.Ports.Parity = {IO.Ports.Parity.None, IO.Ports.Parity.Even, IO.Ports.Parity.Odd}
        Dim HandshakeList() As System.IO.Ports.Handshake = {IO.Ports.Handshake.None, IO.Ports.Handshake.XOnXOff, IO.Ports.Handshake.RequestToSend, IO.Ports.Handshake.RequestToSendXOnXOff}
        If RSobj Is Nothing Then RSobj = New System.IO.Ports.SerialPort
        SGIOClose()
        Try
            RSobj.PortName = "COM" & CommPort
            RSobj.BaudRate = Baudrate
            RSobj.DataBits = DataBit
            RSobj.StopBits = StopBitList(StopBit)
            RSobj.Parity = ParityList(Parity)
            RSobj.Handshake = HandshakeList(Handshaking)
            RSobj.ReadTimeout = TimeOut
            RSobj.WriteTimeout = TimeOut
            RSobj.DtrEnable = DTREnable
            RSobj.RtsEnable = RTSEnable
            RSobj.DiscardNull = NullDiscard
            RSobj.ReadBufferSize = InBufferSize
            RSobj.WriteBufferSize = OutBufferSize
            If ParityReplace <> "" Then RSobj.ParityReplace = CByte(Asc(ParityReplace))
            RSobj.ReceivedBytesThreshold = Math.Max(1, CInt(RThreshold))
            RSobj.Encoding = If(IO_InputMode = 1, System.Text.Encoding.GetEncoding(28591), System.Text.Encoding.ASCII)
            RSobj.Open()
        Catch
        End Try
        Return IO_Open_State
    End Function

    Public Sub SGIOClose()
        If IO_Open_State Then RSobj.Close()
    End Sub

    ' Sends Cmd followed by the delimiter.
    Public Function SGIOWrite(ByVal Cmd As String) As Boolean
        If Not IO_Open_State Then Return False
        Try
            RSobj.Write(Cmd & Delimiter)
            Return True
        Catch
            Return False
        End Try
    End Function

    ' Reads up to the delimiter (the binary delimiter when one is set), which is not returned.
    ' False on time-out, on IO_Read_Stop or when the port is closed.
    Public Function SGIORead(ByRef Data As String) As Boolean
        Dim EndMark As String = If(BinDlmVal <> 0, Chr(BinDlmVal), Delimiter)
        Dim Buffer As String = ""
        Dim Limit As Date = Now.AddMilliseconds(TimeOut)
        If Not IO_Open_State Then Return False
        Try
            Do
                Buffer &= RSobj.ReadExisting()
                If EndMark <> "" AndAlso InStr(Buffer, EndMark) > 0 Then
                    Data = Left(Buffer, InStr(Buffer, EndMark) + Len(EndMark) - 1)
                    Return True
                End If
                If IO_Read_Stop Or Now > Limit Then Exit Do
                If IO_Read_DoEvents Then Application.DoEvents()
                System.Threading.Thread.Sleep(1)
            Loop
        Catch
        End Try
        ' Without any delimiter, whatever arrived before the time-out is the reply.
        If EndMark = "" And Buffer <> "" Then
            Data = Buffer
            Return True
        End If
        Return False
    End Function
End Class
