Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the four-axis MARK-204 controllers (MARK-204, -204AM, -204MS, -204AMMS).
''' They speak the Mark102 command set ("G:", one-axis "D:1S..F..R.."), so only what differs is
''' here: MaxAxis is 4, the all-axis (W) commands name every axis, moves take fractional pulses
''' (the MS types), and there are absolute moves, I/O output and a trigger output. The other SHOT
''' controllers (Mark202, SHOT302GS, SHOT304GS, PAT001, GIP101, PKAID02, Mark503) build on
''' this class and change MaxAxis.
''' </summary>
Friend Class Mark204
    Inherits Mark102

    Public Enum Mark204Type
        Mark204 = 24
        Mark204AM = 9
        Mark204MS = 10
        Mark204AMMS = 11
    End Enum

    ' The controller code. The Mark102 part keeps its own type Mark102, which selects the commands
    ' above.
    Private Kind As Short

    Public Sub New()
        MyBase.New()
        MaxAxis = 4
        Kind = Mark204Type.Mark204
    End Sub

    Public Shadows Property MarkType() As Short
        Get
            MarkType = Kind
        End Get
        Set(ByVal Value As Short)
            Kind = Value
        End Set
    End Property

    '原点出し: axis 0 gives one direction per axis, "H:W--" on two axes.
    Public Shadows Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        If Axis = 0 Then
            ReturnOrigin = "H:W" & StrDup(CInt(MaxAxis), GetAxisDir2(Dir_Renamed))
        Else
            ReturnOrigin = MyBase.ReturnOrigin(Axis, Dir_Renamed)
        End If
    End Function

    '停止: the wait loops stop the levelling stages and the FENDETRO-ID-02 with this, so the
    'all-axis object (Axis 0) gets "L:W".
    Public Shadows Function StopStage(ByRef Axis As Short) As String
        If Axis = 0 Then
            StopStage = "L:W"
        Else
            StopStage = MyBase.StopStage(Axis)
        End If
    End Function

    '相対移動
    Public Shadows Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
        MoveRelativity = Pulse_Command("M:", Axis, Value1, Value2, Value3, Value4)
    End Function

    '絶対移動
    Public Shadows Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
        MoveAbsolutely = Pulse_Command("A:", Axis, Value1, Value2, Value3, Value4)
    End Function

    ' Axis 1 with -500 gives "M:1-P500"; axis 0 gives one signed value per axis up to MaxAxis,
    ' "M:W+P100-P200" on two axes. CStr keeps a fraction: 12.5 gives "P12.5".
    Private Function Pulse_Command(ByVal Head As String, ByVal Axis As Short, ByVal ParamArray Value() As Double) As String
        Dim i As Short
        If Axis = 0 Then
            Pulse_Command = Head & "W"
            For i = 0 To MaxAxis - 1
                Pulse_Command = Pulse_Command & GetAxisDir3(Value(i)) & "P" & CStr(Math.Abs(Value(i)))
            Next
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            Pulse_Command = Head & Axis & GetAxisDir3(Value(0)) & "P" & CStr(Math.Abs(Value(0)))
        Else
            Pulse_Command = ""
        End If
    End Function

    '出力ポート書込み (出力データ 0...15)
    Public Shadows Function OutputIO(ByRef OutData As Short) As String
        If OutData < 0 Or OutData > 15 Then
            OutputIO = ""
        Else
            OutputIO = "O:" & OutData
        End If
    End Function

    ' 同期信号: only the one pulse after a move (OutPulse) is built, "T:1" for output 1.
    Public Shadows Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
        If Func = TriggerFunction.OutPulse Then
            OutputTrigger = "T:" & Axis
        Else
            OutputTrigger = ""
        End If
    End Function

End Class
