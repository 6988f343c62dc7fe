Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the two-axis OMEC-2BF and OMEC-2BG, optical-device controllers (the OPT
''' kind of Check_OPT_Dev). Every command names the axes it is for: "1", "2", or "12" for both
''' (Axis 0). A move starts on the move command itself, with no Go. The status query names the
''' axes it asks about and the reply lists those axes only, with "N" for ready. The speed is one
''' table number, 0 to 31, for the whole controller. AxisCtlClass passes the axis again as Axi;
''' OMEC4 uses it as the group.
''' </summary>
Friend Class OMEC2

    Public Enum OMECType
        OMEC2BF = 50
        OMEC2BG = 51
        OMEC4BF = 52
        OMEC4BG = 53
    End Enum
    Private MarkKind As Short

    Public Sub New()
        MyBase.New()
        MarkKind = OMECType.OMEC2BF
    End Sub

    Public Property MarkType() As OMECType
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As OMECType)
            MarkKind = Value
        End Set
    End Property

    ' The axis text of Axis: "1", "2", "12" for Axis 0, "" for any other number.
    Protected Overridable Function Axes(ByVal Axis As Short, ByVal Axi As Short) As String
        If Axis = 0 Then
            Axes = "12"
        ElseIf Axis = 1 Or Axis = 2 Then
            Axes = CStr(Axis)
        Else
            Axes = ""
        End If
    End Function

    ' Head followed by the axis text, or "" for an axis outside the range.
    Protected Function Axis_Command(ByVal Head As String, ByVal Axis As Short, ByVal Axi As Short) As String
        If Axes(Axis, Axi) = "" Then
            Axis_Command = ""
        Else
            Axis_Command = Head & Axes(Axis, Axi)
        End If
    End Function

    '原点復帰 "H:1"
    Public Function ReturnOrigin(ByRef Axis As Short, ByRef Axi As Short) As String
        ReturnOrigin = Axis_Command("H:", Axis, Axi)
    End Function

    '論理原点設定 "R:1"
    Public Function ReturnLogicalOrigin(ByRef Axis As Short, ByRef Axi As Short) As String
        ReturnLogicalOrigin = Axis_Command("R:", Axis, Axi)
    End Function

    '停止 "L:1"
    Public Function StopStage(ByRef Axis As Short, ByRef Axi As Short) As String
        StopStage = Axis_Command("L:", Axis, Axi)
    End Function

    ' 相対移動: axis 2 with -300 gives "M:2-P300"; Axis 0 moves both axes, "M:12+P100-P300".
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, ByRef Value2 As Integer, ByRef Axi As Short) As String
        MoveRelativity = Move_Command("M:", Axis, Value1, Value2, Axi)
    End Function

    '絶対移動 "A:1+P1000"
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer, ByRef Value2 As Integer, ByRef Axi As Short) As String
        MoveAbsolutely = Move_Command("A:", Axis, Value1, Value2, Axi)
    End Function

    Private Function Move_Command(ByVal Head As String, ByVal Axis As Short, ByVal Value1 As Integer, ByVal Value2 As Integer, ByVal Axi As Short) As String
        Move_Command = Axis_Command(Head, Axis, Axi)
        If Move_Command <> "" Then
            Move_Command = Move_Command & GetAxisDir(Value1) & "P" & CStr(Math.Abs(Value1))
            If Axis = 0 Then
                Move_Command = Move_Command & GetAxisDir(Value2) & "P" & CStr(Math.Abs(Value2))
            End If
        End If
    End Function

    ' 速度テーブル番号 0...31: "D:31".
    Public Function Speed(ByRef SpeedNo As Short) As String
        If SpeedNo < 0 Or SpeedNo > 31 Then
            Speed = ""
        Else
            Speed = "D:" & SpeedNo
        End If
    End Function

    ' 状態問合せ of one axis, "Q:1"; Axis 0 asks for both ("Q:12").
    Public Function StatusQ(Optional ByRef Axis As Short = 1) As String
        StatusQ = Axis_Command("Q:", Axis, Axis)
    End Function

    ' The reply to StatusQ lists the one axis asked about (ready is "N").
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 1, 1)
    End Function

    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short, Optional ByVal Mode As Boolean = False) As String
        Get_Stage_Status = inGet_Stage_Status(Qstatus, 1, ACKNumber)
    End Function

End Class
