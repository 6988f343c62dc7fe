' Applies one of four stored speed presets to a single axis controller, choosing how to convert
' the preset by the current Mark_Type. Set_Speed4 reads the preset string from
' EnvController.Speed1 through Speed4 for controller CtlNum and axis index+1. It then converts the
' string with Div_Speed, CInt or CShort, and passes the values to AxisControll(index).SetSpeed or
' SetBioSpeed. The first False from the controller ends the method with False; every other path
' returns True. Mark_Type, CtlNum and EnvController.AnsMode are shared state that must be set
' before the call.
Option Strict Off
Option Explicit On
Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form
#Region "Speed Set"
    ''' <summary>
    ''' CNo selects the preset (0 to 3 maps to Speed1 to Speed4) and index selects the axis; the
    ''' settings store is addressed one-based, so index 0 reads column 1. Neither ByRef argument is
    ''' modified here. When CNo is outside 0 to 3, what happens depends on the branch: the 62 to 69
    ''' and fallback branches return False, while the 1/2/3/5, 4 and 50 to 53 branches make no call
    ''' and return True.
    ''' </summary>
    Private Function Set_Speed4(ByRef CNo As Short, ByRef index As Short) As Boolean
        ' Type 5 goes through this two-part path only when AnsMode is off for this controller.
        ' With AnsMode on, it falls to the final Else and its single-part Div_Speed conversion,
        ' because 5 matches none of the other lists.
        If Mark_Type = 3 Or Mark_Type = 2 Or Mark_Type = 1 Or (Mark_Type = 5 And Not EnvController.AnsMode(CtlNum)) Then     '1:P1010  2:P1020 3:P1040
            If CNo = 0 Then
                With AxisControll(index)
                    ' Each preset string is read here as two parts (count 2), and S, F and R are
                    ' taken from part 1 and then from part 2. Those six values fill the first two
                    ' triples of SetSpeed's parameters, and the last two triples are the fixed
                    ' 750, 7500, 200 and 1000, 10000, 200. The final Short argument is the
                    ' string's first character. For example, a preset beginning with "3" passes 3,
                    ' and a non-digit first character makes CShort throw instead of returning
                    ' False.
                    If .SetSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid(EnvController.Speed1(CtlNum, index + 1), 1, 1))) = False Then
                        Return False
                    End If
                End With
            ElseIf CNo = 1 Then
                With AxisControll(index)
                    ' Same conversion as the CNo = 0 case, applied to the Speed2 preset.
                    If .SetSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid(EnvController.Speed2(CtlNum, index + 1), 1, 1))) = False Then
                        Return False
                    End If
                End With
            ElseIf CNo = 2 Then
                With AxisControll(index)
                    If .SetSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid(EnvController.Speed3(CtlNum, index + 1), 1, 1))) = False Then
                        Return False
                    End If
                End With
            ElseIf CNo = 3 Then
                With AxisControll(index)
                    If .SetSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 2, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 2, 2), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 2, 2), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 2, 2), 750, 7500, 200, 1000, 10000, 200, CShort(Mid(EnvController.Speed4(CtlNum, index + 1), 1, 1))) = False Then
                        Return False
                    End If
                End With
            End If
        ElseIf Mark_Type = 4 Then '1040Mini
            ' Here the whole preset is one number, not S/F/R parts, so CInt of the full string
            ' fills all three slots of the first triple.
            If CNo = 0 Then
                With AxisControll(index)
                    ' The second triple is the fixed 500, 5000, 200 rather than values from the
                    ' preset. The last argument comes from Get_MINI5D_Range applied to the same
                    ' preset converted with CShort, so the value must fit in a Short as well as an
                    ' Integer.
                    If .SetSpeed(CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed1(CtlNum, index + 1)))) = False Then
                        Return False
                    End If
                End With
            ElseIf CNo = 1 Then
                With AxisControll(index)
                    If .SetSpeed(CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed2(CtlNum, index + 1)))) = False Then
                        Return False
                    End If
                End With
            ElseIf CNo = 2 Then
                With AxisControll(index)
                    If .SetSpeed(CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed3(CtlNum, index + 1)))) = False Then
                        Return False
                    End If
                End With
            ElseIf CNo = 3 Then
                With AxisControll(index)
                    If .SetSpeed(CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, Get_MINI5D_Range(CShort(EnvController.Speed4(CtlNum, index + 1)))) = False Then
                        Return False
                    End If
                End With
            End If
        ElseIf Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Then
            ' These types accept the call without contacting the axis controller, so any CNo, even
            ' an invalid one, reports success.
            Return True
        Else
            ' For types 50 to 53 the conversion matches Mark_Type 4, except that the last argument
            ' is the constant 2 instead of a range derived from the preset.
            If Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
                If CNo = 0 Then
                    If AxisControll(index).SetSpeed(CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), CInt(EnvController.Speed1(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                        Return False
                    End If
                ElseIf CNo = 1 Then
                    If AxisControll(index).SetSpeed(CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), CInt(EnvController.Speed2(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                        Return False
                    End If
                ElseIf CNo = 2 Then
                    If AxisControll(index).SetSpeed(CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), CInt(EnvController.Speed3(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                        Return False
                    End If
                ElseIf CNo = 3 Then
                    If AxisControll(index).SetSpeed(CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), CInt(EnvController.Speed4(CtlNum, index + 1)), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                        Return False
                    End If
                End If
            ElseIf Mark_Type = 62 Or Mark_Type = 63 Or Mark_Type = 64 Or Mark_Type = 65 Or Mark_Type = 66 Or Mark_Type = 67 Or Mark_Type = 68 Or Mark_Type = 69 Then
                If CNo = 0 Then
                    With AxisControll(index)
                        ' Types 62 to 69 use SetBioSpeed, which takes only the F and R values from
                        ' a single-part split of the preset; the S value and the fixed triples are
                        ' not passed.
                        If .SetBioSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 1, 1)) = False Then
                            Return False
                        End If
                    End With
                ElseIf CNo = 1 Then
                    With AxisControll(index)
                        If .SetBioSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 1, 1)) = False Then
                            Return False
                        End If
                    End With
                ElseIf CNo = 2 Then
                    With AxisControll(index)
                        If .SetBioSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 1, 1)) = False Then
                            Return False
                        End If
                    End With
                ElseIf CNo = 3 Then
                    With AxisControll(index)
                        If .SetBioSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 1, 1)) = False Then
                            Return False
                        End If
                    End With
                Else
                    ' An unknown preset number is rejected here, unlike the earlier branches,
                    ' where it silently succeeds.
                    Return False
                End If
            ElseIf Mark_Type = 70 Then  'ML5D Mini 

            Else
                ' This fallback covers every Mark_Type not listed above, including 5 with AnsMode
                ' on. The preset is split as one part into S, F and R for the first triple,
                ' followed by the same fixed triples and the constant 2 used by types 50 to 53.
                If CNo = 0 Then
                    With AxisControll(index)
                        If .SetSpeed(Div_Speed(EnvController.Speed1(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed1(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                            Return False
                        End If
                    End With
                ElseIf CNo = 1 Then
                    With AxisControll(index)
                        If .SetSpeed(Div_Speed(EnvController.Speed2(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed2(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                            Return False
                        End If
                    End With
                ElseIf CNo = 2 Then
                    With AxisControll(index)
                        If .SetSpeed(Div_Speed(EnvController.Speed3(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed3(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                            Return False
                        End If
                    End With
                ElseIf CNo = 3 Then
                    With AxisControll(index)
                        If .SetSpeed(Div_Speed(EnvController.Speed4(CtlNum, index + 1), "S", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "F", 1, 1), Div_Speed(EnvController.Speed4(CtlNum, index + 1), "R", 1, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                            Return False
                        End If
                    End With
                Else
                    ' As in the 62 to 69 branch, a CNo outside 0 to 3 returns False here.
                    Return False
                End If
            End If
        End If
        ' Reached after a successful SetSpeed or SetBioSpeed call, and also after a branch that
        ' made no call: Mark_Type 70, or the 1/2/3/5, 4 and 50 to 53 branches when CNo is out of
        ' range.
        Return True
    End Function
#End Region
End Class
