Partial Class frmCol_s0
    Inherits System.Windows.Forms.Form

    Friend WithEvents LinkCmqShow2 As System.Windows.Forms.LinkLabel
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool21 As System.Windows.Forms.ImageList
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveZip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveMat As System.Windows.Forms.MenuItem
End Class
