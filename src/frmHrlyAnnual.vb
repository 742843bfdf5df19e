' Declares part of a partial Windows Forms class: its designer-held controls and components, plus
' six private Short constants. The WithEvents fields let Handles clauses in any part of the class
' attach handlers to those controls' events.
Option Strict Off
Option Explicit On

Imports System.Math
Imports Microsoft.VisualBasic.Compatibility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmHrlyAnnual
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ActiveResizerDotNet1 As ActiveResizerDotNet.ActiveResizerDotNet
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents HelpProvider1 As HelpProvider

    ''' <summary>
    ''' The six constants take the consecutive values 0 through 5, with ciBLANK last at 5, directly
    ''' after ciSIXTEENTOEIGHTEEN.
    ''' </summary>
    Const ciZEROTOTHREE As Short = 0
    Const ciFOURTOSIX As Short = 1
    Const ciSEVENTOTWELVE As Short = 2
    Const ciTHIRTEENTOFIFTEEN As Short = 3
    Const ciSIXTEENTOEIGHTEEN As Short = 4
    Const ciBLANK As Short = 5

End Class
