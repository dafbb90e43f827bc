Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Resources
Imports C1.C1Pdf
Imports System.Math
Imports Project.cDataSource
Partial Public Class frmBase
    Inherits System.Windows.Forms.Form

#Region "Declarations"



#End Region

End Class
