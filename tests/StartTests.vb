' Start-up, licence, language, version and close.
Imports SYMERA

Public Class StartTests
    <Fact> Public Sub LicenceCheckRefusesAndRegistrationRejectsPasswords()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Assert.False(CBool(CallOn(f, "Check_Protect")))
                   Assert.Contains("Cannot use the Protectkit.", MsgTexts)
                   Assert.False(CBool(CallOn(f, "Check_Protect_InStart")))
                   OnOpen(Of ProtectDialog)(Sub(d)
                                                For i As Integer = 1 To 3
                                                    d.PasswordText.Text = "secret" & i
                                                    d.CheckCommand.PerformClick()
                                                Next
                                            End Sub)
                   f.Mnu_Info_Regi.PerformClick()
                   Assert.False(ProtectDialogReturn)
                   Assert.Equal(3, MsgTexts.Where(Function(m) m = "The password is incorrect.").Count())
                   f.Close()
               End Sub)
    End Sub

    <Fact> Public Sub TrialReminderBlinksOnAndOff()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Dim seen As New List(Of Integer)
                   For i As Integer = 1 To 2
                       CallOn(f, "Timer2_Tick", f.Timer2, EventArgs.Empty)
                       seen.Add(f.Timer2.Interval)
                   Next
                   Assert.Equal(New Integer() {500, 1500}, seen.OrderBy(Function(x) x).ToArray())
                   f.Close()
               End Sub)
    End Sub

    <Fact> Public Sub StartShowsEnglishOrJapaneseCaptions()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   Assert.Equal("Add", f.CommandAdd.Text)
                   Assert.Equal("Device Registration", f._SSTab1_TabPage0.Text)
                   f.Close()
                   f = Start(True)
                   Assert.Equal("追加", f.CommandAdd.Text)
                   f.Close()
               End Sub)
    End Sub

    <Fact> Public Sub VersionShowsAboutAndEndAsksFirst()
        RunSta(Sub()
                   Dim f As MainForm = Start()
                   f.Mnu_Info_Ver.PerformClick()
                   Application.DoEvents()
                   Dim about As frmAbout = Application.OpenForms.OfType(Of frmAbout)().Single()
                   Assert.Equal("SYMERA", about.LabelTitle.Text)
                   Assert.Equal("Version 6.0.6", about.LabelVersion.Text)
                   Click(about.OKButton)
                   MsgAnswer = "Cancel"
                   f.Mnu_File_End.PerformClick()
                   Assert.False(f.IsDisposed)
                   MsgAnswer = "OK"
                   f.Mnu_File_End.PerformClick()
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub
End Class
