Partial Public Class frmSetu0
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで必要です。"

#End Region
End Class
