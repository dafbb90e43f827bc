Option Strict Off
Option Explicit On

Imports System.Math
Imports C1.C1Pdf

Partial Public Class frmBase0
    Inherits System.Windows.Forms.Form

End Class
