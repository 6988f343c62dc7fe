Partial Class AxisCtlForm
    Inherits System.Windows.Forms.Form

    Public WithEvents ResetButton As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents ReturnOriginButton As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents StopButton As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents TextAxisName As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents TextCurrentPos As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents TextCurrentVolt As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents TextPulse As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents TextSpeed As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents TextStep As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents ZeroButton As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents mFFButton As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents mRRButton As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents pFFButton As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents pRRButton As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
End Class
