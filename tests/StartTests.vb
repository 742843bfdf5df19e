Imports PT.My

Public Class StartTests

    ''' <summary>
    ''' The certificate check runs after settings are cleared, so no installation record can exist
    ''' when it is made.
    ''' </summary>
    <Fact>
    Public Sub LicenceGateRefusesWithoutAnInstallationRecord()
        OnUi(Sub()
                 ClearSettings()
                 ModPTC.gsVersion = ModPTC.gcPARENTINGTIME
                 Dim certStat As Integer
                 Dim d As Date
                 ' Registration status is worked out before chkInstallCert is called; certStat
                 ' must be passed ByRef, because its starting value 0 has to come back as -1.
                 ModPTC.DetermineRegistrationStatus()
                 Assert.False(ModPTC.chkInstallCert(certStat, d))
                 Assert.Equal(-1, certStat)
             End Sub)
    End Sub

    <Fact>
    Public Sub MainWindowOpensWithMenusAndToolbar()
        OnUi(Sub()
                 ' CloseAll sits in Finally, so a failed assertion does not leave the main window
                 ' open for later tests.
                 Dim frmMDI As MDIForm1 = OpenMain()
                 Try
                     Assert.True(frmMDI.Visible)
                     Assert.True(frmMDI.IsMdiContainer)
                     Assert.True(frmMDI.mnuNew.Enabled)
                     Assert.True(frmMDI.mnuOpen.Enabled)
                     For Each sKey As String In {"New", "Open", "Save", "SaveAs", "Print", "Page Setup", "Holidays"}
                         ' The key doubles as the assertion message, so a failure names the
                         ' button. Export is checked for visibility, not enablement.
                         Assert.True(frmMDI.Toolbar1.Buttons(sKey).Enabled, sKey)
                     Next
                     Assert.False(frmMDI.Toolbar1.Buttons("Export").Visible)
                 Finally
                     CloseAll()
                 End Try
             End Sub)
    End Sub

End Class
