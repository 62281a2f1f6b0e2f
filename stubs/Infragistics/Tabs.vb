' Stand-in for the Infragistics WinForms tab control (UltraTabControl, tabs and tab pages), drawn on a WinForms Control.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabs

Namespace Infragistics.Win.UltraWinTabControl

    Public Class UltraTabPageControl
        Inherits Panel
    End Class

    ''' <summary>Controls shared by every page; the code puts none there, so it stays hidden.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits Panel
        Public Sub New()
            Visible = False
        End Sub
    End Class

    Public Class UltraTab
        Friend Owner As UltraTabControl
        Private _text As String = "", _visible As Boolean = True, _page As UltraTabPageControl
        Public Property Key As String
        Public Property Tag As Object
        Public ReadOnly Property Appearance As New Appearance
        Public ReadOnly Property ActiveAppearance As New Appearance

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                If Owner IsNot Nothing Then Owner.LayoutTabs()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                If Owner IsNot Nothing Then Owner.TabVisibleChanged(Me)
            End Set
        End Property
        Public Property TabPage As UltraTabPageControl
            Get
                Return _page
            End Get
            Set(ByVal value As UltraTabPageControl)
                _page = value
                If Owner IsNot Nothing Then Owner.AttachPage(Me)
            End Set
        End Property
        Public ReadOnly Property TabControl As UltraTabControl
            Get
                Return Owner
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.Tabs.IndexOf(Me))
            End Get
        End Property
        Public Property Selected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedTab = Me
            End Set
        End Property
    End Class

    Public Class UltraTabsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraTab)
        Private ReadOnly _owner As UltraTabControl
        Friend Sub New(ByVal owner As UltraTabControl)
            _owner = owner
        End Sub
        ''' <summary>Adds a tab with a new, empty page.</summary>
        Public Overloads Function Add(Optional ByVal key As String = Nothing, Optional ByVal text As String = Nothing) As UltraTab
            Dim t As New UltraTab With {.Key = key, .Text = text, .TabPage = New UltraTabPageControl}
            MyBase.Add(t)
            Return t
        End Function
        Public Sub AddRange(ByVal tabs() As UltraTab)
            For Each t As UltraTab In tabs
                MyBase.Add(t)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraTab)
            MyBase.InsertItem(index, item)
            _owner.TabAdded(item)
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim t As UltraTab = Me(index)
            MyBase.RemoveItem(index)
            _owner.TabRemoved(t, index)
        End Sub
        Protected Overrides Sub ClearItems()
            Dim all As New List(Of UltraTab)(Me)
            MyBase.ClearItems()
            For Each t As UltraTab In all
                _owner.TabRemoved(t, 0)
            Next
        End Sub
    End Class

    ''' <summary>A tab strip drawn across the top (one row, or wrapped rows in the multi-row style) over the selected tab's page.</summary>
    Public Class UltraTabControl
        Inherits Control
        Implements ISupportInitialize
        Private _selected As UltraTab
        Private _init As Boolean
        Private ReadOnly _rects As New Dictionary(Of UltraTab, Rectangle)
        Private _headerH As Integer = 22
        Private _tabSize As Size
        Private _layout As TabLayoutStyle
        Private _shared As UltraTabSharedControlsPage
        Public ReadOnly Property Tabs As UltraTabsCollection
        ''' <summary>
        ''' Both events are raised together, each with EventArgs.Empty, whenever the selection
        ''' changes outside BeginInit/EndInit; in Infragistics their arguments name the tab.
        ''' </summary>
        Public Event SelectedTabChanged As EventHandler
        Public Event ActiveTabChanged As EventHandler
        ''' <summary>
        ''' These appearances and the properties down to UseOsThemes are only stored, and OnPaint
        ''' draws with system colors and each tab's ForeColor alone; the Infragistics control
        ''' renders its tabs and client area with them.
        ''' </summary>
        Public Property ActiveTabAppearance As Appearance
        Public Property Appearance As Appearance
        Public Property ClientAreaAppearance As Appearance
        Public Property SelectedTabAppearance As Appearance
        Public Property TabHeaderAreaAppearance As Appearance
        Public Property MultiRowSelectionStyle As MultiRowSelectionStyle
        Public Property ShowToolTips As Boolean
        Public Property UseAppStyling As Boolean
        Public Property UseOsThemes As DefaultableBoolean

        Public Sub New()
            Tabs = New UltraTabsCollection(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Property SharedControlsPage As UltraTabSharedControlsPage
            Get
                Return _shared
            End Get
            Set(ByVal value As UltraTabSharedControlsPage)
                _shared = value
                If value IsNot Nothing Then value.Visible = False
            End Set
        End Property
        Public Property TabSize As Size
            Get
                Return _tabSize
            End Get
            Set(ByVal value As Size)
                _tabSize = value : LayoutTabs()
            End Set
        End Property
        Public Property TabLayoutStyle As TabLayoutStyle
            Get
                Return _layout
            End Get
            Set(ByVal value As TabLayoutStyle)
                _layout = value : LayoutTabs()
            End Set
        End Property

        Public Property SelectedTab As UltraTab
            Get
                Return _selected
            End Get
            Set(ByVal value As UltraTab)
                If value IsNot Nothing AndAlso value.Owner IsNot Me Then Return
                SelectTab(value, Not _init)
            End Set
        End Property

        Private Sub SelectTab(ByVal value As UltraTab, ByVal raise As Boolean)
            If value Is _selected Then Return
            _selected = value
            For Each t As UltraTab In Tabs
                If t.TabPage IsNot Nothing Then t.TabPage.Visible = (t Is value)
            Next
            Invalidate()
            If raise AndAlso value IsNot Nothing Then
                RaiseEvent ActiveTabChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedTabChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Private Function FirstVisible(ByVal from As Integer) As UltraTab
            For i As Integer = 0 To Tabs.Count - 1
                Dim t As UltraTab = Tabs((from + i) Mod Tabs.Count)
                If t.Visible Then Return t
            Next
            Return Nothing
        End Function

        Friend Sub TabAdded(ByVal t As UltraTab)
            t.Owner = Me
            AttachPage(t)
            If _selected Is Nothing AndAlso t.Visible Then SelectTab(t, False)
            LayoutTabs()
        End Sub

        Friend Sub TabRemoved(ByVal t As UltraTab, ByVal index As Integer)
            t.Owner = Nothing
            If t.TabPage IsNot Nothing Then
                Controls.Remove(t.TabPage)
                t.TabPage.Dispose()
            End If
            If t Is _selected Then
                _selected = Nothing
                If Tabs.Count > 0 Then SelectTab(FirstVisible(Math.Min(index, Tabs.Count - 1)), False)
            End If
            LayoutTabs()
        End Sub

        Friend Sub AttachPage(ByVal t As UltraTab)
            Dim p As UltraTabPageControl = t.TabPage
            If p Is Nothing Then Return
            If p.Parent IsNot Me Then Controls.Add(p)
            p.Bounds = DisplayRectangle
            p.Visible = (t Is _selected)
        End Sub

        Friend Sub TabVisibleChanged(ByVal t As UltraTab)
            If Not t.Visible AndAlso t Is _selected Then SelectTab(FirstVisible(t.Index), Not _init)
            LayoutTabs()
        End Sub

        Public Function TabFromPoint(ByVal p As Point) As UltraTab
            For Each kv As KeyValuePair(Of UltraTab, Rectangle) In _rects
                If kv.Value.Contains(p) Then Return kv.Key
            Next
            Return Nothing
        End Function

        ''' <summary>The page area under the tab rows.</summary>
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(2, _headerH + 2, Math.Max(0, Width - 4), Math.Max(0, Height - _headerH - 4))
            End Get
        End Property

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            LayoutTabs()
        End Sub
        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            LayoutTabs()
        End Sub
        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            LayoutTabs()
        End Sub

        ''' <summary>Places the tab headers, in rows when multi-row, and fits every page under them.</summary>
        Friend Sub LayoutTabs()
            If Tabs Is Nothing Then Return
            _rects.Clear()
            Dim h As Integer = If(_tabSize.Height > 0, _tabSize.Height, Font.Height + 9), x As Integer = 0, y As Integer = 0
            For Each t As UltraTab In Tabs
                If Not t.Visible Then Continue For
                Dim w As Integer = If(_tabSize.Width > 0, _tabSize.Width, TextRenderer.MeasureText(t.Text, Font).Width + 16)
                ' Only MultiRowFixed wraps tabs into new rows here. Any other TabLayoutStyle keeps
                ' one row that can run past the right edge, while Infragistics also has single-row
                ' styles that size or compress tabs to fit.
                If _layout = TabLayoutStyle.MultiRowFixed AndAlso x > 0 AndAlso x + w > Width Then x = 0 : y += h
                _rects(t) = New Rectangle(x, y, w, h)
                x += w
            Next
            _headerH = y + h
            Dim r As Rectangle = DisplayRectangle
            For Each t As UltraTab In Tabs
                If t.TabPage IsNot Nothing Then t.TabPage.Bounds = r
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.DrawRectangle(SystemPens.ControlDark, 0, _headerH, Width - 1, Height - _headerH - 1)
            For Each kv As KeyValuePair(Of UltraTab, Rectangle) In _rects
                Dim t As UltraTab = kv.Key, rc As Rectangle = kv.Value, sel As Boolean = (t Is _selected)
                g.FillRectangle(If(sel, SystemBrushes.Window, SystemBrushes.Control), rc)
                g.DrawRectangle(SystemPens.ControlDark, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                Dim fc As Color = If(sel AndAlso Not t.ActiveAppearance.ForeColor.IsEmpty, t.ActiveAppearance.ForeColor, t.Appearance.ForeColor)
                If fc.IsEmpty Then fc = ForeColor
                TextRenderer.DrawText(g, t.Text, Font, rc, fc, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim t As UltraTab = TabFromPoint(e.Location)
            If t IsNot Nothing Then SelectedTab = t
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = False
            If _selected Is Nothing AndAlso Tabs.Count > 0 Then SelectTab(FirstVisible(0), False)
            LayoutTabs()
        End Sub
    End Class

End Namespace
