Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports C1.C1Pdf

Partial Public Class frmBase
	Inherits System.Windows.Forms.Form
End Class
