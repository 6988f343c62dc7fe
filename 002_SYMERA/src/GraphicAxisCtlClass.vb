''' <summary>
''' Holds the graphic stage-view settings of up to 32 controller environments, one structure per
''' environment number in a fixed array. Each property reads or writes one field of slot Num, so
''' callers pass the environment number on every access. Setters ignore a Num outside 1 to 32, or an
''' XYZ outside 0 to 2. Getters index the array directly, so slot 0 can be read, and a number above
''' 32 raises IndexOutOfRangeException.
''' </summary>
Friend Class GraphicAxisCtlClass

    ''' <summary>
    ''' Graphic stage view settings of one controller, per environment number. Index 0, 1 and 2 of
    ''' the per-direction arrays are X, Y and Z. Axis is the controller axis shown in that
    ''' direction (0 none), Area the shown range, AxisDir True for the normal direction. Colours are
    ''' OLE (BGR) values.
    ''' </summary>
    Private Structure GrCtl_Env
        ''' <summary>
        ''' Item, Enable, GrCtl_Flg and GraphicUsed all read and write this one flag.
        ''' </summary>
        Public d_Enable As Boolean
        Public d_AxisCtlType As Boolean
        ''' <summary>
        ''' These three arrays stay Nothing until Initialize runs on the element.
        ''' </summary>
        Public d_Axis() As Short
        Public d_Area() As Double
        Public d_AxisDir() As Boolean
        Public d_Grid As Boolean
        Public d_GridInterval As Double
        Public d_Snap As Boolean
        Public d_MemoryNum As Short
        Public d_GridColor As Integer
        Public d_GridJikuColor As Integer
        Public d_AreaBackColor As Integer
        ''' <summary>
        ''' Must run before any per-direction field is touched. ReDim also discards what the arrays
        ''' held, so calling it again wipes that slot's X, Y and Z settings.
        ''' </summary>
        Public Sub Initialize()
            ReDim d_Axis(2)
            ReDim d_Area(2)
            ReDim d_AxisDir(2)
        End Sub
    End Structure

    ''' <summary>
    ''' Indexed 0 to 32, like the environment numbers of EnvControllerClass.
    ''' </summary>
    Private GrCtl_Data() As GrCtl_Env

    ''' <summary>
    ''' Resets all 32 slots: normal (text) screen, no axis assigned, range 10000, no grid.
    ''' </summary>
    Public Sub Class_Initialize_Renamed()
        ' Starts at 1, so slot 0 keeps the .NET defaults: False, 0, and the all-zero arrays made
        ' by Initialize.
        For m As Short = 1S To 32S
            GrCtl_Data(m).d_Enable = False
            GrCtl_Data(m).d_AxisCtlType = False
            For i As Short = 0S To 2S
                GrCtl_Data(m).d_Axis(i) = 0S
                GrCtl_Data(m).d_Area(i) = 10000.0#
                GrCtl_Data(m).d_AxisDir(i) = True
            Next i
            GrCtl_Data(m).d_Grid = False
            GrCtl_Data(m).d_GridInterval = 1000.0#
            GrCtl_Data(m).d_Snap = False
            ' ReadyDGV1 builds MemoryNum + 1 columns and hides column 0, so the default gives
            ' memories 1 to 10.
            GrCtl_Data(m).d_MemoryNum = 10S
            ' These greys and white have equal bytes, so the OLE (BGR) value matches the RGB one;
            ' the drawing code converts them with ColorTranslator.FromOle.
            GrCtl_Data(m).d_GridColor = &HC0C0C0
            GrCtl_Data(m).d_GridJikuColor = &H808080
            GrCtl_Data(m).d_AreaBackColor = &HFFFFFF
        Next m
    End Sub

    Sub New()
        ReDim GrCtl_Data(32S)
        ' Covers slot 0 too. Calling Initialize on an array element changes that element in place.
        ' A structure copied into a local variable would get the arrays, and the slot would stay
        ' empty.
        For m As Short = 0S To 32S
            GrCtl_Data(m).Initialize()
        Next m
        ' Must come after the loop above, because it writes into d_Axis, d_Area and d_AxisDir.
        Call Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Default property: True when the environment uses the graphic screen, so its settings are
    ''' saved.
    ''' </summary>
    Default Public Property Item(ByVal Num As Short) As Boolean
        Get
            ' No range check: Num 0 returns slot 0's False.
            Item = GrCtl_Data(Num).d_Enable
        End Get
        Set(ByVal Value As Boolean)
            ' An out-of-range Num is dropped silently, with no error.
            If (Num >= 1S) And (Num <= 32S) Then
                GrCtl_Data(Num).d_Enable = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same flag as Item, in the device file.
    ''' </summary>
    Property Enable(ByVal Num As Short) As Boolean
        Get
            Enable = Me.Item(Num)
        End Get
        Set(ByVal Value As Boolean)
            Me.Item(Num) = Value
        End Set
    End Property

    ''' <summary>
    ''' Same flag as Item, read when the settings file is written.
    ''' </summary>
    Property GrCtl_Flg(ByVal Num As Short) As Boolean
        Get
            GrCtl_Flg = Me.Item(Num)
        End Get
        Set(ByVal Value As Boolean)
            Me.Item(Num) = Value
        End Set
    End Property

    ''' <summary>
    ''' Same flag as Item, set when the settings file is read.
    ''' </summary>
    Property GraphicUsed(ByVal Num As Short) As Boolean
        Get
            GraphicUsed = Me.Item(Num)
        End Get
        Set(ByVal Value As Boolean)
            Me.Item(Num) = Value
        End Set
    End Property

    Property AxisCtlType(ByVal Num As Short) As Boolean
        Get
            AxisCtlType = GrCtl_Data(Num).d_AxisCtlType
        End Get
        Set(ByVal Value As Boolean)
            If (Num >= 1S) And (Num <= 32S) Then
                GrCtl_Data(Num).d_AxisCtlType = Value
            End If
        End Set
    End Property

    Property Grid(ByVal Num As Short) As Boolean
        Get
            Grid = GrCtl_Data(Num).d_Grid
        End Get
        Set(ByVal Value As Boolean)
            If (Num >= 1S) And (Num <= 32S) Then
                GrCtl_Data(Num).d_Grid = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' DispGrid and SnapZahyo do nothing when this is 0 or less. With Snap on and interval 1000, a
    ''' click at 2600 snaps to 3000.
    ''' </summary>
    Property GridInterval(ByVal Num As Short) As Double
        Get
            GridInterval = GrCtl_Data(Num).d_GridInterval
        End Get
        Set(ByVal Value As Double)
            If (Num >= 1S) And (Num <= 32S) Then
                GrCtl_Data(Num).d_GridInterval = Value
            End If
        End Set
    End Property

    Property Snap(ByVal Num As Short) As Boolean
        Get
            Snap = GrCtl_Data(Num).d_Snap
        End Get
        Set(ByVal Value As Boolean)
            If (Num >= 1S) And (Num <= 32S) Then
                GrCtl_Data(Num).d_Snap = Value
            End If
        End Set
    End Property

    Property MemoryNum(ByVal Num As Short) As Short
        Get
            MemoryNum = GrCtl_Data(Num).d_MemoryNum
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) Then
                GrCtl_Data(Num).d_MemoryNum = Value
            End If
        End Set
    End Property

    Property GridColor(ByVal Num As Short) As Integer
        Get
            GridColor = GrCtl_Data(Num).d_GridColor
        End Get
        Set(ByVal Value As Integer)
            If (Num >= 1S) And (Num <= 32S) Then
                GrCtl_Data(Num).d_GridColor = Value
            End If
        End Set
    End Property

    Property GridJikuColor(ByVal Num As Short) As Integer
        Get
            GridJikuColor = GrCtl_Data(Num).d_GridJikuColor
        End Get
        Set(ByVal Value As Integer)
            If (Num >= 1S) And (Num <= 32S) Then
                GrCtl_Data(Num).d_GridJikuColor = Value
            End If
        End Set
    End Property

    Property AreaBackColor(ByVal Num As Short) As Integer
        Get
            AreaBackColor = GrCtl_Data(Num).d_AreaBackColor
        End Get
        Set(ByVal Value As Integer)
            If (Num >= 1S) And (Num <= 32S) Then
                GrCtl_Data(Num).d_AreaBackColor = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' XYZ 0, 1, 2 is X, Y, Z; the value is the controller axis shown there. AxisUnit treats 0 as
    ''' unassigned and uses pulses.
    ''' </summary>
    Property Axis(ByVal Num As Short, ByVal XYZ As Short) As Short
        Get
            Axis = GrCtl_Data(Num).d_Axis(XYZ)
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1S) And (Num <= 32S) And (XYZ >= 0S) And (XYZ <= 2S) Then
                GrCtl_Data(Num).d_Axis(XYZ) = Value
            End If
        End Set
    End Property

    Property Area(ByVal Num As Short, ByVal XYZ As Short) As Double
        Get
            Area = GrCtl_Data(Num).d_Area(XYZ)
        End Get
        Set(ByVal Value As Double)
            If (Num >= 1S) And (Num <= 32S) And (XYZ >= 0S) And (XYZ <= 2S) Then
                GrCtl_Data(Num).d_Area(XYZ) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' PctReverse reads this. For X, True keeps picture order, so values grow to the right. For Y
    ''' and Z, True reverses the top-down picture rows, so values grow upward. Example: with
    ''' CurOffset -100 and CurArea 200, Y = 50 lands at picture position 50.
    ''' </summary>
    Property AxisDir(ByVal Num As Short, ByVal XYZ As Short) As Boolean
        Get
            AxisDir = GrCtl_Data(Num).d_AxisDir(XYZ)
        End Get
        Set(ByVal Value As Boolean)
            If (Num >= 1S) And (Num <= 32S) And (XYZ >= 0S) And (XYZ <= 2S) Then
                GrCtl_Data(Num).d_AxisDir(XYZ) = Value
            End If
        End Set
    End Property
End Class
