Option Strict Off
Option Explicit On
Imports System.IO    'File Class
Imports System.Drawing.Printing
Imports System.Text  'StringBuilder
Imports System.Math

Partial Public Class frmBeam0
	Inherits System.Windows.Forms.Form
#Region "フォームイベント関数"
#End Region
End Class
