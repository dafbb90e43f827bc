Option Explicit On 

Imports System.Math
Imports System.text

Partial Public Class frmBeam_r0
    Inherits System.Windows.Forms.Form

End Class
