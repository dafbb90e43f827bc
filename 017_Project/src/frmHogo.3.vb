Option Strict Off
Option Explicit On
Imports ArrangeSheet
Imports System
Imports System.Data.OleDb
Imports System.Math
Imports C1.C1Excel
Imports C1.C1Pdf


Partial Public Class frmHogo
    Inherits System.Windows.Forms.Form

End Class
