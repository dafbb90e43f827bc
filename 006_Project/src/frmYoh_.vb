Option Strict Off
Option Explicit On 

Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports C1.C1Pdf

Partial Public Class frmYoh
    Inherits System.Windows.Forms.Form

    Dim title As String
    ''' <summary>
    ''' Dim at class level makes this field Private, yet every part of the partial class frmYoh
    ''' shares it. As an Integer it starts at 0.
    ''' </summary>
    Dim pic_flag As Integer 'フォームのリサイズ時に振動数の表示変化

    ''' <summary>
    ''' As an Integer field, this starts at 0 until code sets it.
    ''' </summary>
    Dim load_flag As Integer

    ''' <summary>
    ''' The standard Container disposes every component added to it when it is disposed itself.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend exposes each control to other code in the same assembly. WithEvents lets any part of
    ''' frmYoh handle the control's events with a Handles clause. If a new instance is assigned to
    ''' one of these fields, those handlers move to the new instance. Until an instance is assigned,
    ''' each field is Nothing, and touching it throws NullReferenceException.
    ''' </summary>
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblDatf13 As System.Windows.Forms.Label
    Friend WithEvents lblDatf14 As System.Windows.Forms.Label
    Friend WithEvents lblDatf26 As System.Windows.Forms.Label
    Friend WithEvents lblDatf19 As System.Windows.Forms.Label
    Friend WithEvents lblDatf22 As System.Windows.Forms.Label
    Friend WithEvents lblDatf20 As System.Windows.Forms.Label
    Friend WithEvents lblDatf21 As System.Windows.Forms.Label
    Friend WithEvents lblDatf23 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declaration order carries no meaning here. chkOpt2 is declared further down, next to the
    ''' text boxes, and it behaves the same as its siblings.
    ''' </summary>
    Friend WithEvents chkOpt0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpt1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpt3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpt4 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each ComboBox raises its selection events through WithEvents, so a Handles clause on
    ''' cboGamma, cboResult or cboKa is enough to react to a change.
    ''' </summary>
    Friend WithEvents cboGamma As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' PanelResult2 is declared before PanelResult1, so the numbers in these names do not follow
    ''' declaration order.
    ''' </summary>
    Friend WithEvents PanelResult2 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboResult As System.Windows.Forms.ComboBox
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents lblResf28 As System.Windows.Forms.Label
    Friend WithEvents lblResf29 As System.Windows.Forms.Label
    Friend WithEvents lblResf30 As System.Windows.Forms.Label
    Friend WithEvents cboKa As System.Windows.Forms.ComboBox
    Friend WithEvents LabelW1 As System.Windows.Forms.Label
    Friend WithEvents LabelW2 As System.Windows.Forms.Label
    Friend WithEvents LabelW3 As System.Windows.Forms.Label
    Friend WithEvents LabelW4 As System.Windows.Forms.Label
    Friend WithEvents LabelPH As System.Windows.Forms.Label
    Friend WithEvents LabelPV As System.Windows.Forms.Label
    Friend WithEvents LabelPH1 As System.Windows.Forms.Label
    Friend WithEvents LabelPV1 As System.Windows.Forms.Label
    Friend WithEvents LabelKa As System.Windows.Forms.Label
    Friend WithEvents LabelMt As System.Windows.Forms.Label
    Friend WithEvents LabelMr As System.Windows.Forms.Label
    Friend WithEvents Labeld As System.Windows.Forms.Label
    Friend WithEvents Labele As System.Windows.Forms.Label
    Friend WithEvents LabeleL As System.Windows.Forms.Label
    Friend WithEvents LabelSigma As System.Windows.Forms.Label
    Friend WithEvents LabelTentou As System.Windows.Forms.Label
    Friend WithEvents LabelKatsudou As System.Windows.Forms.Label
    Friend WithEvents lblResf27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each TextBox holds its value as a string, so numeric use needs a conversion. With Option
    ''' Strict Off, VB performs that conversion implicitly at run time, and text that cannot be
    ''' converted throws an InvalidCastException there.
    ''' </summary>
    Friend WithEvents txtDatf13 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf18 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf15 As System.Windows.Forms.TextBox
    Friend WithEvents chkOpt2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDatf24 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' PrintDialog only collects printer settings. Nothing is printed until PrintDocument.Print is
    ''' called, and then the page content comes from the PrintPage event.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' The dialog only returns a chosen path through its ShowDialog result. Reading the file is
    ''' left to the caller.
    ''' </summary>
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' These are MainMenu-style MenuItem objects, and their Click event reaches handlers through
    ''' WithEvents.
    ''' </summary>
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' SaveFileDialog only picks a file name and, by default, asks before overwriting. It writes
    ''' nothing itself.
    ''' </summary>
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem

End Class
