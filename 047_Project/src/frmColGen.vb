Partial Public Class frmColGen
    Inherits System.Windows.Forms.Form


#Region " Codice fornito da Progettazione Windows Form "

#End Region


End Class
