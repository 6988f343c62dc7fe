' Command-line switches: MainForm_Load reads them from the process's command line before
' the licence check, so the test starts this assembly again with the switches; its Main runs
' MainForm_Load (the check refuses and the form closes) and prints what the switches set.
Imports SYMERA

Public Class SwitchTests
    Public Shared Sub Main()
        Dim f As MainForm = Global.SYMERA.My.MyProject.Forms.MainForm
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each m As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                    If m.GetType().Name = "MessageBoxForm" Then m.Controls.OfType(Of Button)().First().PerformClick()
                                Next
                            End Sub
        tm.Start()
        CallOn(f, "MainForm_Load", f, EventArgs.Empty)
        Console.WriteLine(Langage & " " & WAIT_USB_STOPLISTEN & " " & AutoRunFlg)
    End Sub

    Private Shared Function Run(ByVal Args As String) As String
        Dim p As New Process
        p.StartInfo = New ProcessStartInfo("mono", """" & GetType(SwitchTests).Assembly.Location & """ " & Args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        p.Start()
        Dim o As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return o.Trim()
    End Function

    <Fact> Public Sub SwitchesSetLanguageUsbWaitAndAutoRun()
        Assert.Equal("False 10 False", Run(""))
        Assert.Equal("True 35 True", Run("/jp /STOPUSB35 /M"))
        Assert.Equal("False 10 False", Run("/STOPUSB5 /USB7"))
    End Sub
End Class
