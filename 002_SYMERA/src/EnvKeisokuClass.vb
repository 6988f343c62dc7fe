''' <summary>
''' Holds the settings of up to 32 measuring instruments in one array indexed by slot number, one
''' Keisoku_Env record per slot. The constructor sizes the array and resets every slot to its
''' defaults. Get_Num claims a free slot, and the indexed properties then read or write that slot's
''' fields. Every setter ignores slot numbers outside 1 to 32, but no getter checks the range.
''' Env_Flg and Env_Useflag are other names for the Enable flag, and Del_DevList in DeviceListClass
''' frees a slot by clearing Enable through EnvKeisoku.
''' </summary>
Friend Class EnvKeisokuClass

    ''' <summary>
    ''' Settings of one measuring instrument: the measure command Wrt_Str, the reply Red_Str of the
    ''' last measurement, the wait before reading (Read_Wait, seconds), the split of the reply into
    ''' Data_Div fields at Sep_Str, the cut Edit_Start/Edit_Length, retries, dummy reads and the
    ''' communication test.
    ''' </summary>
    Private Structure Keisoku_Env
        ''' <summary>
        ''' Slot-taken flag. Get_Num sets it and Class_Initialize_Renamed clears it, but the other
        ''' fields are not reset when it is cleared.
        ''' </summary>
        Public d_Enable As Boolean
        Public d_Wrt_Str As String
        Public d_Red_Str As String
        Public d_Read_Wait As Short
        Public d_Data_Div As Short
        ''' <summary>
        ''' Defaults to a comma. The dialog's comment says a Data_Div of 0 keeps the reply whole,
        ''' whatever this separator is.
        ''' </summary>
        Public d_Sep_Str As String
        Public d_Edit_Enable As Boolean
        Public d_Edit_Start As Short
        Public d_Edit_Length As Short
        Public d_Retry_Num As Short
        Public d_Retry_Interval As Short
        Public d_Dummy_Num As Short
        ''' <summary>
        ''' DeviceKeisokuDialog has no fields for Test_Str, Check_Mode or Check_Str, so the dialog
        ''' neither shows nor changes them.
        ''' </summary>
        Public d_Test_Str As String
        Public d_Check_Mode As Short
        Public d_Check_Str As String
    End Structure

    ''' <summary>
    ''' Indexed 0 to 32. Slots 1 to 32 are used, and slot 0 is never written.
    ''' </summary>
    Private Keisoku_Data() As Keisoku_Env

    ''' <summary>
    ''' Resets all 32 slots to the defaults and marks each one free.
    ''' </summary>
    Public Sub Class_Initialize_Renamed()
        ' The loop starts at 1, so slot 0 keeps the values ReDim gave it: False, 0 and Nothing
        ' strings rather than the defaults below.
        For m As Short = 1S To 32S
            Keisoku_Data(m).d_Enable = False
            Keisoku_Data(m).d_Wrt_Str = ""
            Keisoku_Data(m).d_Red_Str = ""
            Keisoku_Data(m).d_Read_Wait = 0S
            Keisoku_Data(m).d_Data_Div = 0S
            Keisoku_Data(m).d_Sep_Str = ","
            Keisoku_Data(m).d_Edit_Enable = False
            ' The start is counted from 1, and DeviceKeisokuDialog.Check_Number accepts 1 to 9999
            ' for it. The default of 1 with a length of 1 would keep just the first character if
            ' Edit_Enable were turned on.
            Keisoku_Data(m).d_Edit_Start = 1S
            Keisoku_Data(m).d_Edit_Length = 1S
            Keisoku_Data(m).d_Retry_Num = 0S
            Keisoku_Data(m).d_Retry_Interval = 0S
            Keisoku_Data(m).d_Dummy_Num = 0S
            Keisoku_Data(m).d_Test_Str = ""
            Keisoku_Data(m).d_Check_Mode = 0S
            Keisoku_Data(m).d_Check_Str = ""
        Next m
    End Sub

    Sub New()
        ' ReDim with an upper bound of 32 gives 33 elements, 0 to 32, so slot numbers 1 to 32
        ' index the array directly.
        ReDim Keisoku_Data(32S)
        ' Calling Class_Initialize_Renamed again later also frees every slot and discards all
        ' settings.
        Call Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Default property, so obj(n) reads or writes slot n's flag. True means the slot is taken.
    ''' </summary>
    Default Public Property Enable(ByVal Num As Short) As Boolean
        Get
            ' There is no range check here. A Num of 0 reads the untouched slot 0, and a Num
            ' outside 0 to 32 throws IndexOutOfRangeException. Every getter below behaves the same
            ' way.
            Enable = Keisoku_Data(Num).d_Enable
        End Get
        Set(ByVal Value As Boolean)
            ' Writes outside 1 to 32 are dropped without an error, so slot 0 is never written. The
            ' same guard appears in every setter.
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Enable = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The slot is taken, read when the settings file is written (same flag as Enable).
    ''' </summary>
    Property Env_Flg(ByVal Num As Short) As Boolean
        Get
            ' Reads and writes go through Enable, so they share its range rules.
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
            Wrt_Str = Keisoku_Data(Num).d_Wrt_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Wrt_Str = Value
            End If
        End Set
    End Property

    Property Red_Str(ByVal Num As Short) As String
        Get
            Red_Str = Keisoku_Data(Num).d_Red_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Red_Str = Value
            End If
        End Set
    End Property

    Property Read_Wait(ByVal Num As Short) As Short
        Get
            Read_Wait = Keisoku_Data(Num).d_Read_Wait
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Read_Wait = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' DeviceKeisokuDialog only accepts whole numbers from 0 to 9999 here, so values stored through
    ''' the dialog fit in a Short.
    ''' </summary>
    Property Data_Div(ByVal Num As Short) As Short
        Get
            Data_Div = Keisoku_Data(Num).d_Data_Div
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Data_Div = Value
            End If
        End Set
    End Property

    Property Sep_Str(ByVal Num As Short) As String
        Get
            Sep_Str = Keisoku_Data(Num).d_Sep_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Sep_Str = Value
            End If
        End Set
    End Property

    Property Edit_Enable(ByVal Num As Short) As Boolean
        Get
            Edit_Enable = Keisoku_Data(Num).d_Edit_Enable
        End Get
        Set(ByVal Value As Boolean)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Edit_Enable = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is one-based. For example, with Edit_Enable True, Edit_Start 3 and Edit_Length 2, the
    ''' reply "AB123" keeps the 3rd and 4th characters, "12".
    ''' </summary>
    Property Edit_Start(ByVal Num As Short) As Short
        Get
            Edit_Start = Keisoku_Data(Num).d_Edit_Start
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Edit_Start = Value
            End If
        End Set
    End Property

    Property Edit_Length(ByVal Num As Short) As Short
        Get
            Edit_Length = Keisoku_Data(Num).d_Edit_Length
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Edit_Length = Value
            End If
        End Set
    End Property

    Property Retry_Num(ByVal Num As Short) As Short
        Get
            Retry_Num = Keisoku_Data(Num).d_Retry_Num
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Retry_Num = Value
            End If
        End Set
    End Property

    Property Retry_Interval(ByVal Num As Short) As Short
        Get
            Retry_Interval = Keisoku_Data(Num).d_Retry_Interval
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Retry_Interval = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' For example, 2 means two readings are taken and discarded, and the third is kept.
    ''' </summary>
    Property Dummy_Num(ByVal Num As Short) As Short
        Get
            Dummy_Num = Keisoku_Data(Num).d_Dummy_Num
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Dummy_Num = Value
            End If
        End Set
    End Property

    Property Test_Str(ByVal Num As Short) As String
        Get
            Test_Str = Keisoku_Data(Num).d_Test_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Test_Str = Value
            End If
        End Set
    End Property

    Property Check_Mode(ByVal Num As Short) As Short
        Get
            Check_Mode = Keisoku_Data(Num).d_Check_Mode
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Check_Mode = Value
            End If
        End Set
    End Property

    Property Check_Str(ByVal Num As Short) As String
        Get
            Check_Str = Keisoku_Data(Num).d_Check_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Keisoku_Data(Num).d_Check_Str = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Claims the first free slot by setting its Enable flag, and returns that slot number. Returns
    ''' 0 when all 32 slots are taken.
    ''' </summary>
    Public Function Get_Num() As Short
        ' The scan runs upward, so the lowest free slot is reused first. If slots 1 to 3 are taken
        ' and slot 2 is then freed, the next call returns 2.
        For m As Short = 1S To 32S
            If Me.Enable(m) = False Then
                ' The flag is set before returning, so a second call never hands out the same
                ' slot.
                Me.Enable(m) = True
                Get_Num = m
                Exit Function
            End If
        Next m
        ' 0 means the table is full. Since slot 0 is never used, callers must test for 0: setters
        ' ignore it, but getters would read the untouched slot 0.
        Get_Num = 0S
    End Function
End Class
