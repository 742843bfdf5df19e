Option Strict Off
Option Explicit On
Imports System.Windows.Forms
' Stand-in for the child-support calculator that File > Export to CSC (mnuExport_Click,
' MDIForm1.vb) hands the family over to: the program saves a copy of the family file, names it in
' its setting Preferences\PTExport (section PT25) and brings this window to the front by its title.
' Each time the window is activated (gets the focus, as it does when it opens) it reads the
' mother's and father's shares (AVGPERCENTMOM, AVGPERCENTDAD) from the file named there and shows
' them; it writes what it shows to standard output too.
Module ChildSupportCalculator

    Private mForm As New Form With {.Text = "Kansas Child Support Calculator"}
    Private WithEvents mShares As New TextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}

    Sub Main()
        mForm.Controls.Add(mShares)
        Application.Run(mForm)
    End Sub

    ' Mono raises the form's Activated only through a window manager; the focus arrives either way.
    Private Sub mShares_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles mShares.GotFocus
        Dim sFile As String = Replace(GetSetting("PT25", "Preferences", "PTExport", ""), "\", "/")
        Dim sMom As String = "", sDad As String = ""
        If sFile <> "" AndAlso IO.File.Exists(sFile) Then
            For Each sLine As String In IO.File.ReadAllLines(sFile)
                Dim f() As String = sLine.Replace("""", "").Split(","c)
                If f(0) = "AVGPERCENTMOM" Then sMom = Trim(f(1))
                If f(0) = "AVGPERCENTDAD" Then sDad = Trim(f(1))
            Next
        End If
        mShares.Text = "Mother " & sMom & "%   Father " & sDad & "%"
        Console.WriteLine(mShares.Text)
    End Sub

End Module
