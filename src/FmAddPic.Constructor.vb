' Declares the form's designer-built buttons, toolbar buttons, image list and menu items, plus
' private drawing state (pens, a font, a hatch brush, graphics paths and drag/size flags) and
' public Boolean flags. The constructor builds the controls through InitializeComponent, and
' Dispose releases the designer's component container.
Imports Leadtools
Imports Leadtools.WinForms
Imports System.io
Imports System.Math
Imports System.Drawing.Drawing2D
Imports TXTextControl
Imports TXTextControl.DocumentServer

Partial Friend Class FmAddPic
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Public WithEvents FOptions As System.Windows.Forms.GroupBox
    Public WithEvents PBSave As System.Windows.Forms.Button
    Public WithEvents PBRestore As System.Windows.Forms.Button
    Public WithEvents PBOk As System.Windows.Forms.Button
    Public WithEvents PBHelp As System.Windows.Forms.Button
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton14 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton21 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImList As System.Windows.Forms.ImageList
    Friend WithEvents ABPaste As System.Windows.Forms.MenuItem
    Friend WithEvents ABRemove As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ABRotate As System.Windows.Forms.MenuItem
    Friend WithEvents ABVertical As System.Windows.Forms.MenuItem

    Private StartPoint, EndPoint As Point
    Private Drawing As Boolean = False
    Private p As New Pen(Color.Black, 2)
    Private p2 As New Pen(Color.Black, 2)
    Private f As New Font("Arial", 16, FontStyle.Regular)
    ''' <summary>
    ''' The hatch pen hp below is built from this brush, so it strokes a 50 percent black-on-white
    ''' pattern rather than a solid colour.
    ''' </summary>
    Private hb As HatchBrush = New HatchBrush(HatchStyle.Percent50, Color.Black, Color.White)
    Private hp As New Pen(hb)
    Private gp, gp2 As Drawing2D.GraphicsPath
    ''' <summary>
    ''' Dragging and the two sizing flags all start False, and each can be set on its own.
    ''' </summary>
    Private Dragging As Boolean = False
    Private SizingX As Boolean = False
    Private SizingY As Boolean = False
    Private CanPaste As Boolean = False
    Private DsStock As New CADORecordset
    ''' <summary>
    ''' These flags are Public, so other code can read or set them; each starts False.
    ''' </summary>
    Public AddFlag As Boolean = False
    Public NewPicFlag As Boolean = False
    Public BackFlag As Boolean = False
    Public HasVideo As Boolean = False
    Public Sub New()
        MyBase.New()
        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not when called from
        ' finalization.
        If Disposing Then
            ' Guards against components being Nothing.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form's cleanup runs on both paths.
        MyBase.Dispose(Disposing)
    End Sub
End Class
