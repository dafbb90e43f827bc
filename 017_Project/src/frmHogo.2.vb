Option Strict Off
Option Explicit On

Imports C1.C1Pdf
Partial Public Class frmHogo
#Region "윈도우 폼 디자이너에서 생성한 코드 "
	Inherits System.Windows.Forms.Form
#End Region

End Class
