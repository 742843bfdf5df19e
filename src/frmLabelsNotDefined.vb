Option Strict Off
Option Explicit On
''' <summary>
''' Controls and layout are set in the designer partial; this half adds none.
''' </summary>
Friend Class frmLabelsNotDefined
    Inherits System.Windows.Forms.Form

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
End Class
