Friend Class DeviceListClass

    ''' <summary>
    ''' One registered device. Dev_IF is 1 RS-232C, 2 GPIB or 3 USB (0 not set), Dev_No the port
    ''' number within that interface (-1 not set), Dev_kind 1 controller, 2 instrument or 3 control
    ''' unit, and Dev_Env the slot in the settings table of that kind.
    ''' </summary>
    Private Structure Device_Data
        Public d_Enable As Boolean
        Public d_Dev_kind As Short
        Public d_Dev_Mark As Short
        Public d_Dev_Name As String
        Public d_Dev_IF As Short
        Public d_Dev_No As Short
        Public d_Dev_State As Short
        Public d_Dev_Env As Short
    End Structure

    ''' <summary>
    ''' Indexed 0 to 32. Slots 1 to 32 are the rows of the device list in order.
    ''' </summary>
    Private Device() As Device_Data

    ''' <summary>
    ''' Marks all 32 slots free and empty.
    ''' </summary>
    Public Sub Class_Initialize_Renamed()
        For m As Short = 1S To 32S
            Clear_Slot(m)
        Next m
    End Sub

    Sub New()
        ReDim Device(32S)
        Call Class_Initialize_Renamed()
    End Sub

    Private Sub Clear_Slot(ByVal Num As Short)
        Device(Num).d_Enable = False
        Device(Num).d_Dev_kind = 0S
        Device(Num).d_Dev_Mark = 0S
        Device(Num).d_Dev_Name = ""
        Device(Num).d_Dev_IF = 0S
        Device(Num).d_Dev_No = -1S
        Device(Num).d_Dev_State = 0S
        Device(Num).d_Dev_Env = 0S
    End Sub

    ''' <summary>
    ''' Default property, so obj(n) reads or writes slot n's flag. True means the slot holds a device.
    ''' </summary>
    Default Public Property Enable(ByVal Num As Short) As Boolean
        Get
            Enable = Device(Num).d_Enable
        End Get
        Set(ByVal Value As Boolean)
            If (Num >= 1S) And (Num <= 32S) Then
                Device(Num).d_Enable = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The device is registered (same flag as Enable).
    ''' </summary>
    Property Entry(ByVal Num As Short) As Boolean
        Get
            Entry = Me.Enable(Num)
        End Get
        Set(ByVal Value As Boolean)
            Me.Enable(Num) = Value
        End Set
    End Property

    ''' <summary>
    ''' The device is registered, read when the settings file is written (same flag as Enable).
    ''' </summary>
    Property Dev_Flg(ByVal Num As Short) As Boolean
        Get
            Dev_Flg = Me.Enable(Num)
        End Get
        Set(ByVal Value As Boolean)
            Me.Enable(Num) = Value
        End Set
    End Property

    ''' <summary>
    ''' The device is registered, set when the settings file is read (same flag as Enable).
    ''' </summary>
    Property Dev_Useflag(ByVal Num As Short) As Boolean
        Get
            Dev_Useflag = Me.Enable(Num)
        End Get
        Set(ByVal Value As Boolean)
            Me.Enable(Num) = Value
        End Set
    End Property

    Property Dev_kind(ByVal Num As Short) As Short
        Get
            Dev_kind = Device(Num).d_Dev_kind
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Device(Num).d_Dev_kind = Value
            End If
        End Set
    End Property

    Property Dev_Mark(ByVal Num As Short) As Short
        Get
            Dev_Mark = Device(Num).d_Dev_Mark
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Device(Num).d_Dev_Mark = Value
            End If
        End Set
    End Property

    Property Dev_Name(ByVal Num As Short) As String
        Get
            Dev_Name = Device(Num).d_Dev_Name
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Device(Num).d_Dev_Name = Value
            End If
        End Set
    End Property

    Property Dev_IF(ByVal Num As Short) As Short
        Get
            Dev_IF = Device(Num).d_Dev_IF
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Device(Num).d_Dev_IF = Value
            End If
        End Set
    End Property

    Property Dev_No(ByVal Num As Short) As Short
        Get
            Dev_No = Device(Num).d_Dev_No
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Device(Num).d_Dev_No = Value
            End If
        End Set
    End Property

    Property Dev_State(ByVal Num As Short) As Short
        Get
            Dev_State = Device(Num).d_Dev_State
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Device(Num).d_Dev_State = Value
            End If
        End Set
    End Property

    Property Dev_Env(ByVal Num As Short) As Short
        Get
            Dev_Env = Device(Num).d_Dev_Env
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Device(Num).d_Dev_Env = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Claims the first free slot by setting its Enable flag, and returns that slot number. Returns
    ''' 0 when all 32 slots are taken.
    ''' </summary>
    Public Function Get_DevList() As Short
        For m As Short = 1S To 32S
            If Me.Enable(m) = False Then
                Me.Enable(m) = True
                Get_DevList = m
                Exit Function
            End If
        Next m
        Get_DevList = 0S
    End Function

    ''' <summary>
    ''' Removes device DevNo from a list of RowCount rows: its settings slot is freed, the devices
    ''' after it move up one slot, as the rows of the list view do, and the last slot becomes free.
    ''' </summary>
    Public Sub Del_DevList(ByVal DevNo As Short, ByVal RowCount As Integer)
        If (DevNo < 1S) Or (DevNo > 32S) Then Exit Sub
        Select Case Device(DevNo).d_Dev_kind
            Case 1S
                EnvController.Enable(Device(DevNo).d_Dev_Env) = False
                GraphicAxisCtl.Item(Device(DevNo).d_Dev_Env) = False
            Case 2S
                EnvKeisoku.Enable(Device(DevNo).d_Dev_Env) = False
            Case 3S
                EnvSeigyo.Enable(Device(DevNo).d_Dev_Env) = False
        End Select
        If RowCount > 32 Then RowCount = 32
        For m As Short = DevNo To CShort(RowCount) - 1S
            Device(m) = Device(m + 1S)
        Next m
        If RowCount >= DevNo Then
            Clear_Slot(CShort(RowCount))
        Else
            Clear_Slot(DevNo)
        End If
    End Sub
End Class
