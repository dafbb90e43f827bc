Imports System.Environment
Imports System.IO.Directory
Imports System.Math

Partial Public Class frmBase
    Inherits System.Windows.Forms.Form

    '*****************************************************
    '                       Form
    '***************************************************** 
    '-----------------------------------------------------
    '                       Common 
    '-----------------------------------------------------
#Region "Windows Form Designer generated code"

#End Region

End Class
