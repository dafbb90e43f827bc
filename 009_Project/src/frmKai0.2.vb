Option Explicit On 
Option Strict On

Imports VB = Microsoft.VisualBasic


Partial Public Class frmKai0
	Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

End Class 'frmKai0
