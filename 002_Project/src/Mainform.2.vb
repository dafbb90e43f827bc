Imports C1.C1Pdf
Imports System.IO
Imports C1.C1Zip 'if this namespace was not found, please add reference to c1.c1zip.dll in the sample directory.

Partial Public Class Mainform
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
