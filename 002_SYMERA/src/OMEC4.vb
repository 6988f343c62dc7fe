Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the four-axis OMEC-4BF and OMEC-4BG: the commands of OMEC2, with the four
''' axes in two groups of two. AxisCtlClass passes the axis in its group (1, 2, or 0 for both) and
''' the group as Axi, so axis 2 of group 2 is axis "4" and both axes of group 2 are "34". The
''' status query asks for a group and the reply lists its two axes.
''' </summary>
Friend Class OMEC4
    Inherits OMEC2

    Public Sub New()
        MyBase.New()
        MarkType = OMECType.OMEC4BF
    End Sub

    Protected Overrides Function Axes(ByVal Axis As Short, ByVal Axi As Short) As String
        If Axi < 1 Or Axi > 2 Then
            Axes = ""
        ElseIf Axis = 0 Then
            Axes = CStr(Axi * 2 - 1) & CStr(Axi * 2)
        ElseIf Axis = 1 Or Axis = 2 Then
            Axes = CStr(Axi * 2 - 2 + Axis)
        Else
            Axes = ""
        End If
    End Function

    ' 状態問合せ of group Grp, "Q:34" for group 2.
    Public Shadows Function StatusQ(Optional ByRef Grp As Short = 1) As String
        StatusQ = Axis_Command("Q:", 0, Grp)
    End Function

    Public Shadows Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 2, Axis)
    End Function

End Class
