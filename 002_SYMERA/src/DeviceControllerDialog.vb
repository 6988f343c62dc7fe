' Declares the controls and the working state of a settings dialog for several families of motion
' controllers. The designer region creates the form's tool tip, combo boxes, text boxes, group
' boxes, buttons and one DataGridView for each controller family. The rest of the class holds the
' values the dialog edits. Per-axis settings sit in parallel arrays indexed by axis number. Five
' indexed properties all read and write the one d_Connect array, so a flag set through any of them
' is seen through every other.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' InitializeComponent must run before any control field is touched; until it runs, every
	''' WithEvents field below is Nothing.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only on an explicit Dispose call; from a finalizer, managed components
		' must not be touched, so they are skipped.
		If Disposing Then
			' components stays Nothing when no designer component needed a container, hence the
			' guard.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs in both cases so the form's window handle and controls are released.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Controls come in pairs by suffix, a combo box and a text box per controller family, matching
	''' the FGrid field of the same suffix declared further down.
	''' </summary>
	Public WithEvents CmbInputPKA As System.Windows.Forms.ComboBox
	Public WithEvents TxtInputPKA As System.Windows.Forms.TextBox
	Public WithEvents CmbHokan As System.Windows.Forms.ComboBox
	Public WithEvents FrameHokan As System.Windows.Forms.GroupBox
	Public WithEvents CmdGraphicSet As System.Windows.Forms.Button
	''' <summary>
	''' These two buttons are the individual members that the OptAxisCtlType array addresses by
	''' index.
	''' </summary>
	Public WithEvents _OptAxisCtlType_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OptAxisCtlType_0 As System.Windows.Forms.RadioButton
	Public WithEvents FrameGraphic As System.Windows.Forms.GroupBox
	Public WithEvents TxtInputOMEC As System.Windows.Forms.TextBox
	Public WithEvents CmbInputOMEC As System.Windows.Forms.ComboBox
	Public WithEvents TextInterval As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents FrameInterval As System.Windows.Forms.GroupBox
	Public WithEvents TxtMSHosei As System.Windows.Forms.TextBox
	Public WithEvents FrameMSHosei As System.Windows.Forms.GroupBox
	Public WithEvents CmbIOMode As System.Windows.Forms.ComboBox
	Public WithEvents FrameIOMode As System.Windows.Forms.GroupBox
	Public WithEvents CmbIOSign As System.Windows.Forms.ComboBox
	Public WithEvents FrameIOSign As System.Windows.Forms.GroupBox
	Public WithEvents CmbTrigger As System.Windows.Forms.ComboBox
	Public WithEvents FrameTrigger As System.Windows.Forms.GroupBox
	Public WithEvents TxtInputMS As System.Windows.Forms.TextBox
	Public WithEvents CmbInputMS As System.Windows.Forms.ComboBox
	Public WithEvents CmbInput2XX As System.Windows.Forms.ComboBox
	Public WithEvents TxtInput2XX As System.Windows.Forms.TextBox
	Public WithEvents TxtInput102 As System.Windows.Forms.TextBox
	Public WithEvents CmbInput102 As System.Windows.Forms.ComboBox
	Public WithEvents CmbInputCSG As System.Windows.Forms.ComboBox
	Public WithEvents TxtInputCSG As System.Windows.Forms.TextBox
	Public WithEvents TxtInputMINI As System.Windows.Forms.TextBox
	Public WithEvents CmbInputMINI As System.Windows.Forms.ComboBox
	Public WithEvents TextCmdTimeOut As System.Windows.Forms.TextBox
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents CmbAnsMode As System.Windows.Forms.ComboBox
	Public WithEvents FrameAnsMode As System.Windows.Forms.GroupBox
	Public WithEvents TextStopTimeOut As System.Windows.Forms.TextBox
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	''' <summary>
	''' A field named CancelButton would shadow the Form.CancelButton property, so this one carries
	''' another name.
	''' </summary>
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	''' <summary>
	''' The VB6 compatibility LabelArray and RadioButtonArray let one handler serve several controls
	''' and tell them apart by index, as VB6 control arrays did.
	''' </summary>
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents OptAxisCtlType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	' ADD: 2012/10/26 >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
	Public WithEvents FGridMINI As System.Windows.Forms.DataGridView
	''' <summary>
	''' One grid per family: MINI, CSG, 102, 2XX, MS, OMEC and PKA.
	''' </summary>
	Public WithEvents FGridCSG As System.Windows.Forms.DataGridView
	Public WithEvents FGrid102 As System.Windows.Forms.DataGridView
	Public WithEvents FGrid2XX As System.Windows.Forms.DataGridView
	Public WithEvents FGridMS As System.Windows.Forms.DataGridView
	Public WithEvents FGridOMEC As System.Windows.Forms.DataGridView
	Public WithEvents FGridPKA As System.Windows.Forms.DataGridView
	' <<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
