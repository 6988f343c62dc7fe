' 001_USBTEST: Form4's jobs against the simulated controller.
Imports USB_TEST
Imports sigma_usb32lib

Public Class USBTestTests
    Private Shared Function Start() As Form4
        Dim f As New Form4
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact> Public Sub StartConnectsAndOpensTheChannel()
        RunSta(Sub()
                   Dim f As Form4 = Start()
                   Dim usb As USBClass = Field(f, "_usb")
                   Assert.True(usb.IO_Open_State)
                   f.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub SettingsApplyOnlyOnOK()
        RunSta(Sub()
                   Dim f As Form4 = Start()
                   Dim usb As USBClass = Field(f, "_usb")
                   OnOpen(Of USB_Settings)(Sub(d)
                                               d.ID = "3" : d.TimeOut = 250 : d.Delimiter = vbLf
                                               d.OKButton.PerformClick()
                                           End Sub)
                   Click(f.Button3)
                   Assert.Equal(3S, usb.ID)
                   Assert.Equal(250, usb.TimeOut)
                   Assert.Equal(vbLf, usb.Delimiter)
                   OnOpen(Of USB_Settings)(Sub(d)
                                               d.ID = "5"
                                               d.CancelBtn.PerformClick()
                                           End Sub)
                   Click(f.Button3)
                   Assert.Equal(3S, usb.ID)
                   f.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub TerminalSendsToTheSimulatedController()
        RunSta(Sub()
                   Dim f As Form4 = Start()
                   Click(f.Button4)
                   Dim term As USB_TerminalForm = Application.OpenForms.OfType(Of USB_TerminalForm)().Single()
                   For Each cmd As String In {"H:W", "M:1+P500", "G", "Q:"}
                       term.TextCmd.Text = cmd
                       Click(term.CmdSend)
                   Next
                   Dim last As String = CStr(term.ListLog.Items(term.ListLog.Items.Count - 1))
                   Assert.StartsWith("< ", last)
                   Assert.Equal("500", Split(last.Substring(2), ",")(0).Trim())
                   Assert.EndsWith("K,K,R", last)
                   term.Dispose()
                   f.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub ExitClosesTheWindow()
        RunSta(Sub()
                   Dim f As Form4 = Start()
                   Click(f.Button2)
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub
End Class
