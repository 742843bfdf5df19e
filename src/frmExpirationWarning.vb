Option Strict Off
Option Explicit On
' Help > To Purchase a License uses only this form's Handle, as the owner of the purchase page.
Friend Class frmExpirationWarning
	Inherits System.Windows.Forms.Form
End Class
