' Holds the designer-generated half of a Windows Forms form whose controls cover file load and
' save, eight zoom options, pan buttons, three per-axis control groups, a speed list,
' jog/move/stop buttons and a grid. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form. The
' private fields at the end hold state shared by the form's code. Option Strict Off permits
' late-bound calls, such as on CommObj, which is declared As Object.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports SYMERA.Public_Renamed
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class GraphicAxisCtlForm
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	''' <summary>
	''' InitializeComponent must run before any control field is used, because until then every
	''' control field is Nothing.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only on an explicit Dispose call, so the finalizer path leaves managed
		' components untouched.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form is disposed on both the explicit and the finalizer path.
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuFileLoad As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents CmdExit As System.Windows.Forms.Button
	Public CDlFileOpen As System.Windows.Forms.OpenFileDialog
	Public CDlFileSave As System.Windows.Forms.SaveFileDialog
	''' <summary>
	''' The eight zoom radio buttons are numbered 0 to 7 in their names, and only one of them can be
	''' checked inside the same container.
	''' </summary>
	Public WithEvents _OptZoom_0 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_2 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_3 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_4 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_5 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_6 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_7 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CmdAreaCenter As System.Windows.Forms.Button
	Public WithEvents CmdAreaLeft As System.Windows.Forms.Button
	Public WithEvents CmdAreaRight As System.Windows.Forms.Button
	Public WithEvents CmdAreaDown As System.Windows.Forms.Button
	Public WithEvents CmdAreaUp As System.Windows.Forms.Button
	''' <summary>
	''' The controls with suffixes 0, 1 and 2 form three parallel per-axis groups, each with a
	''' position box and reset, ROrg and ReturnOrg buttons.
	''' </summary>
	Public WithEvents _TextCurrentPos_2 As System.Windows.Forms.TextBox
	Public WithEvents _CmdReset_2 As System.Windows.Forms.Button
	Public WithEvents _CmdROrg_2 As System.Windows.Forms.Button
	Public WithEvents _CmdReturnOrg_2 As System.Windows.Forms.Button
	Public WithEvents _FrameCtl_2 As System.Windows.Forms.GroupBox
	Public WithEvents CmbSpeed As System.Windows.Forms.ComboBox
	Public WithEvents _CmdReturnOrg_1 As System.Windows.Forms.Button
	Public WithEvents _CmdROrg_1 As System.Windows.Forms.Button
	Public WithEvents _CmdReset_1 As System.Windows.Forms.Button
	Public WithEvents _TextCurrentPos_1 As System.Windows.Forms.TextBox
	Public WithEvents _FrameCtl_1 As System.Windows.Forms.GroupBox
	Public WithEvents _TextCurrentPos_0 As System.Windows.Forms.TextBox
	Public WithEvents _CmdReset_0 As System.Windows.Forms.Button
	Public WithEvents _CmdROrg_0 As System.Windows.Forms.Button
	Public WithEvents _CmdReturnOrg_0 As System.Windows.Forms.Button
	Public WithEvents _FrameCtl_0 As System.Windows.Forms.GroupBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _CmdYJOG_2 As System.Windows.Forms.Button
	Public WithEvents _CmdYJOG_3 As System.Windows.Forms.Button
	Public WithEvents _CmdYMove_1 As System.Windows.Forms.Button
	Public WithEvents _CmdStop_3 As System.Windows.Forms.Button
	Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
#End Region

	Private d_ListNum As Short
	Private CtlNum As Short '制御するテーブル 1-4
	Private CommIF As Short
	Private CommNo As Short
	Private AxisCnt As Short
	Private CommObj As Object
	Private Mark_Type As Short
	''' <summary>
	''' In Visual Basic the bound 3 gives four elements, indices 0 to 3, so MovePulse and mFRValue
	''' each hold four values.
	''' </summary>
	Private MovePulse(3) As Double
	Private Acc_Flg As Boolean
	Private StepVal As Integer
	Private mFRValue(3) As Double
	Private Dsp_Err As Boolean
	''' <summary>
	''' AxisControll also has four slots, indices 0 to 3, and AllAxisControll is a separate fifth
	''' instance.
	''' </summary>
	Private AxisControll(3) As AxisCtlClass
	Private AllAxisControll As AxisCtlClass
	''' <summary>
	''' FormLoadFlg is True from construction until code sets it otherwise.
	''' </summary>
	Private FormLoadFlg As Boolean = True
	Private X_forPctAreaZ As Single
	Private OMEC_AllGrp As Short
	Private G_PctArea As Graphics
	Private G_PctAreaZ As Graphics

End Class
