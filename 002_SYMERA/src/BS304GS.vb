Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the four-axis BS-304GS (codes 66 to 69): the commands of BS302GS with four
''' axes, so the all-axis (W) moves list four values.
''' </summary>
Friend Class BS304GS
    Inherits BS302GS

    Public Enum BS304GSType
        BS304GS_001 = 66
        BS304GS_002 = 67
        BS304GS_005 = 68
        BS304GS_010 = 69
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 4
        MarkType = BS304GSType.BS304GS_001
    End Sub

    Public Shadows Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
        '相対移動座標登録コマンド
        If Axis = 0 Then
            MoveRelativity = "M:W" & All_Values(Value1, Value2, Value3, Value4)
        Else
            MoveRelativity = MyBase.MoveRelativity(Axis, Value1)
        End If
    End Function

    Public Shadows Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
        '絶対移動先座標登録コマンド
        If Axis = 0 Then
            MoveAbsolutely = "A:W" & All_Values(Value1, Value2, Value3, Value4)
        Else
            MoveAbsolutely = MyBase.MoveAbsolutely(Axis, Value1)
        End If
    End Function

    ' One signed value for each of the four axes, as "+P1-P2+P3.5+P0".
    Private Function All_Values(ByVal ParamArray Value() As Double) As String
        All_Values = ""
        For Each v As Double In Value
            All_Values = All_Values & GetAxisDir3(v) & "P" & CStr(Math.Abs(v))
        Next
    End Function

End Class
