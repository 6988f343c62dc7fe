' Designer-side part of the axis control form: the constructor builds the controls via
' InitializeComponent, and Dispose frees the component container before the base form.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Only an explicit Dispose (Disposing True) releases the container; it may be Nothing if
		' no component needed one.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form is disposed on both paths.
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Mnu_Dsp_All As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Mnu_Dsp_Ax1 As System.Windows.Forms.ToolStripMenuItem
#End Region 
	
	Private d_ListNum As Short
	
	Private CtlNum As Short
	Private CommIF As Short
	Private CommNo As Short
	Private AxisCnt As Short
	Private CommObj As Object
	Private Mark_Type As Short
	''' <summary>
	''' A bound of 3 gives indices 0 through 3, four entries, as in the other arrays declared with
	''' (3).
	''' </summary>
	Private MovePulse(3) As Double
	Private JogDir(3) As Boolean
	Private Load_Flg As Boolean
	Private Acc_Flg As Boolean
	Private StepVal As Integer
	Private mFRValue(3) As Double
	
	
	'----------------------------------------
	'Description: 軸制御フォームオペレーション
	'
	Private DspTop As Short
	Private DspLeft As Short
	Private Dsp_Err As Boolean 'Display Error
	Private AxisControll(3) As AxisCtlClass

End Class
