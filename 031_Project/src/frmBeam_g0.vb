' Part of a Windows Forms form class, declaring two string fields.
Imports System.Drawing.Printing
Imports System.Xml.XPath
Imports C1.C1Zip
Imports C1.C1Pdf

Partial Public Class frmBeam_g0
    Inherits System.Windows.Forms.Form

    Dim title As String             '件名

    Private cur_title As String

End Class
