Imports System.math
Imports C1.C1Zip

Partial Public Class frmBeam_r0
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

#End Region
End Class
