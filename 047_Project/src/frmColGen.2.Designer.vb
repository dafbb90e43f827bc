Imports System.Math
Partial Public Class frmColGen
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード"

#End Region
End Class
