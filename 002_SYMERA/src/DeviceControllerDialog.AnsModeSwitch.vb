Option Strict Off
Option Explicit On
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The protocol combo. Only MarkType 5 has a grid per protocol (SetGridType: Mark-102 uses
    ''' FGrid102, MINI-5P uses FGridCSG with the MINI-5P speed form); for MAIN/SUB the OK button
    ''' reads the combo itself.
    ''' </summary>
    Private Sub CmbAnsMode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbAnsMode.SelectedIndexChanged
        Dim OK As Boolean
        Dim Speed As String

        ' ReadyCmbAnsMode stores the index before it selects it, so loading ends here as well.
        If Me.MarkType <> 5 Or CmbAnsMode.SelectedIndex < 0 Or CmbAnsMode.SelectedIndex = d_NowCmbAnsMode Then Exit Sub

        ' The grid being left is stored first, so the edits made in it are kept.
        If d_GridType = 3 Then
            OK = SetInput102()
        Else
            OK = SetInputCSG()
        End If
        If OK = False Then
            CmbAnsMode.SelectedIndex = d_NowCmbAnsMode
            Exit Sub
        End If

        If CmbAnsMode.SelectedIndex = 0 Then
            Me.AnsMode = True
            Speed = Speed1(1)
            Speed1(1) = SpeedCnvFrom5PTo102(Speed, 1)
            Speed1(2) = SpeedCnvFrom5PTo102(Speed, 2)
            Speed = Speed2(1)
            Speed2(1) = SpeedCnvFrom5PTo102(Speed, 1)
            Speed2(2) = SpeedCnvFrom5PTo102(Speed, 2)
            Speed = Speed3(1)
            Speed3(1) = SpeedCnvFrom5PTo102(Speed, 1)
            Speed3(2) = SpeedCnvFrom5PTo102(Speed, 2)
            Speed = Speed4(1)
            Speed4(1) = SpeedCnvFrom5PTo102(Speed, 1)
            Speed4(2) = SpeedCnvFrom5PTo102(Speed, 2)
        Else
            ' DispFGridCSG gives the other axes the speeds of axis 1.
            Me.AnsMode = False
            Speed1(1) = SpeedCnvFrom102To5P(Speed1(1), Speed1(2))
            Speed2(1) = SpeedCnvFrom102To5P(Speed2(1), Speed2(2))
            Speed3(1) = SpeedCnvFrom102To5P(Speed3(1), Speed3(2))
            Speed4(1) = SpeedCnvFrom102To5P(Speed4(1), Speed4(2))
        End If

        SetGridType()
        ReadyFGrid()
        DispFGrid()
        d_NowCmbAnsMode = CmbAnsMode.SelectedIndex
    End Sub

    ''' <summary>
    ''' The reverse of SpeedCnvFrom102To5P: the MINI-5P form is the range digit, then the S..F..R..
    ''' part of axis 1 and that of axis 2 (CheckInput5P splits it at the last "S"). AxisNo 1 or 2
    ''' picks the part. Text without the range digit is passed through.
    ''' </summary>
    Private Function SpeedCnvFrom5PTo102(ByVal Speed As String, ByVal AxisNo As Short) As String
        Dim pos As Short

        If VB.Left(Speed, 1) <> "1" And VB.Left(Speed, 1) <> "2" Then
            SpeedCnvFrom5PTo102 = Speed
            Exit Function
        End If
        pos = InStrRev(Speed, "S")
        If pos <= 2 Then
            ' Only one part: both axes get it.
            SpeedCnvFrom5PTo102 = Mid(Speed, 2)
        ElseIf AxisNo = 1 Then
            SpeedCnvFrom5PTo102 = Mid(Speed, 2, pos - 2)
        Else
            SpeedCnvFrom5PTo102 = Mid(Speed, pos)
        End If
    End Function
End Class
