Option Strict Off
Option Explicit On 
Imports System.Drawing.Color
Imports C1.C1Pdf
Imports System.Drawing.Printing


Partial Public Class frmBwall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Private, so only members of frmBwall, in any of its partial files, can read or set it. It is
    ''' a separate String from txtTitle.Text, and the two differ until code copies one into the
    ''' other. It starts as Nothing, not as an empty string.
    ''' </summary>
    Private title As String                 '        入力データタイトル

    ''' <summary>
    ''' Components created with this container as their owner are disposed together when the
    ''' container is disposed. It stays Nothing until something assigns it, so disposal code must
    ''' test for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend fields are reachable from the whole assembly. WithEvents means that replacing one of
    ''' these fields moves its Handles-bound handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' lblResf0 to lblResf21 are twenty-two independent fields, not an array. A loop over them
    ''' needs an explicit array built from the fields, or a lookup by Name in a Controls collection.
    ''' Declaring lblResf1 before lblResf0 has no effect on layout or tab order.
    ''' </summary>
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
    Friend WithEvents lblResf19 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    ''' <summary>
    ''' MainMenu and MenuItem are the older menu classes and cannot hold ToolStrip items, so any new
    ''' entry under mnuFile or the other menus must itself be a MenuItem.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' A MenuItem's Index is its position among its parent's MenuItems. Inserting an item under
    ''' mnuFile shifts the Index of every later sibling, so code that picks items by Index would
    ''' then reach a different entry.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuName As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem whose Text is a single hyphen draws as a separator line rather than a selectable
    ''' command.
    ''' </summary>
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrnset As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDataPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSort As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCalc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserMat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ToolBar raises a single ButtonClick event for all its buttons. ToolBarButton has no Click
    ''' event of its own, so btnOpen and the others are told apart by comparing e.Button.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents PanelTool2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTool3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolBarButton shows the image at its ImageIndex in the owning ToolBar's ImageList. If that
    ''' index is outside the list, the button shows no image.
    ''' </summary>
    Friend WithEvents btnOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' The same dialog instance is reused, so its FileName, Filter and InitialDirectory carry over
    ''' from one ShowDialog call to the next. ShowDialog returns DialogResult.OK only when the user
    ''' confirms a file.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' OverwritePrompt defaults to True, so choosing an existing file asks for confirmation before
    ''' ShowDialog returns OK. The dialog itself writes nothing to disk.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A control on a TabPage that is not selected reports Visible as False even if its own Visible
    ''' was set to True, because the getter also checks the parent chain. Visible therefore cannot
    ''' tell whether a control on a hidden page is switched on.
    ''' </summary>
    Friend WithEvents TabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPageResult As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Click is raised by a mouse click, by the Space key while the button has focus, and by
    ''' PerformClick in code, so all three reach the same handler.
    ''' </summary>
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' The PrintPage handler is called once per page, and printing stops after the first page
    ''' unless HasMorePages is set to True.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' PrintDialog writes the chosen printer and page settings into the PrintDocument assigned to
    ''' its Document property, so that property must be set before ShowDialog.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' A separate instance from OpenFileDialog1, with its own Filter, FileName and
    ''' InitialDirectory, so settings made on one do not affect the other.
    ''' </summary>
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuExpXml As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpXml As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Kept apart from SaveFileDialog1 in the same way. When AddExtension is True (the default),
    ''' its DefaultExt is appended only to names typed without an extension in this instance.
    ''' </summary>
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuNameOld As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPdf As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ImageList entries are addressed by position. Inserting or removing an image in ImgTool1 or
    ''' ImgTool2 shifts every later index and changes the picture of any button bound by ImageIndex.
    ''' </summary>
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents mnuHiBar As System.Windows.Forms.MenuItem
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents ImageListEx As System.Windows.Forms.ImageList
    ''' <summary>
    ''' SelectedIndex is the zero-based position in TabPages. Removing a page such as TabPageInp4
    ''' from TabPages shifts the positions of the pages after it.
    ''' </summary>
    Friend WithEvents TabInp As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInp1 As System.Windows.Forms.TabPage
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown holds a Decimal kept within Minimum and Maximum. Assigning Value outside that
    ''' range in code throws ArgumentOutOfRangeException instead of clamping.
    ''' </summary>
    Friend WithEvents txtDati14 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' SelectedIndex is -1 when no item is selected, so code that uses it as an index into a list
    ''' must handle that case.
    ''' </summary>
    Friend WithEvents cboBar22 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Value is Decimal. Under Option Strict Off, assigning it to an Integer rounds half to even,
    ''' so 2.5 becomes 2 and 3.5 becomes 4. Assigning it to a Single can drop digits beyond about
    ''' seven significant figures.
    ''' </summary>
    Friend WithEvents txtDati15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents txtDati3 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' With the DropDown style a user can type text that is not in Items. That leaves SelectedIndex
    ''' at -1 while Text is non-empty. Only the DropDownList style keeps Text equal to a listed
    ''' item.
    ''' </summary>
    Friend WithEvents cboBar21 As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtDati2 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' SelectedIndexChanged also fires when code assigns SelectedIndex or SelectedItem, not only
    ''' when the user chooses. Filling these combos while loading data therefore runs the same
    ''' handlers as user edits.
    ''' </summary>
    Friend WithEvents cboBar20 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblDatf4 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    ''' <summary>
    ''' Under Option Strict Off, Text converts implicitly to Single, and empty or non-numeric text
    ''' such as "" or "abc" throws InvalidCastException at that point.
    ''' </summary>
    Friend WithEvents txtDatf3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TextBox.Text is never Nothing, and a cleared box gives "". Val("") returns 0 and Val("1.5m")
    ''' returns 1.5, stopping at the first character it cannot read, whereas implicit conversion
    ''' throws. The two paths treat bad input differently.
    ''' </summary>
    Friend WithEvents txtDatf4 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf3 As System.Windows.Forms.Label
    Friend WithEvents lblDatf1 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextChanged fires on each keystroke and on each assignment to Text in code. Typing "1.5"
    ''' runs its handlers three times, once each for "1", "1." and "1.5".
    ''' </summary>
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf2 As System.Windows.Forms.Label
    Friend WithEvents txtDatf2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDatf0 As System.Windows.Forms.Label
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblDatf10 As System.Windows.Forms.Label
    Friend WithEvents txtDatf10 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf6 As System.Windows.Forms.Label
    Friend WithEvents lblDatf7 As System.Windows.Forms.Label
    Friend WithEvents txtDatf6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf8 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf9 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Checked is Boolean, and when converted to Integer in VB, True becomes -1, not 1.
    ''' </summary>
    Friend WithEvents chkDati13 As System.Windows.Forms.CheckBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents cboWBar2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents lblWBar2 As System.Windows.Forms.Label
    ''' <summary>
    ''' ValueChanged fires only when Value actually changes, and assignments from code count as
    ''' changes. Digits the user types are taken into Value when the control loses focus or Enter is
    ''' pressed.
    ''' </summary>
    Friend WithEvents txtDati11 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' With SizeMode Normal, an image larger than the box is drawn from the top-left corner and
    ''' clipped. Zoom scales the image to fit and keeps its aspect ratio.
    ''' </summary>
    Friend WithEvents PicEx1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Setting Visible to False on a TabPage does not hide its tab. The page disappears only when
    ''' it is removed from the TabControl's TabPages, and it must be inserted back at its old
    ''' position to reappear in the same place.
    ''' </summary>
    Friend WithEvents TabPageInp4 As System.Windows.Forms.TabPage
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents lblDatf12 As System.Windows.Forms.Label
    Friend WithEvents txtDatf12 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged also fires when code sets Checked, so loading saved values runs the same
    ''' handlers as a user click.
    ''' </summary>
    Friend WithEvents chkGamma As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The LinkLabel reports clicks through LinkClicked, and its LinkVisited flag does not change
    ''' unless code sets it.
    ''' </summary>
    Friend WithEvents LinkBarMat As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Items can hold any object, and the text shown comes from DisplayMember or ToString.
    ''' SelectedItem is therefore not necessarily a String.
    ''' </summary>
    Friend WithEvents cboFc As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' When ThreeState is enabled, Checked returns True for both the Checked and Indeterminate
    ''' states. Only CheckState tells the two apart.
    ''' </summary>
    Friend WithEvents chkDati17 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Increment sets how far the arrow buttons and arrow keys move Value. A value typed beyond
    ''' Minimum or Maximum is clamped to that limit when it is committed.
    ''' </summary>
    Friend WithEvents txtDati9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblWBar1 As System.Windows.Forms.Label
    Friend WithEvents cboWBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents chkDati12 As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
