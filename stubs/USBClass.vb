' Stand-in for the maker's USB driver library (sigma_usb32lib.USBClass), which can't be had here.
' There is no USB device: the I/O channel of each ID talks to the simulated device of DeviceSim.
Namespace sigma_usb32lib

    Public Class USBClass
        Public ID As Short = 1
        Public TimeOut As Integer = 1000
        Public Delimiter As String = vbCrLf
        Public IO_Read_Stop As Boolean
        Public IO_Read_DoEvents As Boolean
        Private Shared Connected As Boolean
        Private OpenFlg As Boolean
        Private Reply As String

        ' Connects the driver to the window that gets its events.
        Public Function Driver_Connect(ByRef hWnd As Integer) As Boolean
            Connected = True
            Return True
        End Function

        Public Function SGIOOpen() As Boolean
            OpenFlg = Connected
            Return OpenFlg
        End Function

        Public Sub SGIOClose()
            OpenFlg = False
        End Sub

        Public ReadOnly Property IO_Open_State() As Boolean
            Get
                Return OpenFlg
            End Get
        End Property

        Public Function SGIOWrite(ByVal Cmd As String) As Boolean
            If Not OpenFlg Then Return False
            Reply = DeviceSim.SimBus.Device("USB" & ID).Answer(Cmd)
            Return True
        End Function

        ' Reads the reply to the last command, ending with the delimiter; False when there is none.
        Public Function SGIORead(ByRef Data As String) As Boolean
            If Not OpenFlg OrElse Reply Is Nothing Then Return False
            Data = Reply & Delimiter
            Reply = Nothing
            Return True
        End Function

        Public Function SG_USBStopListen(ByVal Port As Integer) As Boolean
            Return OpenFlg
        End Function
    End Class
End Namespace
