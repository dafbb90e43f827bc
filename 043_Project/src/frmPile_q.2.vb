Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

Partial Public Class frmPile_q
#Region "Form-level"
	Inherits System.Windows.Forms.Form
#End Region
End Class
