Option Strict Off
Option Explicit On
Imports System.Xml.Serialization
Imports System.Drawing.Printing
Imports C1.C1Pdf

Partial Public Class frmBase_s0
    Inherits System.Windows.Forms.Form

#Region " クラス内変数の宣言 "
    '固定個数の入力

    '可変個数の表記
    Private title As String
    ''' <summary>
    ''' pic_flag is an Integer field, so it starts at 0 when the form is built and keeps that value
    ''' until code assigns it.
    ''' </summary>
    Private pic_flag As Integer

#End Region

    ''' <summary>
    ''' cur_title is declared outside the region, and like title it starts as Nothing until it is
    ''' assigned.
    ''' </summary>
    Private cur_title As String
    ''' <summary>
    ''' Designer container. Components added to it are disposed together when the container is
    ''' disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents cboShape As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' With Option Strict Off, the Text of these boxes can be used directly in arithmetic. VB then
    ''' converts the text at run time, so non-numeric text raises an InvalidCastException when the
    ''' code runs rather than a compile error.
    ''' </summary>
    Friend WithEvents txtAddi0 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddi1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddi2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddi3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddi4 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Checked on these boxes is a Boolean. While ThreeState stays off, CheckState can only be
    ''' Checked or Unchecked.
    ''' </summary>
    Friend WithEvents chkAlpha As System.Windows.Forms.CheckBox
    Friend WithEvents chkBolt As System.Windows.Forms.CheckBox
    Friend WithEvents chkHoyu As System.Windows.Forms.CheckBox
    Friend WithEvents LabelGamma As System.Windows.Forms.Label
    Friend WithEvents txtSvf13 As System.Windows.Forms.TextBox
    Friend WithEvents LabelAlpha As System.Windows.Forms.Label
    Friend WithEvents txtSvf14 As System.Windows.Forms.TextBox
    Friend WithEvents LabelBolt As System.Windows.Forms.Label
    Friend WithEvents txtSvf15 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A RadioButton clears the others only when they share the same parent container. So radSvi10,
    ''' radSvi11 and radSvi12 exclude each other only if they are placed in the same container.
    ''' </summary>
    Friend WithEvents radSvi12 As System.Windows.Forms.RadioButton
    Friend WithEvents chkFt As System.Windows.Forms.CheckBox
    Friend WithEvents chkFs As System.Windows.Forms.CheckBox
    Friend WithEvents LabelFs As System.Windows.Forms.Label
    Friend WithEvents radSvi11 As System.Windows.Forms.RadioButton
    Friend WithEvents radSvi10 As System.Windows.Forms.RadioButton
    Friend WithEvents txtSvf10 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelConB As System.Windows.Forms.Label
    Friend WithEvents txtSvf11 As System.Windows.Forms.TextBox
    Friend WithEvents LabelConD As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSvf12 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LabelBoltL As System.Windows.Forms.Label
    Friend WithEvents txtAddi5 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPageInp3 As System.Windows.Forms.TabPage
    Friend WithEvents txtFc As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is selected in cboMat or cboShape, so code must check it
    ''' before using it to index Items.
    ''' </summary>
    Friend WithEvents cboMat As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' WithEvents lets a Handles clause receive PrintPage. Each page is drawn in that event, and
    ''' printing continues only while HasMorePages is set True.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' The printer and settings chosen here are written into whichever PrintDocument is set in its
    ''' Document property, not into PrintDocument1 unless that is the one assigned.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' MenuItem raises Click, and the WithEvents declaration lets a Handles clause in this class
    ''' bind to it.
    ''' </summary>
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file, and FileName is
    ''' meaningful only in that case.
    ''' </summary>
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' OverwritePrompt defaults to True on a SaveFileDialog. Choosing an existing file therefore
    ''' asks the user to confirm before the dialog returns OK.
    ''' </summary>
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    Friend WithEvents lblSection3 As System.Windows.Forms.Label
    Friend WithEvents lblSection4 As System.Windows.Forms.Label

End Class
