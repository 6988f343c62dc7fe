' Stand-in for the maker's GPIB communication class (SGGPIB) and the GPIB board behind it, which
' can't be had here. There is no board: the device at each address is the simulated device of
' DeviceSim ("GPIB" & Address), which answers the last command written.
Public Class SGGPIB
    Public Address As Short
    Public Address2 As Short
    Public Index As Short
    ' Seconds.
    Public TimeOut As Single = 10
    Public EOI As Boolean = True
    Public EOS As Short
    Public Delimiter As String = vbCrLf
    Public Descriptor As Integer
    Public IO_Read_DoEvents As Boolean = True
    Public IO_Read_Stop As Boolean
    Private OpenFlg As Boolean
    Private Reply As String

    Public ReadOnly Property IO_Open_State() As Boolean
        Get
            Return OpenFlg
        End Get
    End Property

    Public Function SGIOOpen() As Boolean
        OpenFlg = True
        Return OpenFlg
    End Function

    Public Sub SGIOClose()
        OpenFlg = False
    End Sub

    Public Function SGIOWrite(ByVal Cmd As String) As Boolean
        If Not OpenFlg Then Return False
        Reply = DeviceSim.SimBus.Device("GPIB" & Address).Answer(Cmd)
        Return True
    End Function

    ' Reads the reply to the last command; False when there is none.
    Public Function SGIORead(ByRef Data As String) As Boolean
        If Not OpenFlg OrElse Reply Is Nothing Then Return False
        Data = Reply & Delimiter
        Reply = Nothing
        Return True
    End Function
End Class
