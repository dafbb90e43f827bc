' Partial Windows Forms form class that holds two fixed-size control arrays and the standard
' designer plumbing. The constructor runs InitializeComponent, and Dispose releases the designer's
' component container before the base form tears itself down. The remaining fields are controls
' created by the designer: menu items, option radio buttons, check boxes and a combo box, two
' result panels with their labels, print and file dialogs, a PDF document object and an image
' list. With Option Strict Off, the compiler accepts late binding and implicit narrowing
' conversions in this class.
Option Strict Off
Option Explicit On
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports C1.C1Zip


Partial Public Class frmPile_q
    Inherits System.Windows.Forms.Form

#Region " Объявления глобальных переменных формы"

    ''' <summary>
    ''' VB sizes arrays by upper bound, so this declares twelve text boxes with indices 0 to 11.
    ''' Every slot stays Nothing until code assigns a control, so any loop over the array must
    ''' handle empty entries.
    ''' </summary>
    Private txtDatq(11) As TextBox      'Загружаемые расчетные данные
    ''' <summary>
    ''' This is a parallel array of twelve labels with indices 0 to 11. It is meant to line up index
    ''' by index with txtDatq, one explanation label for each data box.
    ''' </summary>
    Private lblDatq(11) As Label        'Загружаемые расчетные пояснения
#End Region

#Region " Код формы, генерируемый конструктором Windows Forms "

    ''' <summary>
    ''' Designer controls exist only after InitializeComponent has run. Any setup that touches them,
    ''' such as filling txtDatq or lblDatq, must come after that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Этот вызов является обязательным для конструктора форм Windows Forms.
        InitializeComponent()

        'Добавьте все инициализирующие действия после вызова InitializeComponent()
    End Sub

    'Форма переопределяет метод dispose для очистки списка компонентов.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The flag is true when Dispose is called explicitly and false when called from
        ' finalization. Managed components are released only in the true case.
        If disposing Then
            ' components can be Nothing when the designer created no container-owned components.
            ' The check avoids calling Dispose on a missing object.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, in both the disposing and finalizing cases. It lets the base
        ' form release its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее модификации используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The form uses the classic MainMenu and MenuItem types instead of MenuStrip. Menu clicks
    ''' reach handlers through WithEvents and Handles clauses.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrnset As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents cboOpt4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents radKh2 As System.Windows.Forms.RadioButton
    Friend WithEvents radKh1 As System.Windows.Forms.RadioButton
    Friend WithEvents radKh0 As System.Windows.Forms.RadioButton
    Friend WithEvents LinkYoung As System.Windows.Forms.LinkLabel
    Friend WithEvents chkOpt1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpt6 As System.Windows.Forms.CheckBox
    Friend WithEvents radOpt21 As System.Windows.Forms.RadioButton
    Friend WithEvents radOpt22 As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LabelQ1 As System.Windows.Forms.Label
    Friend WithEvents LabelKh1 As System.Windows.Forms.Label
    Friend WithEvents LabelT As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents LabelKh2 As System.Windows.Forms.Label
    Friend WithEvents LabelQ2 As System.Windows.Forms.Label
    Friend WithEvents PanelRes1 As System.Windows.Forms.Panel
    Friend WithEvents LabelTotal1 As System.Windows.Forms.Label
    Friend WithEvents lblRes10 As System.Windows.Forms.Label
    Friend WithEvents LabelAlpha1 As System.Windows.Forms.Label
    Friend WithEvents lblRes11 As System.Windows.Forms.Label
    Friend WithEvents LabelDisp1 As System.Windows.Forms.Label
    Friend WithEvents lblRes12 As System.Windows.Forms.Label
    Friend WithEvents PanelRes2 As System.Windows.Forms.Panel
    Friend WithEvents lblRes22 As System.Windows.Forms.Label
    Friend WithEvents LabelDisp2 As System.Windows.Forms.Label
    Friend WithEvents lblRes21 As System.Windows.Forms.Label
    Friend WithEvents LabelAlpha2 As System.Windows.Forms.Label
    Friend WithEvents lblRes20 As System.Windows.Forms.Label
    Friend WithEvents LabelTotal2 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' A ComponentOne PDF document object is held as a field, so one instance lives for the whole
    ''' life of the form.
    ''' </summary>
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This image list is created by the designer, and the controls that use its images are
    ''' assigned in InitializeComponent.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents lblAdd0 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtAdd0 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
#End Region

End Class
