Imports Project.Common
Imports System.Drawing.Printing


Partial Public Class frmYoh
    Inherits System.Windows.Forms.Form

#Region "コントロールの定義 ---------------------------------------"
#End Region

End Class
