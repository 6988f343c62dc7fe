' Chooses one of four stored speed presets for one axis and loads it into that axis controller.
' The preset comes from EnvController's Speed1 to Speed4 arrays, read for the current CtlNum at
' slot index + 1. The value of Mark_Type decides how the preset is parsed and whether SetSpeed or
' SetBioSpeed is called. A False from the controller is passed back to the caller at once. Some
' Mark_Type values skip the controller entirely and report success.
Option Strict Off
Option Explicit On
Imports System.Drawing.Text
Imports VB = Microsoft.VisualBasic

Partial Friend Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form
    
    ''' <summary>
    ''' CNo 0 to 3 selects Speed1 to Speed4. The axis array is zero-based while the preset arrays
    ''' are read one slot higher, so index = 0 reads slot 1. Both parameters are ByRef but only
    ''' read. Returns False only when the controller call fails or when CNo is out of range in the
    ''' bio and default branches.
    ''' </summary>
    Private Function Set_Speed4(ByRef CNo As Short, ByRef index As Short) As Boolean
        ' And binds tighter than Or in VB, so the AnsMode test only restricts type 5. Types 1, 2
        ' and 3 enter here regardless of AnsMode. Type 5 with AnsMode True matches none of the
        ' later lists and falls to the final Else branch.
        If Mark_Type = 3 Or Mark_Type = 2 Or Mark_Type = 1 Or Mark_Type = 5 And EnvController.AnsMode(CtlNum) = False Then
            ' In this branch and the next two, a CNo outside 0 to 3 matches nothing, so the axis
            ' is left untouched and the function still returns True.
            If CNo = 0 Then
                ' Div_Speed is called with mode 2 for the S, F and R pieces twice, with part 1 and
                ' then part 2, giving six values. The remaining settings are fixed. The last
                ' argument is the first character of the preset converted by CShort. For example,
                ' a preset starting with "3" passes 3. An empty or non-digit first character makes
                ' CShort throw.
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid(EnvController.Speed1(CtlNum, index + 1), 1, 1))) = False Then Return False
            ElseIf CNo = 1 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid(EnvController.Speed2(CtlNum, index + 1), 1, 1))) = False Then Return False
            ElseIf CNo = 2 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid(EnvController.Speed3(CtlNum, index + 1), 1, 1))) = False Then Return False
            ElseIf CNo = 3 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid(EnvController.Speed4(CtlNum, index + 1), 1, 1))) = False Then Return False
            End If
        ElseIf Mark_Type = 4 Then
            ' Here the whole preset string is converted with CInt and passed as the first three
            ' values. An extra fixed set (500, 5000, 200) takes the place of the second Div_Speed
            ' group. The final argument comes from Get_MINI5D_Range applied to the same preset
            ' converted with CShort. A non-numeric preset therefore throws before SetSpeed runs.
            If CNo = 0 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed1(CtlNum, index + 1)))) = False Then Return False
            ElseIf CNo = 1 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed2(CtlNum, index + 1)))) = False Then Return False
            ElseIf CNo = 2 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed3(CtlNum, index + 1)))) = False Then Return False
            ElseIf CNo = 3 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed4(CtlNum, index + 1)))) = False Then Return False
            End If
        ElseIf Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Then
            ' These types return True without selecting a preset or calling the axis controller.
            Return True
        ElseIf Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
            ' This branch matches the type 4 handling, except that the final argument is always 2
            ' instead of a value derived from the preset.
            If CNo = 0 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
            ElseIf CNo = 1 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
            ElseIf CNo = 2 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
            ElseIf CNo = 3 Then
                If AxisControll(index).SetSpeed(CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
            End If
        ElseIf Mark_Type = 62 Or Mark_Type = 63 Or Mark_Type = 64 Or Mark_Type = 65 Or Mark_Type = 66 Or Mark_Type = 67 Or Mark_Type = 68 Or Mark_Type = 69 Then
            ' Only the F and R pieces are taken, with Div_Speed mode 1 part 1, and they are sent
            ' through SetBioSpeed rather than SetSpeed.
            If CNo = 0 Then
                If AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 1, 1)) = False Then Return False
            ElseIf CNo = 1 Then
                If AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 1, 1)) = False Then Return False
            ElseIf CNo = 2 Then
                If AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 1, 1)) = False Then Return False
            ElseIf CNo = 3 Then
                If AxisControll(index).SetBioSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 1, 1)) = False Then Return False
            Else
                ' Unlike the earlier branches, a CNo outside 0 to 3 is reported as failure here.
                Return False
            End If
        Else
            ' This branch covers every Mark_Type not listed above, including type 5 with AnsMode
            ' True. It splits S, F and R with mode 1 part 1 and uses the same fixed settings with
            ' a final argument of 2.
            If CNo = 0 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
            ElseIf CNo = 1 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
            ElseIf CNo = 2 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
            ElseIf CNo = 3 Then
                If AxisControll(index).SetSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
            Else
                Return False
            End If
        End If
        ' Reached after a successful controller call, or when CNo fell outside 0 to 3 in one of
        ' the first three branches.
        Return True
    End Function
    
End Class
