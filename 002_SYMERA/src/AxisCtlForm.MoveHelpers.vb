' Form helpers for axis motion setup. Check_2Acc works as a test-and-set guard on the shared
' Acc_Flg so that only one acceleration change runs at a time. Nothing here clears Acc_Flg, so it
' has to be reset before the next change can pass. SetmFRValue fills mFRValue with one upper limit
' per axis from Mark_Type, AxisCnt, CtlNum and the per-axis unit and pulse settings in
' EnvController. Those values must be set, and mFRValue must hold at least AxisCnt entries, before
' it is called. SetmFREnabled switches the fast-forward and fast-reverse buttons together.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Returns True only when the caller has just claimed the flag, and False when a change is
    ''' already in progress.
    ''' </summary>
    Private Function Check_2Acc() As Boolean
        ' 加速度値変更用関数
        ' 機能     : 加速度変更中、他要因による加速度変更を実行させない
        ' 戻り値   : Acc_Flg：true  → 現在加速度変更中
        '            Acc_Flg：false → 現在加速度変更中でない

        If (Acc_Flg = True) Then
            ' The flag is left as it is, so the change that is already running keeps ownership.
            Check_2Acc = False
        Else
            ' The flag is set before True is returned, so a second call made before the reset sees
            ' it as busy.
            Acc_Flg = True
            Check_2Acc = True
        End If

    End Function

    ''' <summary>
    ''' Axis i, counted from 1, writes slot i-1. An axis whose unit is pulses gets the raw limit.
    ''' Any other unit gets the limit multiplied by its pulse rate. For example, 99999 with a pulse
    ''' rate of 0.002 gives 199.998. The product is taken in Decimal and then converted with CDbl.
    ''' </summary>
    Private Sub SetmFRValue()

        Dim i As Short
        Dim max As Decimal
        Dim Pulse As Decimal
        Dim ret_val As Decimal


        ' A Mark_Type that matches none of the branches below leaves every mFRValue entry
        ' unchanged.
        If Mark_Type = 4 Then
            For i = 1 To AxisCnt
                If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                    mFRValue(i - 1) = 99999
                Else
                    max = 99999
                    Pulse = EnvController.PulseRate(CtlNum, i)
                    ret_val = max * Pulse
                    mFRValue(i - 1) = CDbl(ret_val)
                End If
            Next i
        ElseIf Mark_Type = 5 Then
            ' Both AnsMode branches run the same loop, so the mode does not change the result.
            If EnvController.AnsMode(CtlNum) Then
                For i = 1 To AxisCnt
                    If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                        mFRValue(i - 1) = 99999
                    Else
                        max = 99999
                        Pulse = EnvController.PulseRate(CtlNum, i)
                        ret_val = max * Pulse
                        mFRValue(i - 1) = CDbl(ret_val)
                    End If
                Next i
            Else
                For i = 1 To AxisCnt
                    If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                        mFRValue(i - 1) = 99999
                    Else
                        max = 99999
                        Pulse = EnvController.PulseRate(CtlNum, i)
                        ret_val = max * Pulse
                        mFRValue(i - 1) = CDbl(ret_val)
                    End If
                Next i
            End If
        ElseIf Mark_Type = 1 Or Mark_Type = 2 Or Mark_Type = 3 Then
            For i = 1 To AxisCnt
                If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                    mFRValue(i - 1) = 99999
                Else
                    max = 99999
                    Pulse = EnvController.PulseRate(CtlNum, i)
                    ret_val = max * Pulse
                    mFRValue(i - 1) = CDbl(ret_val)
                End If
            Next i
        ElseIf Mark_Type = 6 Or Mark_Type = 7 Or Mark_Type = 24 Or Mark_Type = 9 Or Mark_Type = 71 Then
            For i = 1 To AxisCnt
                If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                    mFRValue(i - 1) = 99999
                Else
                    max = 99999
                    Pulse = EnvController.PulseRate(CtlNum, i)
                    ret_val = max * Pulse
                    mFRValue(i - 1) = CDbl(ret_val)
                End If
            Next i
        ElseIf Mark_Type = 10 Or Mark_Type = 11 Or Mark_Type = 60 Or Mark_Type = 61 Then
            ' For these types, an axis with LsLev False gets 99999 whatever its unit is.
            For i = 1 To AxisCnt
                If EnvController.LsLev(CtlNum, i) = True Then
                    If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                        mFRValue(i - 1) = 99999
                    Else
                        max = 99999
                        Pulse = EnvController.PulseRate(CtlNum, i)
                        ret_val = max * Pulse
                        mFRValue(i - 1) = CDbl(ret_val)
                    End If
                Else
                    ' This is the raw value with no pulse-rate scaling, even for a non-pulse unit.
                    mFRValue(i - 1) = 99999
                End If
            Next i
        ElseIf Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 12 Then
            For i = 1 To AxisCnt
                If EnvController.LsLev(CtlNum, i) = True Then
                    If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                        mFRValue(i - 1) = 99999
                    Else
                        max = 99999
                        Pulse = EnvController.PulseRate(CtlNum, i)
                        ret_val = max * Pulse
                        mFRValue(i - 1) = CDbl(ret_val)
                    End If
                Else
                    ' Types 12 to 14 use 999.999 when LsLev is False, not the 99999 used for types
                    ' 10, 11, 60 and 61.
                    mFRValue(i - 1) = 999.999
                End If
            Next i
        ElseIf Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 33 Or Mark_Type = 34 Then
            For i = 1 To AxisCnt
                If EnvController.LsLev(CtlNum, i) = True Then
                    If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                        mFRValue(i - 1) = 99999
                    Else
                        max = 99999
                        Pulse = EnvController.PulseRate(CtlNum, i)
                        ret_val = max * Pulse
                        mFRValue(i - 1) = CDbl(ret_val)
                    End If
                Else
                    ' Types 31 to 34 use 999999 when LsLev is False.
                    mFRValue(i - 1) = 999999
                End If
            Next i
        ElseIf Mark_Type = 15 Then
            For i = 1 To AxisCnt
                If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                    mFRValue(i - 1) = 99999
                Else
                    max = 99999
                    Pulse = EnvController.PulseRate(CtlNum, i)
                    ret_val = max * Pulse
                    mFRValue(i - 1) = CDbl(ret_val)
                End If
            Next i
        ElseIf Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
            For i = 1 To AxisCnt
                If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                    ' Types 50 to 53 start from 32767 instead of 99999. With a pulse rate of 0.5 a
                    ' non-pulse axis gets 16383.5.
                    mFRValue(i - 1) = 32767
                Else
                    max = 32767
                    Pulse = EnvController.PulseRate(CtlNum, i)
                    ret_val = max * Pulse
                    mFRValue(i - 1) = CDbl(ret_val)
                End If
            Next i
        ElseIf Mark_Type = 62 Or Mark_Type = 63 Or Mark_Type = 64 Or Mark_Type = 65 Or Mark_Type = 66 Or Mark_Type = 67 _
                Or Mark_Type = 68 Or Mark_Type = 69 Then
            For i = 1 To AxisCnt
                ' This branch has no unit check here. The limit 9999.999 × 10000 = 99999990 is
                ' passed with the axis pulse rate and unit to Chg_Unit2_Bio, and its result is
                ' stored as it is returned.
                mFRValue(i - 1) = Chg_Unit2_Bio(9999.999 * 10000, EnvController.PulseRate(CtlNum, i), EnvController.unit(CtlNum, i))
            Next i
        ElseIf Mark_Type = 70 Then
            For i = 1 To AxisCnt
                If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                    mFRValue(i - 1) = 99999
                Else
                    max = 99999
                    Pulse = EnvController.PulseRate(CtlNum, i)
                    ret_val = max * Pulse
                    mFRValue(i - 1) = CDbl(ret_val)
                End If
            Next i
        ElseIf Mark_Type = 72 Then
            For i = 1 To AxisCnt
                If (EnvController.unit(CtlNum, i) = "パルス") Or (EnvController.unit(CtlNum, i) = My.Resources.str194) Then
                    mFRValue(i - 1) = 99999
                Else
                    max = 99999
                    Pulse = EnvController.PulseRate(CtlNum, i)
                    ret_val = max * Pulse
                    mFRValue(i - 1) = CDbl(ret_val)
                End If
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Indices 0 to 3 are fixed and do not depend on AxisCnt, so both button arrays need at least
    ''' four elements. All eight buttons get the same state, and Flg is only read.
    ''' </summary>
    Private Sub SetmFREnabled(ByRef Flg As Boolean)
        ' FREnabled設定処理
        ' 戻り値    : なし
        '------------------------------------------------------------------------------
        Dim i As Short

        For i = 0 To 3
            Me.mFFButton(i).Enabled = Flg
            Me.mRRButton(i).Enabled = Flg
        Next i

    End Sub

End Class
