Imports C1.C1Pdf
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports WinApp = System.Windows.Forms.Application
Imports WinScr = System.Windows.Forms.Screen

Partial Public Class frmYuko0
    Inherits System.Windows.Forms.Form

End Class