#End Region

    '------------------------------------------------------------------------------------
    '   モジュール内定数宣言
    '------------------------------------------------------------------------------------
    Const AXIS_MAX As Short = 4

    ''' <summary>
    ''' Codes 1 to 9 name grid layouts. 5P (6) and PAT (7) have no FGrid field among the controls
    ''' declared here.
    ''' </summary>
    Const GRID_MINI As Short = 1
    Const GRID_CSG As Short = 2
    Const GRID_102 As Short = 3
    Const GRID_2XX As Short = 4
    Const GRID_MS As Short = 5
    Const GRID_5P As Short = 6
    Const GRID_PAT As Short = 7
    Const GRID_OMEC As Short = 8
    Const GRID_PKA As Short = 9

    ''' <summary>
    ''' Color is a structure, so these hold Color.Empty until code assigns them.
    ''' </summary>
    Dim SOUSA_COL As System.Drawing.Color
    Dim KOYUU_COL As System.Drawing.Color

    ' add 2013/12/05 >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
    Dim KEISOKU_COL As System.Drawing.Color
    ' mod <<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<

    Dim d_Connect(4) As Boolean

    ''' <summary>
    ''' The axis is used: another name for Connect, as SetInputCSG, 102, 2XX, MS and PAT write it.
    ''' </summary>
    Public Property Enable(ByVal Axis As Short) As Boolean
        Get
            ' Axis must lie between 0 and 4 because d_Connect(4) has five elements; any other
            ' value raises IndexOutOfRangeException, and none of the five properties checks it
            ' first.
            Enable = d_Connect(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_Connect(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' The axis is used: another name for Connect, as SetInputOMEC and SetInputPKA use it.
    ''' </summary>
    Public Property UseAxis(ByVal Axis As Short) As Boolean
        Get
            UseAxis = d_Connect(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_Connect(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' The axis is used: another name for Connect, as SetInputMINI writes it.
    ''' </summary>
    Public Property Used(ByVal Axis As Short) As Boolean
        Get
            Used = d_Connect(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_Connect(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' The axis is used: another name for Connect, as DispFGrid2XX, MS, OMEC and PKA read it.
    ''' </summary>
    Public Property Exist(ByVal Axis As Short) As Boolean
        Get
            Exist = d_Connect(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_Connect(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' The axis is used: another name for Connect, as DispFGridMINI, CSG and 102 read it.
    ''' </summary>
    Public Property Use(ByVal Axis As Short) As Boolean
        Get
            Use = d_Connect(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_Connect(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' Each array has upper bound 4, equal to AXIS_MAX, so index 0 through 4 is valid and each
    ''' array has five slots. For example, d_MinSpeed(2) and d_MaxSpeed(2) belong to the same axis.
    ''' </summary>
    Dim d_AxisName(4) As String
    Dim d_MinSpeed(4) As Integer
    Dim d_MaxSpeed(4) As Integer
    Dim d_RateSpeed(4) As Integer
    Dim d_Range(4) As Short
    Dim d_PulseRate(4) As Double
    Dim d_Unit(4) As String

    ''' <summary>
    ''' The four speed entries are kept as strings, not numbers, so text reaches them without
    ''' conversion.
    ''' </summary>
    Dim d_Speed1(4) As String
    Dim d_Speed2(4) As String
    Dim d_Speed3(4) As String
    Dim d_Speed4(4) As String

    ''' <summary>
    ''' Like the arrays above, these are indexed by the same axis number and default to 0, False or
    ''' 0.0 until assigned.
    ''' </summary>
    Dim d_RevDiv(4) As Short
    Dim d_Resolution(4) As Single
    Dim d_LsLev(4) As Boolean
    Dim d_RevOrigin(4) As Boolean
    Dim d_Pitch(4) As Double
    Dim d_Dist(4) As Double
    Dim d_Turn(4) As Short
    Dim d_SetPos(4) As Boolean
    Dim d_Sync(4) As Boolean

    ''' <summary>
    ''' From here on each field is a single value for the whole controller, not one per axis.
    ''' </summary>
    Dim d_Trigger As Boolean
    Dim d_IOsign As Short
    Dim d_IOmode As Boolean
    Dim d_StopTimeOut As Short
    Dim d_CmdTimeOut As Short
    Dim d_AnsMode As Boolean
    Dim d_MSHosei As Double
    Dim d_Hokan As Boolean
    Dim d_MarkType As Short
    Dim d_Answer As Boolean
    Dim d_GridType As Short
    Dim d_NowCmbAnsMode As Short
    ''' <summary>
    ''' d_MaxVal and d_MinVal are Double and start at 0, so both bounds are equal until set.
    ''' </summary>
    Dim d_MaxVal As Double
    Dim d_MinVal As Double

    ''' <summary>
    ''' The flag and the interval value are separate fields, so d_Interval keeps its number while
    ''' d_Interval_Enable is False.
    ''' </summary>
    Dim d_Interval_Enable As Boolean
    Dim d_Interval As Short

    ''' <summary>
    ''' d_EnvNum is a Short and starts at 0 until assigned.
    ''' </summary>
    Dim d_EnvNum As Short
    ' ----- ADD END 2007/02/01 -----------

End Class
