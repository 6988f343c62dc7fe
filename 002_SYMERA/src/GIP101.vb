Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the one-axis GIP-101: the commands of Mark204 with one axis.
''' </summary>
Friend Class GIP101
    Inherits Mark204

    Public Enum GIP101Type
        GIP101 = 72
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 1
        MarkType = GIP101Type.GIP101
    End Sub

    ' One speed set for the axis, with speeds up to 100000 (the presets EnvControllerClass.Set_Data
    ' gives type 72 reach F100000).
    Public Shadows Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
        Speed = ""
        If Slow1 < 1 Or Slow1 > 100000 Or Fast1 < 1 Or Fast1 > 100000 Or Rate1 < 0 Or Rate1 > 1000 Or Axis < 0 Or Axis > MaxAxis Then
            Exit Function
        End If
        Speed = "D:1S" & CStr(Slow1) & "F" & CStr(Fast1) & "R" & CStr(Rate1)
    End Function

End Class
