Option Strict Off
Option Explicit On
''' <summary>
''' Helpers shared by the controller command classes (BS302GS, CSG600R, Mark102 and the classes
''' built on them): the sign text of a move or direction, the reading of a status ("Q:") reply,
''' and the enum types of their arguments.
''' </summary>
Module SGIncludeFile

    ' 内部情報ファンクション（InsideInformation）: only the version query is asked for.
    Public Enum InsideInfo
        iVersion = 0
    End Enum

    ' トリガ出力ファンクション（OutputTrigger）. The first four are those the OutputTrigger argument
    ' comments list. AxisCtlClass.Trigger passes 4 after a finished move: one trigger pulse now.
    Public Enum TriggerFunction
        OnTimer = 0
        OffTimer = 1
        DiffPulseMid = 2
        DiffPulseEven = 3
        OutPulse = 4
    End Enum

    ' プログラム制御ファンクション（RemoteControl）and Ｆコマンド（Fcommand）: argument types only,
    ' no builder makes a command from them.
    Public Enum ProgramFunction
        pRun = 0
    End Enum

    Public Enum FcmdFunction
        fSave = 0
    End Enum

    ' 移動量の符号: "+" for zero or more, "-" below zero.
    Public Function GetAxisDir(ByVal Value As Integer) As String
        If Value < 0 Then
            GetAxisDir = "-"
        Else
            GetAxisDir = "+"
        End If
    End Function

    ' 方向の符号: True gives "+", False gives "-".
    Public Function GetAxisDir2(ByVal Dir_Renamed As Boolean) As String
        If Dir_Renamed Then
            GetAxisDir2 = "+"
        Else
            GetAxisDir2 = "-"
        End If
    End Function

    ' GetAxisDir for a fractional pulse count.
    Public Function GetAxisDir3(ByVal Value As Double) As String
        If Value < 0 Then
            GetAxisDir3 = "-"
        Else
            GetAxisDir3 = "+"
        End If
    End Function

    ''' <summary>
    ''' Coordinate of Axis (1 to MaxAxis) from a status reply "pos1,pos2,...,ACK1,ACK2,ACK3": the
    ''' coordinates come first, the three status letters last. An axis the reply does not list, or
    ''' one outside 1 to MaxAxis, gives "".
    ''' </summary>
    Public Function inGet_Coordinate_Value(ByVal Qstatus As String, ByVal MaxAxis As Short, ByVal Axis As Short) As String
        Dim Field() As String = Split(Qstatus, ",")
        If Axis < 1 Or Axis > MaxAxis Or Axis > UBound(Field) - 2 Then
            inGet_Coordinate_Value = ""
        Else
            inGet_Coordinate_Value = Trim(Field(Axis - 1))
        End If
    End Function

    ''' <summary>
    ''' Status letter ACKNumber (1 to 3) of a status reply: ACK1 X = command error / K = accepted,
    ''' ACK2 K = normal / L, M = limit / W..., ACK3 B = busy / R (N on OPT devices) = ready. They are
    ''' the last three fields, so the count of coordinates before them does not matter.
    ''' </summary>
    Public Function inGet_Stage_Status(ByVal Qstatus As String, ByVal MaxAxis As Short, ByVal ACKNumber As Short) As String
        inGet_Stage_Status = Get_Field(Qstatus, 3, ACKNumber)
    End Function

    ''' <summary>
    ''' The Bio stages (BS-302GS/BS-304GS) answer "O:pos1,...,S1,...,S6", possibly without the "O:":
    ''' the coordinates, then six status fields, S1 the stop state (K normal, L/M/W, 1-9/A-E alarm)
    ''' and S6 ready (R) or busy (B).
    ''' </summary>
    Public Function inGet_BioCoordinate_Value(ByVal Qstatus As String, ByVal MaxAxis As Short, ByVal Axis As Short) As String
        If Left(Qstatus, 2) = "O:" Then Qstatus = Mid(Qstatus, 3)
        Dim Field() As String = Split(Qstatus, ",")
        If Axis < 1 Or Axis > MaxAxis Or Axis > UBound(Field) - 5 Then
            inGet_BioCoordinate_Value = ""
        Else
            inGet_BioCoordinate_Value = Trim(Field(Axis - 1))
        End If
    End Function

    Public Function inGet_BioStage_Status(ByVal Qstatus As String, ByVal MaxAxis As Short, ByVal ACKNumber As Short) As String
        inGet_BioStage_Status = Get_Field(Qstatus, 6, ACKNumber)
    End Function

    ' Field Number of the last Count fields of a reply (its delimiter left out), or "" when there is
    ' no such field.
    Private Function Get_Field(ByVal Qstatus As String, ByVal Count As Short, ByVal Number As Short) As String
        Dim Field() As String = Split(Replace(Replace(Qstatus, vbCr, ""), vbLf, ""), ",")
        Dim Index As Integer = UBound(Field) - Count + Number
        If Number < 1 Or Number > Count Or Index < 0 Then
            Get_Field = ""
        Else
            Get_Field = Trim(Field(Index))
        End If
    End Function

End Module
