Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmBeam_s
	Inherits System.Windows.Forms.Form
	
End Class
