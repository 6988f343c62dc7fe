' Writes one device's settings to a text file, one setting per line, each in the form
' "[Group.Field,index]value". WriteDeviceFile opens the file and writes a program header and the
' device list entry. It then adds one section chosen by the device's kind and one chosen by its
' interface, passing the same open file number to a writer function for each. WriteEnvKeisoku and
' WriteEnvSeigyo are two of these writers; each prints every field of its settings group for one
' index and returns False if a runtime error occurs. A False return from any writer sends
' WriteDeviceFile to one handler, which shows a message and closes the file.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports LangInt

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

    '****************************************************
    '***In : FileNumber:ファイルナンバー
    '               EnvNo:環境No 1...a(モーター軸&エンコーダー軸用)
    '               FileNumber:オーブンファイルナンバー
    '***機能: 外部環境測定条件ファイル書込　(Iniファイル形式仕様 )
    '***Out: 測定条件ファイルへの書込
    '
    '****************************************************
    Function WriteEnvKeisoku(ByRef FileNumber As Short, ByRef EnvNo As Short) As Boolean

        ' Any runtime error in the block below, such as EnvNo outside the array bounds or a failed
        ' write, jumps to the label and the function returns False; lines already printed stay in
        ' the file.
        On Error GoTo WriteEnvKeisokuError
        Dim outStr As String

        ' Success is assumed up front; only the error label sets False.
        WriteEnvKeisoku = True

        With EnvKeisoku
            'CMD_KeisokuSub Enable = yes or no
            outStr = "[EnvKeisoku.Enable," & EnvNo & "]" & .Enable(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Wrt_Str," & EnvNo & "]" & .Wrt_Str(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Red_Str," & EnvNo & "]" & .Red_Str(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Data_Div," & EnvNo & "]" & .Data_Div(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Edit_Enable," & EnvNo & "]" & .Edit_Enable(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Edit_Start," & EnvNo & "]" & .Edit_Start(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Edit_Length," & EnvNo & "]" & .Edit_Length(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Retry_Num," & EnvNo & "]" & .Retry_Num(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Retry_Interval," & EnvNo & "]" & .Retry_Interval(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Dummy_Num," & EnvNo & "]" & .Dummy_Num(EnvNo)
            PrintLine(FileNumber, outStr)


            outStr = "[EnvKeisoku.Test_Str," & EnvNo & "]" & .Test_Str(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Check_Mode," & EnvNo & "]" & .Check_Mode(EnvNo)

            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Check_Str," & EnvNo & "]" & .Check_Str(EnvNo)

            PrintLine(FileNumber, outStr)


            outStr = "[EnvKeisoku.Sep_Str," & EnvNo & "]" & .Sep_Str(EnvNo)

            PrintLine(FileNumber, outStr)

            outStr = "[EnvKeisoku.Read_Wait," & EnvNo & "]" & .Read_Wait(EnvNo)
            PrintLine(FileNumber, outStr)
        End With
        ' Without this exit, a successful run would fall through into the error label and return
        ' False.
        Exit Function

WriteEnvKeisokuError:

        'エラー処理

        WriteEnvKeisoku = False
    End Function
    '****************************************************
    '***In : FileNumber:ファイルナンバー
    '               EnvNo:環境No 1...a(モーター軸&エンコーダー軸用)
    '               FileNumber:オーブンファイルナンバー
    '***機能: 外部環境制御条件ファイル書込　(Iniファイル形式仕様 )
    '***Out: 制御条件ファイルへの書込
    '
    '****************************************************
    Function WriteEnvSeigyo(ByRef FileNumber As Short, ByRef EnvNo As Short) As Boolean

        ' The error handling matches WriteEnvKeisoku: a runtime error returns False and leaves
        ' earlier lines in the file.
        On Error GoTo WriteEnvSeigyoError
        Dim outStr As String

        WriteEnvSeigyo = True

        ' Only seven fields of this group are written, against fifteen for EnvKeisoku, but the key
        ' format is the same.
        With EnvSeigyo

            'CMD_KeisokuSub Enable = yes or no
            outStr = "[EnvSeigyo.Enable," & EnvNo & "]" & .Enable(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvSeigyo.Wrt_Str," & EnvNo & "]" & .Wrt_Str(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvSeigyo.Red_Str," & EnvNo & "]" & .Red_Str(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvSeigyo.Wait_Time," & EnvNo & "]" & .Wait_Time(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvSeigyo.Test_Str," & EnvNo & "]" & .Test_Str(EnvNo)
            PrintLine(FileNumber, outStr)

            outStr = "[EnvSeigyo.Check_Mode," & EnvNo & "]" & .Check_Mode(EnvNo)

            PrintLine(FileNumber, outStr)

            outStr = "[EnvSeigyo.Check_Str," & EnvNo & "]" & .Check_Str(EnvNo)

            PrintLine(FileNumber, outStr)


        End With
        ' Keeps the success path out of the label that sets False.
        Exit Function

