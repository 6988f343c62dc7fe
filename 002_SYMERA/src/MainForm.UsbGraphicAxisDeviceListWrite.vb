' Writes groups of settings as text lines to a file the caller has already opened, one value per
' line in the form "[Name,index]value". Each function handles one group: the USB link settings for
' one channel, the graphic axis settings for one environment, or one device list entry. Each
' returns True when every line is written. It returns False if any error occurs, and lines printed
' before the error stay in the file.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports LANG
Imports System.Threading
Imports System.io.ports
Imports System.Windows.Forms

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' The result is set to True before writing, so only the error handler turns it to False.
	''' </summary>
	Public Function WriteUSBPara(ByRef FileNumber As Short, ByRef CommNo As Short) As Boolean
		On Error GoTo ErrSTOP

		Dim strWork As String
		Dim Header As String
		WriteUSBPara = True

		With StdCommModule.USBobj(CommNo)
			' For example, CommNo 1 gives the header "[USBobj,1,", so the ID line reads
			' "[USBobj,1,ID]" followed by the ID value.
			Header = "[USBobj," & CommNo & ","

			strWork = Header & "ID]" & .ID
            PrintLine(FileNumber, strWork)
			strWork = Header & "TimeOut]" & .TimeOut
            PrintLine(FileNumber, strWork)
			' CR, LF and CRLF delimiters are saved by name because the raw control characters
			' would split the line in a line-based file. Any other delimiter is written as it is.
			Select Case .Delimiter
				Case vbCrLf
					strWork = Header & "Delimiter]CRLF"
				Case vbCr
					strWork = Header & "Delimiter]CR"
				Case Chr(&HA%)
					strWork = Header & "Delimiter]LF"
				Case Else
					strWork = Header & "Delimiter]" & .Delimiter
			End Select
            PrintLine(FileNumber, strWork)

		End With

		Exit Function

ErrSTOP:
		WriteUSBPara = False

	End Function

	''' <summary>
	''' Axis, Area and Dir each hold three entries, indexed 0 to 2, and the index is part of each
	''' key.
	''' </summary>
	Public Function WriteGraphicAxisCtl(ByRef FileNumber As Short, ByRef EnvNo As Short) As Boolean

		Dim strWork As String
		Dim i As Short
		WriteGraphicAxisCtl = True

		On Error GoTo ErrSTOP

		With StdModule.GraphicAxisCtl

			strWork = "[GraphicAxisCtl.Enable," & EnvNo & "]" & .Enable(EnvNo)
            PrintLine(FileNumber, strWork)
			strWork = "[GraphicAxisCtl.AxisCtlType," & EnvNo & "]" & .AxisCtlType(EnvNo)
            PrintLine(FileNumber, strWork)
			' For example, EnvNo 2 and i 1 give "[GraphicAxisCtl.Axis,2,1]" followed by the value.
			For i = 0 To 2
				strWork = "[GraphicAxisCtl.Axis," & EnvNo & "," & i & "]" & .Axis(EnvNo, i)
                PrintLine(FileNumber, strWork)
			Next 
			For i = 0 To 2
				strWork = "[GraphicAxisCtl.Area," & EnvNo & "," & i & "]" & .Area(EnvNo, i)
                PrintLine(FileNumber, strWork)
			Next 
			strWork = "[GraphicAxisCtl.Grid," & EnvNo & "]" & .Grid(EnvNo)
            PrintLine(FileNumber, strWork)
			For i = 0 To 2
				' The key is written as "Dir" although the value comes from AxisDir, so code that
				' reads this file must look for "Dir".
				strWork = "[GraphicAxisCtl.Dir," & EnvNo & "," & i & "]" & .AxisDir(EnvNo, i)
                PrintLine(FileNumber, strWork)
			Next 
			strWork = "[GraphicAxisCtl.GridInterval," & EnvNo & "]" & .GridInterval(EnvNo)
            PrintLine(FileNumber, strWork)
			strWork = "[GraphicAxisCtl.Snap," & EnvNo & "]" & .Snap(EnvNo)
            PrintLine(FileNumber, strWork)
			strWork = "[GraphicAxisCtl.MemoryNum," & EnvNo & "]" & .MemoryNum(EnvNo)
            PrintLine(FileNumber, strWork)
			strWork = "[GraphicAxisCtl.GridColor," & EnvNo & "]" & .GridColor(EnvNo)
            PrintLine(FileNumber, strWork)
			strWork = "[GraphicAxisCtl.GridJikuColor," & EnvNo & "]" & .GridJikuColor(EnvNo)
            PrintLine(FileNumber, strWork)
			strWork = "[GraphicAxisCtl.AreaBackColor," & EnvNo & "]" & .AreaBackColor(EnvNo)
            PrintLine(FileNumber, strWork)
        End With

		Exit Function

ErrSTOP:
		WriteGraphicAxisCtl = False

	End Function

	''' <summary>
	''' Writes the eight fields of device DevNo in a fixed order, one key per field.
	''' </summary>
	Private Function WriteDeviceList(ByRef FileNumber As Short, ByRef DevNo As Short) As Boolean

		Dim strWork As String
		WriteDeviceList = True

		On Error GoTo ErrSTOP

		With StdModule.DeviceList
			strWork = "[DeviceList.Enable," & DevNo & "]" & .Enable(DevNo)
            PrintLine(FileNumber, strWork)
			strWork = "[DeviceList.Dev_kind," & DevNo & "]" & .Dev_kind(DevNo)
            PrintLine(FileNumber, strWork)
			strWork = "[DeviceList.Dev_Mark," & DevNo & "]" & .Dev_Mark(DevNo)
            PrintLine(FileNumber, strWork)
			strWork = "[DeviceList.Dev_Name," & DevNo & "]" & .Dev_Name(DevNo)
            PrintLine(FileNumber, strWork)
			strWork = "[DeviceList.Dev_IF," & DevNo & "]" & .Dev_IF(DevNo)
            PrintLine(FileNumber, strWork)
			strWork = "[DeviceList.Dev_No," & DevNo & "]" & .Dev_No(DevNo)
            PrintLine(FileNumber, strWork)
			strWork = "[DeviceList.Dev_State," & DevNo & "]" & .Dev_State(DevNo)
            PrintLine(FileNumber, strWork)
			strWork = "[DeviceList.Dev_Env," & DevNo & "]" & .Dev_Env(DevNo)
            PrintLine(FileNumber, strWork)
        End With

		Exit Function

ErrSTOP:
		WriteDeviceList = False

	End Function
End Class
