Option Strict Off
Option Explicit On

''' <summary>
''' Communication test of one port: opens it when it is not open, sends the test string, waits,
''' reads and judges the reply by Check_Mode (0 send only, 1 numeric, 2 any string, 3 equal to
''' CheckStr). The reply is kept in Read_Str.
''' </summary>
Friend Class ConnectTestClass

    Public Check_Mode As Short
    Public Read_Str As String = ""

    '-----------------------------------------------------------------------------
    '関数名：Connect_Test
    'IF     : 1 RS-232C, 2 GPIB, 3 USB
    'ReadWait: 読込み前の待ち時間（秒）
    '-----------------------------------------------------------------------------
    Public Function Connect_Test(ByVal IF_Renamed As Short, ByVal IOobj As Object, ByVal WriteStr As String, ByVal CheckStr As String, ByVal ReadWait As Short) As Boolean
        Dim StartTime As Single
        Dim ReadData As String = ""

        On Error GoTo Err_
        Connect_Test = False
        Read_Str = ""

        If IOobj.IO_Open_State = False Then
            If IOobj.SGIOOpen() = False Then GoTo Err_
        End If

        If IOobj.SGIOWrite(WriteStr) = False Then GoTo Err_
        If Check_Mode = 0 Then
            Connect_Test = True
            Exit Function
        End If

        If IF_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        Else
            StartTime = VB.Timer
            Do While VB.Timer < StartTime + ReadWait And VB.Timer >= StartTime
                System.Windows.Forms.Application.DoEvents()
            Loop
        End If

        If IOobj.SGIORead(ReadData) = False Then GoTo Err_
        If IF_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo Err_
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If
        If IOobj.Delimiter <> "" AndAlso InStr(ReadData, IOobj.Delimiter) > 0 Then
            ReadData = Left(ReadData, InStr(ReadData, IOobj.Delimiter) - 1)
        End If
        Read_Str = ReadData

        Select Case Check_Mode
            Case 1
                Connect_Test = IsNumeric(ReadData)
            Case 2
                Connect_Test = (ReadData <> "")
            Case 3
                Connect_Test = (ReadData = CheckStr)
        End Select
        Exit Function

Err_:
        Connect_Test = False
    End Function

End Class