WriteEnvSeigyoError:

        'エラー処理

        WriteEnvSeigyo = False
    End Function

    '****************************************************
    '***In : filename:ファイル名
    '               DevNo:デバイスNo
    '***機能: 装置ファイル保存
    '***Out:装置ファイルへの書込
    '
    '****************************************************
    Sub WriteDeviceFile(ByRef filename As String, ByRef DevNo As Short)
        On Error GoTo WriteDeviceFileError
        Dim FileNumberW As Short
        Dim outStr As String

        ' FreeFile gives an unused file number; every writer below prints to this same number, so
        ' the sections land in the file in the order they are called.
        FileNumberW = FreeFile()

        ' Output mode creates the file, or empties it if it already exists.
        FileOpen(FileNumberW, filename, OpenMode.Output)


        outStr = "[Program]" & My.Application.Info.Title & "(Ver." & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & ")"

        PrintLine(FileNumberW, outStr)
        PrintLine(FileNumberW, "")

        outStr = "[DeviceList]"

        PrintLine(FileNumberW, outStr)


        ' Each writer returns False instead of raising an error, so its result has to be checked
        ' here to reach the handler.
        If WriteDeviceList(FileNumberW, DevNo) = False Then GoTo WriteDeviceFileError


        ' Dev_kind chooses which settings section to write, and Dev_Env(DevNo) is the index into
        ' that group's arrays; a kind other than 1, 2 or 3 writes no section.
        Select Case DeviceList.Dev_kind(DevNo)
            Case 1
                PrintLine(FileNumberW, "")
                outStr = "[EnvController]"
                PrintLine(FileNumberW, outStr)
                ' Kind 1 writes two sections, EnvController and GraphicAxisCtl, using the same
                ' environment index.
                If WriteEnvController(FileNumberW, DeviceList.Dev_Env(DevNo)) = False Then GoTo WriteDeviceFileError

                PrintLine(FileNumberW, "")
                outStr = "[GraphicAxisCtl]"
                PrintLine(FileNumberW, outStr)

                If WriteGraphicAxisCtl(FileNumberW, DeviceList.Dev_Env(DevNo)) = False Then GoTo WriteDeviceFileError
            Case 2
                PrintLine(FileNumberW, "")
                outStr = "[EnvKeisoku]"
                PrintLine(FileNumberW, outStr)
                If WriteEnvKeisoku(FileNumberW, DeviceList.Dev_Env(DevNo)) = False Then GoTo WriteDeviceFileError

            Case 3
                PrintLine(FileNumberW, "")
                outStr = "[EnvSeigyo]"
                PrintLine(FileNumberW, outStr)
                If WriteEnvSeigyo(FileNumberW, DeviceList.Dev_Env(DevNo)) = False Then GoTo WriteDeviceFileError


        End Select

        ' Dev_IF chooses the interface section, indexed by Dev_No(DevNo) instead of Dev_Env; any
        ' other value writes no interface section.
        Select Case DeviceList.Dev_IF(DevNo)
            Case 1
                PrintLine(FileNumberW, "")
                outStr = "[RS232C]"
                PrintLine(FileNumberW, outStr)
                If WriteRS232CPara(FileNumberW, DeviceList.Dev_No(DevNo)) = False Then GoTo WriteDeviceFileError
            Case 2
                PrintLine(FileNumberW, "")
                outStr = "[GPIB]"
                PrintLine(FileNumberW, outStr)
                If WriteGPIBPara(FileNumberW, DeviceList.Dev_No(DevNo)) = False Then GoTo WriteDeviceFileError
            Case 3
                PrintLine(FileNumberW, "")
                outStr = "[USB]"
                PrintLine(FileNumberW, outStr)
                If WriteUSBPara(FileNumberW, DeviceList.Dev_No(DevNo)) = False Then GoTo WriteDeviceFileError
        End Select

        ' The file is only closed once every section has been written without error.
        FileClose(FileNumberW)
        Exit Sub

WriteDeviceFileError:
        ' Langage = True selects the Japanese message, and False the English one; both show
        ' Err.Number and Err.Description.
        If Langage = True Then
            MsgBox("装置ファイルの保存でエラーが発生しました。" & vbCrLf & vbCrLf & "(WriteDeviceFile " & Err.Number & " " & Err.Description & ")", vbCritical, My.Application.Info.Title)

        Else
            MsgBox("The error occurred in saving a device file." & vbCrLf & vbCrLf & "(WriteDeviceFile " & Err.Number & " " & Err.Description & ")", vbCritical, My.Application.Info.Title)

        End If
        ' The file is also closed on the error path, so whatever was written before the failure
        ' stays in the file.
        FileClose(FileNumberW)
    End Sub

End Class
