Option Strict Off
Option Explicit On
''' <summary>
''' A plain progress window: callers set Label1 and ProgressBar1 (Minimum, Maximum, Value,
''' Visible) and Show, Hide or Close it themselves, as a New instance or the default instance.
''' </summary>
Friend Class frmProgress
	Inherits System.Windows.Forms.Form
End Class
