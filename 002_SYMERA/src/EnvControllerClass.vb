''' <summary>
''' Holds settings and run state for 32 controller slots, numbered 1..32, each with up to four axes
''' numbered 1..4, in one array of Controller_Env records. The constructor allocates every record
''' and fills it through Set_Data, which derives the axis count, speed strings, speed limits, pulse
''' and distance values from a numeric type code and leaves the slot marked free. Get_Num claims the
''' first free slot by setting Enable, and Get_Count reports how many slots are still free. Writing
''' Turn rebuilds ExeTurn through Set_SetExeTurn and Get_Aki, so ExeTurn always follows the last
''' Turn write.
''' </summary>
Friend Class EnvControllerClass

    ''' <summary>
    ''' One slot's record. The VBFixedArray attributes give bounds 0..4, but the arrays exist only
    ''' after Initialize runs. Properties address elements 1..4, and Set_Data writes only those, so
    ''' element 0 keeps its type default.
    ''' </summary>
    Private Structure Controller_Env
        Public d_Enable As Boolean
        Public d_ControllerType As Short
        Public d_AxisNum As Short
        <VBFixedArray(4)> Public d_Connect() As Boolean
        <VBFixedArray(4)> Public d_AxisName() As String
        <VBFixedArray(4)> Public d_MaxSpeed() As Integer
        <VBFixedArray(4)> Public d_MinSpeed() As Integer
        <VBFixedArray(4)> Public d_RateSpeed() As Integer
        <VBFixedArray(4)> Public d_Range() As Short
        <VBFixedArray(4)> Public d_PulseRate() As Double
        <VBFixedArray(4)> Public d_Unit() As String
        <VBFixedArray(4)> Public d_DefaultPulse() As Double
        ''' <summary>
        ''' The four speed settings are free-form strings whose shape depends on the type code given
        ''' to Set_Data. Examples are "S50F100R10" for most types and plain numbers such as "120"
        ''' for type 4.
        ''' </summary>
        <VBFixedArray(4)> Public d_Speed1() As String
        <VBFixedArray(4)> Public d_Speed2() As String
        <VBFixedArray(4)> Public d_Speed3() As String
        <VBFixedArray(4)> Public d_Speed4() As String
        <VBFixedArray(4)> Public d_RevDiv() As Short
        <VBFixedArray(4)> Public d_Resolution() As Single
        <VBFixedArray(4)> Public d_LsLev() As Boolean
        <VBFixedArray(4)> Public d_RevOrigin() As Boolean
        Public d_Hosei As Double
        Public d_AnsMode As Boolean
        Public d_StopTimeOut As Short
        Public d_CmdTimeOut As Short
        Public d_Test_Str As String
        Public d_Check_Mode As Short
        Public d_Check_Str As String
        <VBFixedArray(4)> Public d_Pitch() As Double
        ''' <summary>
        ''' Distance per axis. The Dist setter stores its absolute value, so it is zero or positive
        ''' after any property write. Set_Data divides it by d_Pitch to get d_ExePoint.
        ''' </summary>
        <VBFixedArray(4)> Public d_Dist() As Double
        ''' <summary>
        ''' d_Turn holds each axis's requested position in the run order. d_ExeTurn, further down,
        ''' holds the axis numbers sorted by that order, and Set_SetExeTurn keeps it in step.
        ''' </summary>
        <VBFixedArray(4)> Public d_Turn() As Short
        <VBFixedArray(4)> Public d_SetPos() As Boolean
        <VBFixedArray(4)> Public d_Sync() As Boolean
        Public d_Trigger As Boolean
        Public d_IOsign As Short
        Public d_IOmode As Boolean
        <VBFixedArray(4)> Public d_ExePoint() As Integer
        <VBFixedArray(4)> Public d_ExeCurrent() As Integer
        <VBFixedArray(4)> Public d_ExeTurn() As Short
        <VBFixedArray(4)> Public d_ExeDir() As Boolean
        Public d_ExeBit As Short
        <VBFixedArray(4)> Public d_ExeIniPos() As Double
        <VBFixedArray(4)> Public d_ExeCPos() As Double
        Public d_Hokan As Boolean
        ''' <summary>
        ''' Must run before any per-axis field is read or written, because the arrays are Nothing
        ''' until ReDim allocates them. ReDim(4) gives five elements, indexes 0..4.
        ''' </summary>
        Public Sub Initialize()
            ReDim d_Connect(4)
            ReDim d_AxisName(4)
            ReDim d_MaxSpeed(4)
            ReDim d_MinSpeed(4)
            ReDim d_RateSpeed(4)
            ReDim d_Range(4)
            ReDim d_PulseRate(4)
            ReDim d_Unit(4)
            ReDim d_DefaultPulse(4)
            ReDim d_Speed1(4)
            ReDim d_Speed2(4)
            ReDim d_Speed3(4)
            ReDim d_Speed4(4)
            ReDim d_RevDiv(4)
            ReDim d_Resolution(4)
            ReDim d_LsLev(4)
            ReDim d_RevOrigin(4)
            ReDim d_Pitch(4)
            ReDim d_Dist(4)
            ReDim d_Turn(4)
            ReDim d_SetPos(4)
            ReDim d_Sync(4)
            ReDim d_ExePoint(4)
            ReDim d_ExeCurrent(4)
            ReDim d_ExeTurn(4)
            ReDim d_ExeDir(4)
            ReDim d_ExeIniPos(4)
            ReDim d_ExeCPos(4)
        End Sub
    End Structure

    ''' <summary>
    ''' Indexed by slot number. After New it has elements 0..32, and only elements 1..32 have their
    ''' per-axis arrays allocated, so callers pass Num in 1..32.
    ''' </summary>
    Private Controller_Data() As Controller_Env

    ''' <summary>
    ''' Resets all 32 slots to the defaults of type 24. Set_Data also clears Enable, so right
    ''' afterwards Get_Count returns 32 and Get_Num returns 1. Calling it again later discards every
    ''' slot's settings and claims.
    ''' </summary>
    Public Sub Class_Initialize_Renamed()
        For m As Short = 1 To 32
            ' Type 24 gives four connected axes, AnsMode True, MaxSpeed 10000, MinSpeed 3000,
            ' PulseRate 0.05, Pitch 1000 and Dist 2000, so ExePoint is 2.
            Set_Data(m, 24S)
        Next m
    End Sub

    ''' <summary>
    ''' The order matters. The record array and each record's axis arrays must exist before
    ''' Class_Initialize_Renamed calls Set_Data, which writes into them.
    ''' </summary>
    Sub New()
        ' ReDim(32S) yields 33 elements, so slot numbers 1..32 can be used directly as indexes.
        ReDim Controller_Data(32S)
        For m As Short = 1 To 32S
            Controller_Data(m).Initialize()
        Next m
        Call Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Default property, so instance(n) reads this flag. True means the slot has been claimed, as
    ''' in Get_Num, and False means it is free. The setter silently ignores Num outside 1..32, while
    ''' the getter indexes directly and raises an index error for Num above 32.
    ''' </summary>
    Default Public Property Enable(ByVal Num As Short) As Boolean
        Get
            Enable = Controller_Data(Num).d_Enable
        End Get
        Set(ByVal Value As Boolean)
            If (Num >= 1S) And (Num <= 32S) Then
                Controller_Data(Num).d_Enable = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same flag as Enable. DeviceSetDialog sets it after Set_Data, which frees the slot.
    ''' </summary>
    Property ChngFlag(ByVal Num As Short) As Boolean
        Get
            ChngFlag = Me.Enable(Num)
        End Get
        Set(ByVal Value As Boolean)
            Me.Enable(Num) = Value
        End Set
    End Property

    ''' <summary>
    ''' Same flag as Enable: read when the settings file is written (Env_Flg), set when it is read
    ''' (Env_Useflag).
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
    ''' Same flag as Enable, so a write through Enable, ChngFlag, Env_Flg or Env_Useflag changes the
    ''' same field.
    ''' </summary>
    Property Env_Useflag(ByVal Num As Short) As Boolean
        Get
            Env_Useflag = Me.Enable(Num)
        End Get
        Set(ByVal Value As Boolean)
            Me.Enable(Num) = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the code only. The axis count, speeds and other defaults stay those from the last
    ''' Set_Data call until Set_Data is called with the new code.
    ''' </summary>
    Property ControllerType(ByVal Num As Short) As Short
        Get
            ControllerType = Controller_Data(Num).d_ControllerType
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Controller_Data(Num).d_ControllerType = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Sets the loop bound used by Set_SetExeTurn and Get_Aki. Changing it does not change Connect
    ''' and does not rebuild ExeTurn; that happens on the next Turn write.
    ''' </summary>
    Property AxisNum(ByVal Num As Short) As Short
        Get
            AxisNum = Controller_Data(Num).d_AxisNum
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Controller_Data(Num).d_AxisNum = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Pattern shared by most per-axis properties. Axis 0 writes the same value to axes 1..4, Axis
    ''' 1..4 writes one axis, and any other Axis is ignored. Num is not range-checked here, and the
    ''' getter reads element Axis directly, so Axis 0 reads element 0.
    ''' </summary>
    Property Connect(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            Connect = Controller_Data(Num).d_Connect(Axis)
        End Get
        Set(ByVal Value As Boolean)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Connect(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_Connect(Axis) = Value
            End If
        End Set
    End Property

    Property AxisName(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            AxisName = Controller_Data(Num).d_AxisName(Axis)
        End Get
        Set(ByVal Value As String)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_AxisName(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_AxisName(Axis) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data gives 31 for types 50..53, 30000 for types 62..69, 25000 for type 72 and 10000
    ''' otherwise. No check relates it to MinSpeed or RateSpeed.
    ''' </summary>
    Property MaxSpeed(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            MaxSpeed = Controller_Data(Num).d_MaxSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_MaxSpeed(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_MaxSpeed(Axis) = Value
            End If
        End Set
    End Property

    Property MinSpeed(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            MinSpeed = Controller_Data(Num).d_MinSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_MinSpeed(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_MinSpeed(Axis) = Value
            End If
        End Set
    End Property

    Property RateSpeed(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            RateSpeed = Controller_Data(Num).d_RateSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_RateSpeed(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_RateSpeed(Axis) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data sets 2 for every type code, so any other value here comes only from a caller.
    ''' </summary>
    Property Range(ByVal Num As Short, ByVal Axis As Short) As Short
        Get
            Range = Controller_Data(Num).d_Range(Axis)
        End Get
        Set(ByVal Value As Short)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Range(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_Range(Axis) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Per-axis factor whose default depends on the type: 0.25 for type 4, 0.5 for type 5, 0.001
    ''' for types 12..14, 1.0 for types 31..34 and 50..53, and 0.01 to 0.1 for types 62..69.
    ''' </summary>
    Property PulseRate(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            PulseRate = Controller_Data(Num).d_PulseRate(Axis)
        End Get
        Set(ByVal Value As Double)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_PulseRate(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_PulseRate(Axis) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Defaults to "mm" for types 62..69. For other types it is a localized pulse label, chosen by
    ''' Langage.
    ''' </summary>
    Property unit(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            unit = Controller_Data(Num).d_Unit(Axis)
        End Get
        Set(ByVal Value As String)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Unit(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_Unit(Axis) = Value
            End If
        End Set
    End Property

    Property DefaultPulse(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            DefaultPulse = Controller_Data(Num).d_DefaultPulse(Axis)
        End Get
        Set(ByVal Value As Double)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_DefaultPulse(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_DefaultPulse(Axis) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored verbatim. Nothing in this class parses or validates the speed strings.
    ''' </summary>
    Property Speed1(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            Speed1 = Controller_Data(Num).d_Speed1(Axis)
        End Get
        Set(ByVal Value As String)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Speed1(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_Speed1(Axis) = Value
            End If
        End Set
    End Property

    Property Speed2(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            Speed2 = Controller_Data(Num).d_Speed2(Axis)
        End Get
        Set(ByVal Value As String)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Speed2(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_Speed2(Axis) = Value
            End If
        End Set
    End Property

    Property Speed3(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            Speed3 = Controller_Data(Num).d_Speed3(Axis)
        End Get
        Set(ByVal Value As String)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Speed3(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_Speed3(Axis) = Value
            End If
        End Set
    End Property

    Property Speed4(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            Speed4 = Controller_Data(Num).d_Speed4(Axis)
        End Get
        Set(ByVal Value As String)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Speed4(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_Speed4(Axis) = Value
            End If
        End Set
    End Property

    Property RevDiv(ByVal Num As Short, ByVal Axis As Short) As Short
        Get
            RevDiv = Controller_Data(Num).d_RevDiv(Axis)
        End Get
        Set(ByVal Value As Short)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_RevDiv(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_RevDiv(Axis) = Value
            End If
        End Set
    End Property

    Property Resolution(ByVal Num As Short, ByVal Axis As Short) As Single
        Get
            Resolution = Controller_Data(Num).d_Resolution(Axis)
        End Get
        Set(ByVal Value As Single)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Resolution(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_Resolution(Axis) = Value
            End If
        End Set
    End Property

    Property LsLev(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            LsLev = Controller_Data(Num).d_LsLev(Axis)
        End Get
        Set(ByVal Value As Boolean)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_LsLev(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_LsLev(Axis) = Value
            End If
        End Set
    End Property

    Property RevOrigin(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            RevOrigin = Controller_Data(Num).d_RevOrigin(Axis)
        End Get
        Set(ByVal Value As Boolean)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_RevOrigin(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_RevOrigin(Axis) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike Enable and Test_Str, this single-value setter has no Num check, so Num 0 writes slot
    ''' 0 and Num above 32 raises an index error. Set_Data resets it to 30, and CmdTimeOut to 20.
    ''' </summary>
    Property StopTimeOut(ByVal Num As Short) As Short
        Get
            StopTimeOut = Controller_Data(Num).d_StopTimeOut
        End Get
        Set(ByVal Value As Short)
            Controller_Data(Num).d_StopTimeOut = Value
        End Set
    End Property

    Property CmdTimeOut(ByVal Num As Short) As Short
        Get
            CmdTimeOut = Controller_Data(Num).d_CmdTimeOut
        End Get
        Set(ByVal Value As Short)
            Controller_Data(Num).d_CmdTimeOut = Value
        End Set
    End Property

    ''' <summary>
    ''' Set_Data resets it to 100.0 for every type code.
    ''' </summary>
    Property Hosei(ByVal Num As Short) As Double
        Get
            Hosei = Controller_Data(Num).d_Hosei
        End Get
        Set(ByVal Value As Double)
            Controller_Data(Num).d_Hosei = Value
        End Set
    End Property

    ''' <summary>
    ''' Set_Data also reads this value, after assigning it, to choose the speed strings for type 5.
    ''' </summary>
    Property AnsMode(ByVal Num As Short) As Boolean
        Get
            AnsMode = Controller_Data(Num).d_AnsMode
        End Get
        Set(ByVal Value As Boolean)
            Controller_Data(Num).d_AnsMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Range-checked like Enable, so an out-of-range Num is ignored on write. Set_Data resets both
    ''' Test_Str and Check_Str to empty strings.
    ''' </summary>
    Property Test_Str(ByVal Num As Short) As String
        Get
            Test_Str = Controller_Data(Num).d_Test_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Controller_Data(Num).d_Test_Str = Value
            End If
        End Set
    End Property

    Property Check_Mode(ByVal Num As Short) As Short
        Get
            Check_Mode = Controller_Data(Num).d_Check_Mode
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                Controller_Data(Num).d_Check_Mode = Value
            End If
        End Set
    End Property

    Property Check_Str(ByVal Num As Short) As String
        Get
            Check_Str = Controller_Data(Num).d_Check_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1S) And (Num <= 32S) Then
                Controller_Data(Num).d_Check_Str = Value
            End If
        End Set
    End Property

    Property Pitch(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            Pitch = Controller_Data(Num).d_Pitch(Axis)
        End Get
        Set(ByVal Value As Double)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Pitch(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_Pitch(Axis) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A negative input is stored as its magnitude, so writing -20 stores 20. ExePoint is not
    ''' recomputed here; only Set_Data derives it from Dist and Pitch.
    ''' </summary>
    Property Dist(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            Dist = Controller_Data(Num).d_Dist(Axis)
        End Get
        Set(ByVal Value As Double)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Dist(m) = Math.Abs(Value)
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_Dist(Axis) = Math.Abs(Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each accepted write ends with Set_SetExeTurn, so ExeTurn is rebuilt from all of the slot's
    ''' Turn values, not just the changed one.
    ''' </summary>
    Property Turn(ByVal Num As Short, ByVal Axis As Short) As Short
        Get
            Turn = Controller_Data(Num).d_Turn(Axis)
        End Get
        Set(ByVal Value As Short)
            ' Axis 0 gives every axis the same value without checking its range. With equal values
            ' the rebuild orders axes by number: all 1 on four axes gives ExeTurn 1,2,3,4. A value
            ' above AxisNum matches no order step, so ExeTurn stays all 0.
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Turn(m) = Value
                Next m

                Call Set_SetExeTurn(Num)
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                ' A single-axis write outside 1..4 is dropped and ExeTurn is not rebuilt. A value
                ' from 1..4 but above AxisNum is stored, and that axis is then left out of
                ' ExeTurn.
                If (Value >= 1S) And (Value <= 4S) Then
                    Controller_Data(Num).d_Turn(Axis) = Value

                    Call Set_SetExeTurn(Num)
                End If
            End If
        End Set
    End Property

    Property SetPos(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            SetPos = Controller_Data(Num).d_SetPos(Axis)
        End Get
        Set(ByVal Value As Boolean)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_SetPos(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_SetPos(Axis) = Value
            End If
        End Set
    End Property

    Property Sync(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            Sync = Controller_Data(Num).d_Sync(Axis)
        End Get
        Set(ByVal Value As Boolean)
            If Axis = 0S Then
                For m As Short = 1S To 4S
                    Controller_Data(Num).d_Sync(m) = Value
                Next m
            ElseIf (Axis >= 1S) And (Axis <= 4S) Then
                Controller_Data(Num).d_Sync(Axis) = Value
            End If
        End Set
    End Property

    Property Trigger(ByVal Num As Short) As Boolean
        Get
            Trigger = Controller_Data(Num).d_Trigger
        End Get
        Set(ByVal Value As Boolean)
            Controller_Data(Num).d_Trigger = Value
        End Set
    End Property

    Property IOsign(ByVal Num As Short) As Short
        Get
            IOsign = Controller_Data(Num).d_IOsign
        End Get
        Set(ByVal Value As Short)
            Controller_Data(Num).d_IOsign = Value
        End Set
    End Property

    Property IOmode(ByVal Num As Short) As Boolean
        Get
            IOmode = Controller_Data(Num).d_IOmode
        End Get
        Set(ByVal Value As Boolean)
            Controller_Data(Num).d_IOmode = Value
        End Set
    End Property

    ''' <summary>
    ''' The Exe properties write the indexed element directly, with no range checks. Axis 0 writes
    ''' element 0 instead of all four axes.
    ''' </summary>
    Property ExePoint(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            ExePoint = Controller_Data(Num).d_ExePoint(Axis)
        End Get
        Set(ByVal Value As Integer)
            Controller_Data(Num).d_ExePoint(Axis) = Value
        End Set
    End Property

    Property ExeCurrent(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            ExeCurrent = Controller_Data(Num).d_ExeCurrent(Axis)
        End Get
        Set(ByVal Value As Integer)
            Controller_Data(Num).d_ExeCurrent(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' A direct write here is overwritten by the next Turn write, which rebuilds every ExeTurn
    ''' element up to AxisNum.
    ''' </summary>
    Property ExeTurn(ByVal Num As Short, ByVal Axis As Short) As Short
        Get
            ExeTurn = Controller_Data(Num).d_ExeTurn(Axis)
        End Get
        Set(ByVal Value As Short)
            Controller_Data(Num).d_ExeTurn(Axis) = Value
        End Set
    End Property

    Property ExeDir(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            ExeDir = Controller_Data(Num).d_ExeDir(Axis)
        End Get
        Set(ByVal Value As Boolean)
            Controller_Data(Num).d_ExeDir(Axis) = Value
        End Set
    End Property

    Property ExeBit(ByVal Num As Short) As Short
        Get
            ExeBit = Controller_Data(Num).d_ExeBit
        End Get
        Set(ByVal Value As Short)
            Controller_Data(Num).d_ExeBit = Value
        End Set
    End Property

    Property ExeIniPos(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            ExeIniPos = Controller_Data(Num).d_ExeIniPos(Axis)
        End Get
        Set(ByVal Value As Double)
            Controller_Data(Num).d_ExeIniPos(Axis) = Value
        End Set
    End Property

    Property ExeCPos(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            ExeCPos = Controller_Data(Num).d_ExeCPos(Axis)
        End Get
        Set(ByVal Value As Double)
            Controller_Data(Num).d_ExeCPos(Axis) = Value
        End Set
    End Property

    Property Hokan(ByVal Num As Short) As Boolean
        Get
            Hokan = Controller_Data(Num).d_Hokan
        End Get
        Set(ByVal Value As Boolean)
            Controller_Data(Num).d_Hokan = Value
        End Set
    End Property

    ''' <summary>
    ''' Scans slots 1..32 in order, claims the first one whose Enable is False by setting it True,
    ''' and returns its number. For example, with slots 1 and 2 claimed it returns 3. It returns 0
    ''' when all 32 are claimed, so callers must check for 0 before indexing.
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

    ''' <summary>
    ''' Rewrites every setting of slot Num with the defaults for type code Mark_Type and marks the
    ''' slot free. Both parameters are ByRef, but neither is reassigned. Num must be 1..32 and the
    ''' slot's arrays must already exist, as New ensures.
    ''' </summary>
    Public Sub Set_Data(ByRef Num As Short, ByRef Mark_Type As Short)
        Controller_Data(Num).d_Enable = False
        Controller_Data(Num).d_ControllerType = Mark_Type

        ' Axis count from the type code: types 12 and 33 give 3 axes; 13, 15, 31, 34 and 72 give
        ' 1; the listed types such as 24 and 52 give 4; and any other code, including unknown
        ' ones, gives 2.
        If (Mark_Type = 24S) Or (Mark_Type = 9S) Or (Mark_Type = 10S) Or (Mark_Type = 11S) _
            Or (Mark_Type = 52S) Or (Mark_Type = 53S) Or (Mark_Type = 61S) Or (Mark_Type = 66S) Or (Mark_Type = 67S) Or (Mark_Type = 68S) Or (Mark_Type = 69S) Then
            Controller_Data(Num).d_AxisNum = 4S
        ElseIf (Mark_Type = 12S) Or (Mark_Type = 33S) Then
            Controller_Data(Num).d_AxisNum = 3S
        ElseIf (Mark_Type = 13S) Or (Mark_Type = 15S) Or (Mark_Type = 31S) Or (Mark_Type = 34S) Or (Mark_Type = 72S) Then
            Controller_Data(Num).d_AxisNum = 1S
        Else
            Controller_Data(Num).d_AxisNum = 2S
        End If
        Controller_Data(Num).d_StopTimeOut = 30S
        Controller_Data(Num).d_CmdTimeOut = 20S
        Controller_Data(Num).d_Test_Str = ""
        Controller_Data(Num).d_Check_Str = ""

        ' AnsMode is True unless the type is one of 1..4, 50..53 or 62..69. It is assigned before
        ' the axis loop, which reads it for type 5.
        If (Mark_Type = 3S) Or (Mark_Type = 1S) Or (Mark_Type = 2S) Then
            Controller_Data(Num).d_AnsMode = False
        ElseIf Mark_Type = 4S Then
            Controller_Data(Num).d_AnsMode = False
        ElseIf (Mark_Type = 50S) Or (Mark_Type = 51S) Or (Mark_Type = 52S) Or (Mark_Type = 53S) Then
            Controller_Data(Num).d_AnsMode = False
        ElseIf (Mark_Type = 62S) Or (Mark_Type = 63S) Or (Mark_Type = 64S) Or (Mark_Type = 65S) _
            Or (Mark_Type = 66S) Or (Mark_Type = 67S) Or (Mark_Type = 68S) Or (Mark_Type = 69S) Then
            Controller_Data(Num).d_AnsMode = False
        Else
            Controller_Data(Num).d_AnsMode = True
        End If

        Controller_Data(Num).d_Hosei = 100.0#
        Controller_Data(Num).d_Trigger = False
        Controller_Data(Num).d_IOsign = 0S
        Controller_Data(Num).d_IOmode = False
        Controller_Data(Num).d_ExeBit = 0S
        Controller_Data(Num).d_Hokan = False

        ' Per-axis defaults. Each chain takes the first matching branch, so a type listed in
        ' several groups gets the earliest one's values.
        For m As Short = 1S To 4S
            ' Set_Data has just given type 5 AnsMode True, so during this call type 5 does not
            ' match here. It falls to the last branch and gets "S50F100R10" and the other default
            ' strings.
            If (Mark_Type = 3S) Or (Mark_Type = 1S) Or (Mark_Type = 2S) _
                Or ((Mark_Type = 5S) And (Me.AnsMode(Num) = False)) Then
                Controller_Data(Num).d_Speed1(m) = "1S50F100R10S50F100R10"
                Controller_Data(Num).d_Speed2(m) = "2S200F500R50S200F500R50"
                Controller_Data(Num).d_Speed3(m) = "2S1000F2500R100S1000F2500R100"
                Controller_Data(Num).d_Speed4(m) = "2S1000F10000R150S1000F10000R150"
            ElseIf Mark_Type = 4S Then
                Controller_Data(Num).d_Speed1(m) = "120"
                Controller_Data(Num).d_Speed2(m) = "2000"
                Controller_Data(Num).d_Speed3(m) = "3000"
                Controller_Data(Num).d_Speed4(m) = "5000"
            ElseIf Mark_Type = 15S Then
                Controller_Data(Num).d_Speed1(m) = "S100F100R10"
                Controller_Data(Num).d_Speed2(m) = "S200F500R50"
                Controller_Data(Num).d_Speed3(m) = "S1000F2500R100"
                Controller_Data(Num).d_Speed4(m) = "S1000F10000R150"
            ElseIf (Mark_Type = 50S) Or (Mark_Type = 51S) Or (Mark_Type = 52S) Or (Mark_Type = 53S) Then
                Controller_Data(Num).d_Speed1(m) = "0"
                Controller_Data(Num).d_Speed2(m) = "10"
                Controller_Data(Num).d_Speed3(m) = "20"
                Controller_Data(Num).d_Speed4(m) = "31"
            ElseIf (Mark_Type = 62S) Or (Mark_Type = 63S) Or (Mark_Type = 64S) Or (Mark_Type = 65S) _
                Or (Mark_Type = 66S) Or (Mark_Type = 67S) Or (Mark_Type = 68S) Or (Mark_Type = 69S) Then
                Controller_Data(Num).d_Speed1(m) = "S0F100R100"
                Controller_Data(Num).d_Speed2(m) = "S0F5000R100"
                Controller_Data(Num).d_Speed3(m) = "S0F30000R100"
                Controller_Data(Num).d_Speed4(m) = "S0F100000R100"
            ElseIf Mark_Type = 72S Then
                Controller_Data(Num).d_Speed1(m) = "S500F1000R100"
                Controller_Data(Num).d_Speed2(m) = "S2000F5000R200"
                Controller_Data(Num).d_Speed3(m) = "S10000F25000R200"
                Controller_Data(Num).d_Speed4(m) = "S10000F100000R200"
            Else
                Controller_Data(Num).d_Speed1(m) = "S50F100R10"
                Controller_Data(Num).d_Speed2(m) = "S200F500R50"
                Controller_Data(Num).d_Speed3(m) = "S1000F2500R100"
                Controller_Data(Num).d_Speed4(m) = "S1000F10000R150"
            End If

            ' Connects axes up to the axis count. For example, type 12 has AxisNum 3, giving
            ' Connect True, True, True, False.
            If m > Controller_Data(Num).d_AxisNum Then
                Controller_Data(Num).d_Connect(m) = False
            Else
                Controller_Data(Num).d_Connect(m) = True
            End If

            ' Types 52 and 53 name axes in two groups: axes 1 and 2 become Group1 numbers 1 and 2,
            ' and axes 3 and 4 become Group2 numbers 1 and 2 through m - 2.
            If (Mark_Type = 52S) Or (Mark_Type = 53S) Then
                If m < 3S Then
                    ' When Langage is True a Japanese literal is used. Otherwise the text comes
                    ' from the resource str200, followed by the axis number.
                    If Langage Then
                        Controller_Data(Num).d_AxisName(m) = CStr(m) & "軸(Group1)"
                    Else
                        Controller_Data(Num).d_AxisName(m) = My.Resources.str200 & CStr(m) & "(Group1)"
                    End If
                Else
                    If Langage Then
                        Controller_Data(Num).d_AxisName(m) = CStr(m - 2) & "軸(Group2)"
                    Else
                        Controller_Data(Num).d_AxisName(m) = My.Resources.str200 & CStr(m - 2) & "(Group2)"
                    End If
                End If
            Else
                If Langage Then
                    Controller_Data(Num).d_AxisName(m) = CStr(m) & "軸"
                Else
                    Controller_Data(Num).d_AxisName(m) = My.Resources.str200 & CStr(m)
                End If
            End If

            ' Limits per type. Types 50..53 store 31 for all three speeds, types 62..69 store
            ' 30000/0/100, type 72 stores 25000/10000/200, and every other type stores
            ' 10000/3000/200. Range is 2 in all cases.
            If (Mark_Type = 50S) Or (Mark_Type = 51S) Or (Mark_Type = 52S) Or (Mark_Type = 53S) Then
                Controller_Data(Num).d_MaxSpeed(m) = 31S
                Controller_Data(Num).d_MinSpeed(m) = 31S
                Controller_Data(Num).d_RateSpeed(m) = 31S
                Controller_Data(Num).d_Range(m) = 2S
            ElseIf (Mark_Type = 62S) Or (Mark_Type = 63S) Or (Mark_Type = 64S) Or (Mark_Type = 65S) _
                Or (Mark_Type = 66S) Or (Mark_Type = 67S) Or (Mark_Type = 68S) Or (Mark_Type = 69S) Then
                Controller_Data(Num).d_MaxSpeed(m) = 30000S
                Controller_Data(Num).d_MinSpeed(m) = 0S
                Controller_Data(Num).d_RateSpeed(m) = 100S
                Controller_Data(Num).d_Range(m) = 2S
            ElseIf Mark_Type = 72S Then
                Controller_Data(Num).d_MaxSpeed(m) = 25000S
                Controller_Data(Num).d_MinSpeed(m) = 10000S
                Controller_Data(Num).d_RateSpeed(m) = 200S
                Controller_Data(Num).d_Range(m) = 2S
            Else
                Controller_Data(Num).d_MaxSpeed(m) = 10000S
                Controller_Data(Num).d_MinSpeed(m) = 3000S
                Controller_Data(Num).d_RateSpeed(m) = 200S
                Controller_Data(Num).d_Range(m) = 2S
            End If

            ' Types 62..69 pair up: 65 and 69 give 0.1, 64 and 68 give 0.05, 63 and 67 give 0.02,
            ' and 62 and 66 give 0.01. Unlisted codes, including 24, fall to 0.05.
            If Mark_Type = 4S Then
                Controller_Data(Num).d_PulseRate(m) = 0.25
            ElseIf Mark_Type = 5S Then
                Controller_Data(Num).d_PulseRate(m) = 0.5
            ElseIf (Mark_Type = 12S) Or (Mark_Type = 13S) Or (Mark_Type = 14S) Then
                Controller_Data(Num).d_PulseRate(m) = 0.001
            ElseIf (Mark_Type = 33S) Or (Mark_Type = 31S) Or (Mark_Type = 32S) Or (Mark_Type = 34S) Then
                Controller_Data(Num).d_PulseRate(m) = 1.0#
            ElseIf (Mark_Type = 50S) Or (Mark_Type = 51S) Or (Mark_Type = 52S) Or (Mark_Type = 53S) Then
                Controller_Data(Num).d_PulseRate(m) = 1.0#
            ElseIf (Mark_Type = 65S) Or (Mark_Type = 69S) Then
                Controller_Data(Num).d_PulseRate(m) = 0.1
            ElseIf (Mark_Type = 64S) Or (Mark_Type = 68S) Then
                Controller_Data(Num).d_PulseRate(m) = 0.05
            ElseIf (Mark_Type = 63S) Or (Mark_Type = 67S) Then
                Controller_Data(Num).d_PulseRate(m) = 0.02
            ElseIf (Mark_Type = 62S) Or (Mark_Type = 66S) Then
                Controller_Data(Num).d_PulseRate(m) = 0.01
            Else
                Controller_Data(Num).d_PulseRate(m) = 0.05
            End If

            ' Unit label; Langage picks the Japanese literal or the resource str194 in the non-mm
            ' case.
            If (Mark_Type = 62S) Or (Mark_Type = 63S) Or (Mark_Type = 64S) Or (Mark_Type = 65S) _
                Or (Mark_Type = 66S) Or (Mark_Type = 67S) Or (Mark_Type = 68S) Or (Mark_Type = 69S) Then
                Controller_Data(Num).d_Unit(m) = "mm"
            Else
                If Langage Then
                    Controller_Data(Num).d_Unit(m) = "パルス"
                Else
                    Controller_Data(Num).d_Unit(m) = My.Resources.str194
                End If
            End If

            ' In each group Dist is twice Pitch, and DefaultPulse equals Pitch: 10/10/20,
            ' 100/100/200 and 1000/1000/2000. So the ExePoint derived below is 2 for every type.
            If (Mark_Type = 12S) Or (Mark_Type = 13S) Or (Mark_Type = 14S) Or _
                (Mark_Type = 33S) Or (Mark_Type = 31S) Or (Mark_Type = 32S) Or (Mark_Type = 34S) Then
                Controller_Data(Num).d_DefaultPulse(m) = 10.0#
                Controller_Data(Num).d_Pitch(m) = 10.0#
                Controller_Data(Num).d_Dist(m) = 20.0#
            ElseIf (Mark_Type = 62S) Or (Mark_Type = 63S) Or (Mark_Type = 64S) Or (Mark_Type = 65S) _
                Or (Mark_Type = 66S) Or (Mark_Type = 67S) Or (Mark_Type = 68S) Or (Mark_Type = 69S) Then
                Controller_Data(Num).d_DefaultPulse(m) = 100.0#
                Controller_Data(Num).d_Pitch(m) = 100.0#
                Controller_Data(Num).d_Dist(m) = 200.0#
            Else
                Controller_Data(Num).d_DefaultPulse(m) = 1000.0#
                Controller_Data(Num).d_Pitch(m) = 1000.0#
                Controller_Data(Num).d_Dist(m) = 2000.0#
            End If

            ' These four values are the same for every type code.
            Controller_Data(Num).d_RevDiv(m) = 2S
            Controller_Data(Num).d_Resolution(m) = 80.0!
            Controller_Data(Num).d_LsLev(m) = True
            Controller_Data(Num).d_RevOrigin(m) = True

            ' Turn is set to the axis number, and ExeTurn is set to the same just below. This is
            ' the identity order that Set_SetExeTurn would produce, set directly without calling
            ' it.
            Controller_Data(Num).d_Turn(m) = m
            Controller_Data(Num).d_SetPos(m) = True
            Controller_Data(Num).d_Sync(m) = False

            ' A zero Pitch yields 0 instead of dividing, because Decimal division by zero raises
            ' DivideByZeroException.
            If Controller_Data(Num).d_Pitch(m) <> 0.0# Then
                ' Divides Dist by Pitch in Decimal, takes the absolute value and converts with
                ' CInt, which rounds halves to even. For example, 2000 / 1000 gives 2, and a ratio
                ' of 2.5 would give 2.
                Controller_Data(Num).d_ExePoint(m) = CInt(Math.Abs(CDbl(CObj(CDec(Controller_Data(Num).d_Dist(m))) / CObj(CDec(Controller_Data(Num).d_Pitch(m))))))
            Else
                Controller_Data(Num).d_ExePoint(m) = 0I
            End If

            ' Run-state counters start fresh. ExeCurrent is set to 1, the direction flag to True,
            ' and both positions to 0.0.
            Controller_Data(Num).d_ExeCurrent(m) = 1I
            Controller_Data(Num).d_ExeTurn(m) = m
            Controller_Data(Num).d_ExeDir(m) = True
            Controller_Data(Num).d_ExeIniPos(m) = 0.0#
            Controller_Data(Num).d_ExeCPos(m) = 0.0#
        Next m
    End Sub

    ''' <summary>
    ''' Counts slots whose Enable is False, which are the ones Get_Num can still claim. Right after
    ''' construction it returns 32, and each successful Get_Num lowers it by one.
    ''' </summary>
    Public Function Get_Count() As Short
        Dim No As Short = 0S
        For m As Short = 1S To 32S
            If Me.Enable(m) = False Then
                No += 1S
            End If
        Next m
        Get_Count = No
    End Function

    ''' <summary>
    ''' Rebuilds ExeTurn as the list of axis numbers in ascending Turn order. Axes with equal Turn
    ''' values are ordered by axis number, and only axes 1..AxisNum take part.
    ''' </summary>
    Private Sub Set_SetExeTurn(ByRef Num As Short)

        ' Clears the list first, because Get_Aki treats a 0 entry as the next free position.
        For m As Short = 1S To Me.AxisNum(Num)
            Me.ExeTurn(Num, m) = 0S
        Next m

        ' For each order value m, every axis n whose Turn is m is appended. Example with three
        ' axes and Turn 2,3,1: m=1 places axis 3, m=2 places axis 1 and m=3 places axis 2, giving
        ' ExeTurn 3,1,2.
        For m As Short = 1S To Me.AxisNum(Num)
            For n As Short = 1S To Me.AxisNum(Num)
                If Me.Turn(Num, n) = m Then
                    Dim t As Short = Get_Aki(Num)
                    ' Stops when no free position is left. Since there are only AxisNum positions
                    ' and AxisNum candidate axes, the list can fill only after every axis has been
                    ' placed.
                    If t = 0S Then Exit Sub
                    Me.ExeTurn(Num, t) = n
                End If
            Next n
        Next m
    End Sub

    ''' <summary>
    ''' Returns the first axis position, from 1 to AxisNum, whose ExeTurn is 0, or 0 if none is
    ''' empty. Set_SetExeTurn uses it as the append point.
    ''' </summary>
    Private Function Get_Aki(ByRef Num As Short) As Short
        Get_Aki = 0S
        For m As Short = 1S To Me.AxisNum(Num)
            If Me.ExeTurn(Num, m) = 0S Then
                Get_Aki = m
                Exit Function
            End If
        Next m
    End Function
End Class
