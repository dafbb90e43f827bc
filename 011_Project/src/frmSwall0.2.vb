Option Strict Off
Option Explicit On
Imports C1.C1Pdf
Partial Public Class frmSwall0
	Inherits System.Windows.Forms.Form
End Class
