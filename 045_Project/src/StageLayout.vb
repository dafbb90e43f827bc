''' <summary>
''' The first stage (スパンと条件) of frmBeam_r and frmBeam_r0, whose designer blocks neither form
''' kept: the stage tabs, the span grid with its column labels, the cantilever list and the axis
''' names. Both forms hold the same controls under the same names; f is either form.
''' </summary>
Friend Module StageLayout
    ''' <summary>The control of that name on f (the forms' controls are Friend fields).</summary>
    Private Function C(ByVal f As Object, ByVal name As String) As Object
        ' Looks up an instance property of that name, public or not. If f has none, GetProperty
        ' returns Nothing and GetValue fails, so every name passed in must exist on both forms.
        ' The result is Object, so callers use it late-bound.
        Return f.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(f, Nothing)
    End Function

    ''' <summary>
    ''' Every named control must already be created on f before this runs. It only parents, places
    ''' and labels them.
    ''' </summary>
    Friend Sub layout_stage0(ByVal f As Object)
        Dim i As Integer
        ' Both arrays run left to right: index i is axis i+1, and Label5 to Label15 are its number
        ' captions.
        Dim axis() As TextBox = {C(f, "txtAxis0"), C(f, "txtAxis1"), C(f, "txtAxis2"), C(f, "txtAxis3"), C(f, "txtAxis4"), C(f, "txtAxis5"), C(f, "txtAxis6"), C(f, "txtAxis7"), C(f, "txtAxis8"), C(f, "txtAxis9"), C(f, "txtAxis10")}
        Dim num() As Label = {C(f, "Label5"), C(f, "Label6"), C(f, "Label7"), C(f, "Label8"), C(f, "Label9"), C(f, "Label10"), C(f, "Label11"), C(f, "Label12"), C(f, "Label13"), C(f, "Label14"), C(f, "Label15")}
        Dim head() As Label = {C(f, "Label17"), C(f, "LabelL"), C(f, "LabelB"), C(f, "LabelD"), C(f, "LabelPhi")}
        Dim headText() As String = {"梁番号", "L", "B", "D", "φ"}
        ' unit(j) sits under head(j+1), because 梁番号 has no unit and φ's unit text is empty.
        Dim unit() As Label = {C(f, "Label18"), C(f, "Label23"), C(f, "Label24"), C(f, "Label25")}
        Dim unitText() As String = {"(m)", "(mm)", "(mm)", ""}
        '
        'TabStage
        '
        C(f, "TabStage").Controls.Add(C(f, "TabStage0"))
        ' The order the pages are added sets the tab order: TabStage0, then 1, then 2.
        C(f, "TabStage").Controls.Add(C(f, "TabStage1"))
        C(f, "TabStage").Controls.Add(C(f, "TabStage2"))
        ' ImageIndex 0 to 2 on the three stage tabs pick images from ImgStage.
        C(f, "TabStage").ImageList = C(f, "ImgStage")
        C(f, "TabStage").Location = New Point(4, 60)
        C(f, "TabStage").Name = "TabStage"
        C(f, "TabStage").SelectedIndex = 0
        C(f, "TabStage").Size = New Size(688, 348)
        C(f, "TabStage").TabIndex = 4
        '
        'TabStage0
        '
        C(f, "TabStage0").Controls.Add(C(f, "TabBase"))
        C(f, "TabStage0").ImageIndex = 0
        C(f, "TabStage0").Location = New Point(4, 26)
        C(f, "TabStage0").Name = "TabStage0"
        C(f, "TabStage0").Size = New Size(680, 318)
        C(f, "TabStage0").TabIndex = 0
        C(f, "TabStage0").Text = "スパンと条件　"
        C(f, "TabStage1").ImageIndex = 1
        C(f, "TabStage2").ImageIndex = 2
        '
        'TabBase
        '
        C(f, "TabBase").Controls.Add(C(f, "TabPage3"))
        C(f, "TabBase").Controls.Add(C(f, "TabPage4"))
        C(f, "TabBase").Location = New Point(0, 4)
        C(f, "TabBase").Name = "TabBase"
        C(f, "TabBase").SelectedIndex = 0
        C(f, "TabBase").Size = New Size(684, 312)
        C(f, "TabBase").TabIndex = 0
        '
        'TabPage3
        '
        For Each ctl As Control In New Control() {C(f, "Label1"), C(f, "cboSpan"), C(f, "Label3"), C(f, "Label2"), C(f, "cboStat"), C(f, "lblCanti"), C(f, "cboCanti"), C(f, "chkMomentCurve"), C(f, "DataGridBase"), C(f, "Label4"), C(f, "Label44")}
            ' Only the parent is set here. The positions of these controls are set elsewhere,
            ' apart from the ones placed below.
            C(f, "TabPage3").Controls.Add(ctl)
        Next
        C(f, "TabPage3").Location = New Point(4, 21)
        C(f, "TabPage3").Name = "TabPage3"
        C(f, "TabPage3").Size = New Size(676, 287)
        C(f, "TabPage3").TabIndex = 0
        C(f, "TabPage3").Text = "スパンと断面"
        '
        'cboCanti: dat_i0(15) 0 none, 1 the first span, 2 the last span, 3 both
        '
        C(f, "cboCanti").DropDownStyle = ComboBoxStyle.DropDownList
        C(f, "cboCanti").Items.AddRange(New Object() {"なし", "左端", "右端", "両端"})
        C(f, "cboCanti").Location = New Point(112, 80)
        C(f, "cboCanti").Name = "cboCanti"
        C(f, "cboCanti").Size = New Size(112, 20)
        C(f, "cboCanti").TabIndex = 6
        '
        'chkMomentCurve: checked, the moment diagram is left out of the print
        '
        C(f, "chkMomentCurve").Location = New Point(12, 116)
        C(f, "chkMomentCurve").Name = "chkMomentCurve"
        C(f, "chkMomentCurve").Size = New Size(220, 20)
        C(f, "chkMomentCurve").TabIndex = 8
        C(f, "chkMomentCurve").Text = "曲げモーメント図を印刷しない"
        '
        'Label44
        '
        C(f, "Label44").AutoSize = True
        C(f, "Label44").Location = New Point(260, 8)
        C(f, "Label44").Name = "Label44"
        C(f, "Label44").Text = "各スパンの長さと断面"
        '
        'Label17, LabelL, LabelB, LabelD, LabelPhi: the grid's hidden column headers, with units
        '
        For i = 0 To 4
            head(i).AutoSize = False
            ' The headers sit in 50 px columns: 梁番号 at x 260, L at 310, and so on to φ at 460,
            ' ending at 510. The grid below starts at 260 and is 254 wide.
            head(i).Location = New Point(260 + 50 * i, 28)
            head(i).Size = New Size(50, 14)
            head(i).TextAlign = ContentAlignment.MiddleCenter
            head(i).Text = headText(i)
            C(f, "TabPage3").Controls.Add(head(i))
            ' With i = 0 (梁番号) no unit label is placed.
            If i > 0 Then
                unit(i - 1).AutoSize = False
                unit(i - 1).Location = New Point(260 + 50 * i, 42)
                unit(i - 1).Size = New Size(50, 14)
                unit(i - 1).TextAlign = ContentAlignment.MiddleCenter
                unit(i - 1).Text = unitText(i - 1)
                C(f, "TabPage3").Controls.Add(unit(i - 1))
            End If
        Next
        '
        'DataGridBase: 10 spans of 梁番号, L, B, D, φ (50 px each, init_stage0)
        '
        C(f, "DataGridBase").CaptionVisible = False
        C(f, "DataGridBase").DataMember = ""
        C(f, "DataGridBase").HeaderForeColor = SystemColors.ControlText
        ' The grid starts at y 58, below the header row at y 28 and the unit row at y 42.
        C(f, "DataGridBase").Location = New Point(260, 58)
        C(f, "DataGridBase").Name = "DataGridBase"
        C(f, "DataGridBase").Size = New Size(254, 186)
        C(f, "DataGridBase").TabIndex = 9
        '
        'Label4, Label5-15, txtAxis0-10: the axis names from the left
        '
        C(f, "Label4").AutoSize = True
        C(f, "Label4").Location = New Point(12, 222)
        C(f, "Label4").Name = "Label4"
        For i = 0 To 10
            num(i).AutoSize = False
            ' Each column is 60 px wide, so the last axis (i = 10) starts at x 612 and ends at
            ' 664, inside TabPage3's width of 676.
            num(i).Location = New Point(12 + 60 * i, 238)
            num(i).Size = New Size(52, 14)
            num(i).TextAlign = ContentAlignment.MiddleCenter
            num(i).Text = CStr(i + 1)
            C(f, "TabPage3").Controls.Add(num(i))
            axis(i).Location = New Point(12 + 60 * i, 254)
            axis(i).MaxLength = 4
            ' The Name is set to match the field name txtAxis0 to txtAxis10.
            axis(i).Name = "txtAxis" & i
            axis(i).Size = New Size(52, 19)
            ' TabIndex runs from 10 to 20, following the grid at 9.
            axis(i).TabIndex = 10 + i
            C(f, "TabPage3").Controls.Add(axis(i))
        Next
    End Sub
End Module
