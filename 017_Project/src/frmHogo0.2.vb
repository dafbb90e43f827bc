Option Strict Off
Option Explicit On 
Imports System.Data.OleDb
Imports System.String
Partial Public Class frmHogo0
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer Code "
#End Region
End Class
