Option Strict Off
Option Explicit On
''' <summary>
''' Command builder for the three-axis MARK-503 levelling stage. It moves, stops and reports like
''' Mark204 (moves in fractional pulses); what differs is that it takes a step count in place of
''' speeds, reports the applied voltage of an axis and switches the closed loop between TRACK and
''' LOCK. MARK-501/502 and FINE-501/502/503 build on this class and change MaxAxis.
''' </summary>
Friend Class Mark503
    Inherits Mark204

    Public Enum Mark503Type
        Mark503 = 12
    End Enum

    Public Sub New()
        MyBase.New()
        MaxAxis = 3
        MarkType = Mark503Type.Mark503
    End Sub

    ' ステップ数設定: AxisCtlForm passes the step count (1 to 12000) as Slow1 and fixed values in the
    ' other places, which are not used. Axis 1 with 10 steps gives "D:1S10".
    Public Shadows Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
        If Slow1 < 1 Or Slow1 > 12000 Then
            Speed = ""
        ElseIf Axis = 0 Then
            Speed = "D:WS" & Slow1
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            Speed = "D:" & Axis & "S" & Slow1
        Else
            Speed = ""
        End If
    End Function

    ' 印加電圧の読込み: the reply is the voltage alone, as "75.250".
    Public Shadows Function Volt(ByRef Axis As Short) As String
        If Axis >= 1 And Axis <= MaxAxis Then
            Volt = "V:" & Axis
        Else
            Volt = ""
        End If
    End Function

    ' FULLCL: True (TRACK) gives "K:T", False (LOCK) gives "K:L".
    Public Shadows Function TrackMode(ByRef Mode As Boolean) As String
        If Mode Then
            TrackMode = "K:T"
        Else
            TrackMode = "K:L"
        End If
    End Function

End Class
