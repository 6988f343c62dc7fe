Friend Class EnvSeigyoClass

    ''' <summary>
    ''' Settings of one control unit: the command Wrt_Str, the expected reply Red_Str, the wait
    ''' Wait_Time (x100 ms) and the communication test.
    ''' </summary>
    Private Structure Seigyo_Env
        Public d_Enable As Boolean
        Public d_Wrt_Str As String
        Public d_Red_Str As String
        Public d_Wait_Time As Short
        Public d_Test_Str As String
        Public d_Check_Mode As Short
        Public d_Check_Str As String
    End Structure

    ''' <summary>
    ''' Indexed 0 to 32. Slots 1 to 32 are used, and slot 0 is never written.
    ''' </summary>
    Private Seigyo_Data() As Seigyo_Env

    ''' <summary>
    ''' Resets all 32 slots to the defaults and marks each one free.
    ''' </summary>
    Public Sub Class_Initialize_Renamed()
        For m As Short = 1S To 32S
            Seigyo_Data(m).d_Enable = False
            Seigyo_Data(m).d_Wrt_Str = ""
            Seigyo_Data(m).d_Red_Str = ""
            Seigyo_Data(m).d_Wait_Time = 0S
            Seigyo_Data(m).d_Test_Str = ""
            Seigyo_Data(m).d_Check_Mode = 0S
            Seigyo_Data(m).d_Check_Str = ""
        Next m
    End Sub

    Sub New()
        ReDim Seigyo_Data(32S)
        Call Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Default property, so obj(n) reads or writes slot n's flag. True means the slot is taken.
    ''' </summary>
    Default Public Property Enable(ByVal Num As Short) As Boolean
        Get
            Enable = Seigyo_Data(Num).d_Enable
        End Get
        Set(ByVal Value As Boolean)
            If (Num >= 1S) And (Num <= 32S) Then
                Seigyo_Data(Num).d_Enable = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The slot is taken, read when the settings file is written (same flag as Enable).
    ''' </summary>
    Property Env_Flg(ByVal Num As Short) As Boolean
        Get
            Env_Flg = Me.Enable(Num)
        End Get
        Set(ByVal Value As Boolean)
            Me.Enable(Num) = Value
        End Set
    End Property

    ''' <summary>
    ''' The slot is taken, set when the settings file is read (same flag as Enable).
    ''' </summary>
    Property Env_Useflag(ByVal Num As Short) As Boolean
        Get
            Env_Useflag = Me.Enable(Num)
        End Get
        Set(ByVal Value As Boolean)
            Me.Enable(Num) = Value
        End Set
    End Property

    Property Wrt_Str(ByVal Num As Short) As String
        Get
            Wrt_Str = Seigyo_Data(Num).d_Wrt_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Seigyo_Data(Num).d_Wrt_Str = Value
            End If
        End Set
    End Property

    Property Red_Str(ByVal Num As Short) As String
        Get
            Red_Str = Seigyo_Data(Num).d_Red_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Seigyo_Data(Num).d_Red_Str = Value
            End If
        End Set
    End Property

    Property Wait_Time(ByVal Num As Short) As Short
        Get
            Wait_Time = Seigyo_Data(Num).d_Wait_Time
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Seigyo_Data(Num).d_Wait_Time = Value
            End If
        End Set
    End Property

    Property Test_Str(ByVal Num As Short) As String
        Get
            Test_Str = Seigyo_Data(Num).d_Test_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Seigyo_Data(Num).d_Test_Str = Value
            End If
        End Set
    End Property

    Property Check_Mode(ByVal Num As Short) As Short
        Get
            Check_Mode = Seigyo_Data(Num).d_Check_Mode
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Seigyo_Data(Num).d_Check_Mode = Value
            End If
        End Set
    End Property

    Property Check_Str(ByVal Num As Short) As String
        Get
            Check_Str = Seigyo_Data(Num).d_Check_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Seigyo_Data(Num).d_Check_Str = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Claims the first free slot by setting its Enable flag, and returns that slot number. Returns
    ''' 0 when all 32 slots are taken.
    ''' </summary>
    Public Function Get_Num() As Short
        For m As Short = 1S To 32S
            If Me.Enable(m) = False Then
                Me.Enable(m) = True
                Get_Num = m
                Exit Function
            End If
        Next m
        Get_Num = 0S
    End Function
End Class
