Imports C1.C1Pdf


Partial Public Class frmKai0
    Inherits System.Windows.Forms.Form


#Region " Windows フォーム デザイナで生成されたコード "


#End Region

End Class
