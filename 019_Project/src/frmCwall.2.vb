Imports C1.C1Pdf
Imports C1.C1Zip
Imports System.Drawing.Printing
Partial Public Class frmCwall
    Inherits System.Windows.Forms.Form

End Class
