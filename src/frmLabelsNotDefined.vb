' Declares an assembly-scoped Windows Forms form, with late binding and implicit narrowing
' conversions allowed.
Option Strict Off
Option Explicit On
Friend Class frmLabelsNotDefined
    Inherits System.Windows.Forms.Form
End Class
