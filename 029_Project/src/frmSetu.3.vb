Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports C1.C1Zip
Imports C1.C1Pdf
Imports System.Xml.Serialization

Partial Public Class frmSetu
    Inherits System.Windows.Forms.Form

#Region "メンバー変数"

#End Region

End Class
