Option Strict Off
Option Explicit On

''' <summary>
''' File > Page Setup: the header, footer and orientation the print routines read
''' (Preferences/PageHeader, PageFooter, PrintOrientation "1" portrait or "2" landscape, the default).
''' </summary>
Friend Class frmPageSetup
    Inherits System.Windows.Forms.Form

    Private Sub frmPageSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sVersion As String = Get_sVersion()

        writeLogItem("frmPageSetup_Load", False)
        ' Header and footer read as empty text when they have never been saved.
        txtHeader.Text = GetSetting(sVersion, "Preferences", "PageHeader", "")
        txtFooter.Text = GetSetting(sVersion, "Preferences", "PageFooter", "")
        ' A missing setting defaults to "2" and so selects landscape. Any other stored value, "1"
        ' or otherwise, selects portrait.
        If GetSetting(sVersion, "Preferences", "PrintOrientation", CStr(2)) = CStr(2) Then
            optLandscape.Checked = True
        Else
            optPortrait.Checked = True
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim sVersion As String = Get_sVersion()

        writeLogItem("frmPageSetup - OK", False)
        ' Header and footer are saved exactly as typed, and an empty box stores an empty string.
        SaveSetting(sVersion, "Preferences", "PageHeader", txtHeader.Text)
        SaveSetting(sVersion, "Preferences", "PageFooter", txtFooter.Text)
        ' Only the landscape button is tested, so any state in which it is not checked saves "1"
        ' (portrait).
        If optLandscape.Checked Then
            SaveSetting(sVersion, "Preferences", "PrintOrientation", CStr(2))
        Else
            SaveSetting(sVersion, "Preferences", "PrintOrientation", CStr(1))
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
