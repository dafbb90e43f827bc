Option Strict Off
Option Explicit On 
Imports System.Drawing.Printing
Partial Public Class frmKai
    Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "

#End Region

End Class 'frmKai
