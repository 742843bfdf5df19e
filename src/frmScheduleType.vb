' Form that stores the user's choice among three option buttons in gbScheduleType as 1 to 3, sets
' gbCANCEL, then closes itself.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmScheduleType
	Inherits System.Windows.Forms.Form
	
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim Index As Short = Command1.GetIndex(eventSender)
        Select Case Index
            Case 0
                With Option2
                    ' Select Case True takes the first checked option; if none is checked,
                    ' gbScheduleType keeps its earlier value.
                    Select Case True
                        Case .Item(0).Checked
                            gbScheduleType = 1
                        Case .Item(1).Checked
                            gbScheduleType = 2
                        Case .Item(2).Checked
                            gbScheduleType = 3
                    End Select
                End With
                gbCANCEL = False
            ' Any button other than index 0 cancels and leaves gbScheduleType unchanged.
            Case Else
                gbCANCEL = True
        End Select
        Me.Close()
    End Sub
End Class
