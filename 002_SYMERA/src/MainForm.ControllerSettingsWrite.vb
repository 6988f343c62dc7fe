' Writes one environment's controller settings as text lines to a file the caller has already
' opened, through WriteEnvController. Each line has the form "[EnvController.Field,EnvNo]value"
' for a per-environment setting, or "[EnvController.Field,EnvNo,axis]value" for a per-axis
' setting. The values come from the EnvController structure, indexed by the environment number and
' by axes 1 to 4. The function returns True when every line is written and False if any error
' occurs. Lines written before the error stay in the file.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	
	
    ''' <summary>
    ''' FileNumber must be a file number already opened for output by the caller, because this
    ''' function neither opens nor closes it. EnvNo picks the first index of every EnvController
    ''' array, so the same routine serves each environment.
    ''' </summary>
    Function WriteEnvController(ByRef FileNumber As Short, ByRef EnvNo As Short) As Boolean

        ' Any runtime error jumps to err_, including an EnvNo or axis index outside an array's
        ' bounds or a closed or invalid file number. The function then returns False, but it does
        ' not undo the lines it already printed.
        On Error GoTo err_
        Dim str As String
        Dim i As Short
        ' rtn is never set to False, so reaching the Return below means all the lines were
        ' written.
        Dim rtn As Boolean = True

        ' With Option Strict Off, "&" turns each value into text implicitly. For example, EnvNo 2
        ' with Enable True writes "[EnvController.Enable,2]True".
        With EnvController
            str = "[EnvController.Enable," & EnvNo & "]" & .Enable(EnvNo)
            PrintLine(FileNumber, str)
            str = "[EnvController.ControllerType," & EnvNo & "]" & .ControllerType(EnvNo)
            PrintLine(FileNumber, str)
            str = "[EnvController.AxisNum," & EnvNo & "]" & .AxisNum(EnvNo)
            PrintLine(FileNumber, str)
            ' Per-axis fields always write exactly four lines, for axes 1 to 4, whatever AxisNum
            ' holds. For example, EnvNo 2, axis 3 and MaxSpeed 5000 produce
            ' "[EnvController.MaxSpeed,2,3]5000".
            For i = 1 To 4
                str = "[EnvController.Connect," & EnvNo & "," & i & "]" & .Connect(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.AxisName," & EnvNo & "," & i & "]" & .AxisName(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.MaxSpeed," & EnvNo & "," & i & "]" & .MaxSpeed(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.MinSpeed," & EnvNo & "," & i & "]" & .MinSpeed(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.RateSpeed," & EnvNo & "," & i & "]" & .RateSpeed(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.Range," & EnvNo & "," & i & "]" & .Range(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.PulseRate," & EnvNo & "," & i & "]" & .PulseRate(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                ' The key is spelled "Unit" while the member is written ".unit". Visual Basic
                ' ignores case in identifiers, so this reads the same Unit member.
                str = "[EnvController.Unit," & EnvNo & "," & i & "]" & .unit(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.DefaultPulse," & EnvNo & "," & i & "]" & .DefaultPulse(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.Speed1," & EnvNo & "," & i & "]" & .Speed1(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.Speed2," & EnvNo & "," & i & "]" & .Speed2(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.Speed3," & EnvNo & "," & i & "]" & .Speed3(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.Speed4," & EnvNo & "," & i & "]" & .Speed4(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.RevDiv," & EnvNo & "," & i & "]" & .RevDiv(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.Resolution," & EnvNo & "," & i & "]" & .Resolution(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.LsLev," & EnvNo & "," & i & "]" & .LsLev(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.RevOrigin," & EnvNo & "," & i & "]" & .RevOrigin(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            ' The scalar fields from Hosei through Check_Str carry only the environment index, so
            ' each of them writes one line.
            str = "[EnvController.Hosei," & EnvNo & "]" & .Hosei(EnvNo)
            PrintLine(FileNumber, str)
            str = "[EnvController.AnsMode," & EnvNo & "]" & .AnsMode(EnvNo)
            PrintLine(FileNumber, str)
            str = "[EnvController.StopTimeOut," & EnvNo & "]" & .StopTimeOut(EnvNo)
            PrintLine(FileNumber, str)
            str = "[EnvController.CmdTimeOut," & EnvNo & "]" & .CmdTimeOut(EnvNo)
            PrintLine(FileNumber, str)
            ' String fields are appended without quotes or escaping. The text after the closing
            ' bracket is therefore the raw string value, and an empty string leaves nothing after
            ' "]".
            str = "[EnvController.Test_Str," & EnvNo & "]" & .Test_Str(EnvNo)
            PrintLine(FileNumber, str)
            str = "[EnvController.Check_Mode," & EnvNo & "]" & .Check_Mode(EnvNo)
            PrintLine(FileNumber, str)
            str = "[EnvController.Check_Str," & EnvNo & "]" & .Check_Str(EnvNo)
            PrintLine(FileNumber, str)
            For i = 1 To 4
                str = "[EnvController.Pitch," & EnvNo & "," & i & "]" & .Pitch(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.Dist," & EnvNo & "," & i & "]" & .Dist(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.Turn," & EnvNo & "," & i & "]" & .Turn(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.SetPos," & EnvNo & "," & i & "]" & .SetPos(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.Sync," & EnvNo & "," & i & "]" & .Sync(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            ' Trigger, IOsign and IOmode are written once per environment, between the per-axis
            ' motion settings above and the per-axis Exe settings below.
            str = "[EnvController.Trigger," & EnvNo & "]" & .Trigger(EnvNo)
            PrintLine(FileNumber, str)
            str = "[EnvController.IOsign," & EnvNo & "]" & .IOsign(EnvNo)
            PrintLine(FileNumber, str)
            str = "[EnvController.IOmode," & EnvNo & "]" & .IOmode(EnvNo)
            PrintLine(FileNumber, str)
            For i = 1 To 4
                str = "[EnvController.ExePoint," & EnvNo & "," & i & "]" & .ExePoint(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.ExeCurrent," & EnvNo & "," & i & "]" & .ExeCurrent(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.ExeTurn," & EnvNo & "," & i & "]" & .ExeTurn(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.ExeDir," & EnvNo & "," & i & "]" & .ExeDir(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            ' ExeBit is a single per-environment value placed among the per-axis Exe fields. The
            ' output order follows the code, not any grouping of the fields.
            str = "[EnvController.ExeBit," & EnvNo & "]" & .ExeBit(EnvNo)
            PrintLine(FileNumber, str)
            For i = 1 To 4
                str = "[EnvController.ExeIniPos," & EnvNo & "," & i & "]" & .ExeIniPos(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            For i = 1 To 4
                str = "[EnvController.ExeCPos," & EnvNo & "," & i & "]" & .ExeCPos(EnvNo, i)
                PrintLine(FileNumber, str)
            Next
            ' Hokan is the last line written for this environment.
            str = "[EnvController.Hokan," & EnvNo & "]" & .Hokan(EnvNo)
            PrintLine(FileNumber, str)
        End With
        ' This return comes before the err_ label, so on success the error branch is never
        ' entered.
        Return rtn

' The error handler is reached only through On Error GoTo. It reports failure without closing the
' file, so the caller is still responsible for closing it.
err_:
        Return False

    End Function

End Class
