Partial Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form

    Public WithEvents _CmdXJOG_0 As System.Windows.Forms.Button
    Public WithEvents _CmdXJOG_1 As System.Windows.Forms.Button
    Public WithEvents _CmdXMove_0 As System.Windows.Forms.Button
    Public WithEvents _CmdStop_2 As System.Windows.Forms.Button
    Public WithEvents _CmdYJOG_0 As System.Windows.Forms.Button
    Public WithEvents _CmdYJOG_1 As System.Windows.Forms.Button
    Public WithEvents _CmdYMove_0 As System.Windows.Forms.Button
    Public WithEvents _CmdXJOG_2 As System.Windows.Forms.Button
    Public WithEvents _CmdXJOG_3 As System.Windows.Forms.Button
    Public WithEvents _CmdStop_0 As System.Windows.Forms.Button
    Public WithEvents _CmdStop_1 As System.Windows.Forms.Button
    Public WithEvents _CmdXMove_1 As System.Windows.Forms.Button
    Public WithEvents PctArea As System.Windows.Forms.PictureBox
    Public WithEvents CmdMem As System.Windows.Forms.Button
    Public WithEvents CmdMove As System.Windows.Forms.Button
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents _CmdZMove_1 As System.Windows.Forms.Button
    Public WithEvents _CmdZMove_0 As System.Windows.Forms.Button
    Public WithEvents _CmdZJOG_1 As System.Windows.Forms.Button
    Public WithEvents _CmdZStop_1 As System.Windows.Forms.Button
    Public WithEvents _CmdZStop_0 As System.Windows.Forms.Button
    Public WithEvents _CmdZJOG_0 As System.Windows.Forms.Button
    Public WithEvents PctAreaZ As System.Windows.Forms.PictureBox
    Public WithEvents CmdAreaZUp As System.Windows.Forms.Button
    Public WithEvents CmdAreaZDown As System.Windows.Forms.Button
    Public WithEvents LblCursor As System.Windows.Forms.Label
    Public WithEvents LblArea As System.Windows.Forms.Label
    Public WithEvents FrameAreaDisp As System.Windows.Forms.GroupBox
    Public WithEvents LabelErr As System.Windows.Forms.Label
    Public WithEvents FrameAxis As System.Windows.Forms.Panel
    Public WithEvents CmdROrg As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdReset As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdReturnOrg As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdStop As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdXJOG As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdXMove As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdYJOG As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdYMove As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdZJOG As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdZMove As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdZStop As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents FrameCtl As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents OptZoom As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents TextCurrentPos As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
