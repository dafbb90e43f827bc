Imports System.Math
Imports C1.C1Pdf
Partial Public Class frmKai0
    Inherits System.Windows.Forms.Form

#Region " Windows maskin generert kode "


#End Region

End Class
