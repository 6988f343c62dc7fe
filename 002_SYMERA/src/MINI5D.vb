Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the two-axis MINI-5D. It speaks the commands of CSG600R except the speed,
''' which is one group of values in range 1 (low) or 2 (high) for both axes.
''' </summary>
Friend Class MINI5D
    Inherits CSG600R

    Public Enum MINI5DType
        MINI5D = 4
    End Enum

    Public Sub New()
        MyBase.New()
        MarkType = MINI5DType.MINI5D
    End Sub

    ' スピード指令: AxisCtlForm passes the preset speed as Slow1, Fast1 and Rate1 and its range
    ' (Get_MINI5D_Range) as Range; 120 in range 1 gives "D:1S120F120R120". The other values are
    ' not used.
    Public Shadows Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
        If Range < 1 Or Range > 2 Or Slow1 < 1 Or Fast1 < 1 Or Rate1 < 0 Then
            Speed = ""
        Else
            Speed = "D:" & CStr(Range) & "S" & CStr(Slow1) & "F" & CStr(Fast1) & "R" & CStr(Rate1)
        End If
    End Function

End Class
