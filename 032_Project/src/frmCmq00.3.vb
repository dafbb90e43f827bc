Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports C1.C1Pdf
Imports System.Windows.Forms.MessageBox
Partial Public Class frmCmq00
    Inherits System.Windows.Forms.Form
#Region " Codice generato da Progettazione Windows Form "

#End Region
End Class
