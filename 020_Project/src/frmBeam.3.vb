Imports C1.C1Zip


Partial Public Class frmBeam
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
