Partial Class FmAddPic
    Inherits System.Windows.Forms.Form

    Friend WithEvents ABHorizontal As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents ABSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFloat2 As System.Windows.Forms.ContextMenu
    Friend WithEvents ABCut As System.Windows.Forms.MenuItem
    Friend WithEvents ABCopy As System.Windows.Forms.MenuItem
    Friend WithEvents ABPaste2 As System.Windows.Forms.MenuItem
    Friend WithEvents ABDelete As System.Windows.Forms.MenuItem
    Friend WithEvents PBBand As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ExColor1 As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents ExColor2 As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents LPic1 As System.Windows.Forms.Label
    Friend WithEvents LPic2 As System.Windows.Forms.Label
    Public WithEvents PBLoad1 As System.Windows.Forms.Button
    Public WithEvents PBLoad2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ExColor3 As Leadtools.WinForms.RasterImageViewer
    Public WithEvents PBLoad3 As System.Windows.Forms.Button
    Friend WithEvents LPic3 As System.Windows.Forms.Label
    Friend WithEvents LPic4 As System.Windows.Forms.Label
    Public WithEvents PBLoad4 As System.Windows.Forms.Button
    Friend WithEvents ExColor4 As Leadtools.WinForms.RasterImageViewer
    Public WithEvents PBDelete1 As System.Windows.Forms.Button
    Public WithEvents PBDelete2 As System.Windows.Forms.Button
    Public WithEvents PBDelete3 As System.Windows.Forms.Button
    Public WithEvents PBDelete4 As System.Windows.Forms.Button
    Friend WithEvents RBPicture As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents PBFlip As System.Windows.Forms.ToolBarButton
End Class
