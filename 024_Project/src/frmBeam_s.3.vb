Option Strict Off
Option Explicit On
Imports C1.C1Pdf
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Partial Public Class frmBeam_s
	Inherits System.Windows.Forms.Form
#Region "フォーム変数定義"
#End Region
End Class
