' Holds the main window's field declarations: designer-owned controls (tooltip, file dialogs,
' picture boxes, eight serial ports, a data grid and a password-protection component), a WinHelp
' import with its command constants, and form-level state such as list view selections, the
' feeding interval and position, and message and timer flags. Controls declared WithEvents let
' handlers in other parts of the class bind to their events. Option Strict Off permits late
' binding and implicit narrowing in this file.
Option Strict Off
Option Explicit On

Imports System.IO.Ports


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナー生成コード "

	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public CDlOpen As System.Windows.Forms.OpenFileDialog
	Public CDlSave As System.Windows.Forms.SaveFileDialog
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Friend WithEvents ShapeIO As System.Windows.Forms.PictureBox
	Friend WithEvents ShapeTrg As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The eight ports are separate WithEvents fields, so each can have its own event handlers,
    ''' such as DataReceived.
    ''' </summary>
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort2 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort3 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort4 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort5 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort6 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort7 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort8 As System.IO.Ports.SerialPort
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents PasswordProtect1 As Newtone.ProtectKit.Win.PasswordProtect
#End Region

	''' <summary>
	''' The WinHelpA alias binds the ANSI entry point, so the help file path is marshalled as an
	''' ANSI string, and the window handle is passed as a 32-bit Integer.
	''' </summary>
	Private Declare Function WinHelp Lib "user32" Alias "WinHelpA" (ByVal hWnd As Integer, ByVal lpHelpFile As String, ByVal wCommand As Integer, ByVal dwData As Integer) As Integer

	Const HELP_COMMAND As Integer = &H102
	Const HELP_CONTENTS As Integer = 3
	Const HELP_CONTEXT As Integer = &H1 ' ｺﾝﾃｷｽﾄのヘルプを表示
	Const HELP_CONTEXTPOPUP As Integer = &H8
	Const HELP_FORCEFILE As Integer = 9
	Const HELP_HELPONHELP As Integer = 4
	''' <summary>
	''' HELP_INDEX has the same value, 3, as HELP_CONTENTS, so WinHelp receives the same command
	''' from either constant.
	''' </summary>
	Const HELP_INDEX As Integer = &H3 'INDEXのヘルプを表示
	Const HELP_KEY As Integer = &H101
	Const HELP_MULTIKEY As Integer = &H201
	Const HELP_PARTIALKEY As Integer = &H105
	Const HELP_QUIT As Integer = 2
	Const HELP_SETCONTENTS As Integer = 5
	Const HELP_SETINDEX As Integer = 5
	Const HELP_SETWINPOS As Integer = &H203

	Dim HeadX As System.Windows.Forms.ColumnHeader
	
	Dim ListX As System.Windows.Forms.ListViewItem
	
	Dim ImgX As System.Drawing.Image
    ''' <summary>
    ''' Short limits the stored selection index to -32768 through 32767.
    ''' </summary>
    Dim SelItem As Short
	
	Dim ClmxU As System.Windows.Forms.ColumnHeader

	Dim ListU As System.Windows.Forms.ListViewItem

	Dim ImgZ As System.Drawing.Image
    Dim SelItem2 As Short


    Dim Sv_Interval As Short '給電動作間隔
    Dim Sv_ExePosition As Short '給電実行位置
    Dim Manual_Mes_Flg As Boolean '手動測定フラグ
    Dim Msg_Flg As Boolean
    Dim MsgProgramTabClick As Boolean 'プログラムタブをクリックしたときのメッセージフラグ
    Dim MsgExcelTabClick As Boolean 'ｴｸｾﾙタブをクリックしたときのメッセージフラグ

	Dim FileDialogFlg As Boolean '読込項目のチェックフラグ

	Dim Tim_Protect As Boolean 'タイマーのプロテクト

	Dim DispFrameProgInfoFlg As Boolean ' フレームプログラム情報表示

	Dim _tabPageManager As TabPageManager	'タブページマネージャー用

    'リスト項目
    Private listViewItemSorter As ListViewItemComparer


End Class
