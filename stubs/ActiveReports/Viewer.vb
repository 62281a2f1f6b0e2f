' Stand-in for the report viewer control: own WinForms control showing a document's pages one at a time.
Imports System.Drawing
Imports System.Windows.Forms
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section

Namespace GrapeCity.ActiveReports.Viewer.Win

    ''' <summary>Shows one page of a SectionDocument, scaled by Zoom, in a scrolling area.</summary>
    Public Class Viewer
        Inherits UserControl

        Private ReadOnly _box As New PictureBox With {.SizeMode = PictureBoxSizeMode.AutoSize, .Location = New Point(8, 8)}
        Private _doc As SectionDocument, _index As Integer, _zoom As Single = 1

        Public Event PageChanged As EventHandler

        ''' <summary>
        ''' The control holds only the page picture and has no toolbar of its own, unlike the
        ''' ActiveReports viewer, which brings a toolbar for paging, zoom and printing.
        ''' </summary>
        Public Sub New()
            AutoScroll = True
            BackColor = SystemColors.AppWorkspace
            Controls.Add(_box)
        End Sub

        Public ReadOnly Property Document As SectionDocument
            Get
                Return _doc
            End Get
        End Property

        Public Sub LoadDocument(doc As SectionDocument)
            _doc = doc
            _index = 0
            ShowPage()
        End Sub

        Public ReadOnly Property PageCount As Integer
            Get
                Return If(_doc Is Nothing, 0, _doc.Pages.Count)
            End Get
        End Property

        ''' <summary>Index of the page shown, from 0.</summary>
        Public Property PageIndex As Integer
            Get
                Return _index
            End Get
            Set(v As Integer)
                _index = Math.Max(0, Math.Min(v, PageCount - 1))
                ShowPage()
            End Set
        End Property

        Public Property Zoom As Single
            Get
                Return _zoom
            End Get
            Set(v As Single)
                _zoom = Math.Max(0.25!, Math.Min(4, v))
                ShowPage()
            End Set
        End Property

        Private Sub ShowPage()
            Dim old = _box.Image
            _box.Image = Nothing
            If old IsNot Nothing Then old.Dispose()
            If PageCount > 0 Then
                Dim p = _doc.Pages(_index), dpi = 96 * _zoom
                Dim bmp As New Bitmap(Math.Max(1, CInt(p.Width * dpi)), Math.Max(1, CInt(p.Height * dpi)))
                bmp.SetResolution(dpi, dpi)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    p.Render(New GdiCanvas(g))
                End Using
                _box.Image = bmp
            End If
            AutoScrollPosition = Point.Empty
            RaiseEvent PageChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
