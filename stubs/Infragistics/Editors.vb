' Stand-in for the Infragistics WinForms editor controls (check, option set, date, text, combo, spin text), built on WinForms controls.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinEditors

    Public Enum SpinButtonItem
        PreviousItem = 0
        NextItem = 1
    End Enum

    Public Class SpinButtonClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property ButtonType As SpinButtonItem
        Public Sub New(ByVal buttonType As SpinButtonItem)
            Me.ButtonType = buttonType
        End Sub
    End Class

    Public Class SpinEditorButton
        Public Property Appearance As New Appearance
    End Class

    ''' <summary>Buttons on an editor's right side; adding a spin button shows the editor's up/down buttons.</summary>
    Public Class EditorButtonsCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)
        Friend Event Changed()
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Object)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed()
        End Sub
    End Class

    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize
        Public Property GlyphInfo As Object
        ''' <summary>
        ''' Appearance, GlyphInfo and the styling flags are only stored, and the box draws as a
        ''' plain WinForms CheckBox, unlike Infragistics, which applies the appearance colors, fonts
        ''' and glyphs.
        ''' </summary>
        Public Shadows Property Appearance As New Appearance
        Public Property UseAppStyling As Boolean
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseOsThemes As DefaultableBoolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A set of radio buttons built from Items, laid out top to bottom in columns.</summary>
    Public Class UltraOptionSet
        Inherits Panel
        Implements ISupportInitialize
        Private WithEvents _items As New ValueListItemsCollection
        Private _checked As Integer = -1
        Private _syncing As Boolean
        Private _spacingV, _spacingH As Integer
        Private ReadOnly _rbs As New List(Of RadioButton)
        Public Event ValueChanged As EventHandler
        Public Property GlyphInfo As Object
        ''' <summary>
        ''' Of this Appearance only FontData.SizeInPoints is read, in OnLayout; colors and the
        ''' BorderStyle below change nothing, while Infragistics applies them.
        ''' </summary>
        Public ReadOnly Property Appearance As New Appearance
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Public Property UseAppStyling As Boolean
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseOsThemes As DefaultableBoolean

        Public ReadOnly Property Items As ValueListItemsCollection
            Get
                Return _items
            End Get
        End Property
        Public Property ItemSpacingVertical As Integer
            Get
                Return _spacingV
            End Get
            Set(ByVal value As Integer)
                _spacingV = value : PerformLayout()
            End Set
        End Property
        Public Property ItemSpacingHorizontal As Integer
            Get
                Return _spacingH
            End Get
            Set(ByVal value As Integer)
                _spacingH = value : PerformLayout()
            End Set
        End Property

        Public Property CheckedIndex As Integer
            Get
                Return _checked
            End Get
            Set(ByVal value As Integer)
                If value < -1 OrElse value >= _items.Count Then value = -1
                If value = _checked Then Return
                _checked = value
                SyncButtons()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public ReadOnly Property CheckedItem As ValueListItem
            Get
                Return If(_checked < 0, Nothing, _items(_checked))
            End Get
        End Property
        Public Property Value As Object
            Get
                Return If(_checked < 0, Nothing, _items(_checked).DataValue)
            End Get
            Set(ByVal v As Object)
                Dim idx As Integer = -1
                For i As Integer = 0 To _items.Count - 1
                    If Object.Equals(_items(i).DataValue, v) Then idx = i : Exit For
                Next
                CheckedIndex = idx
            End Set
        End Property

        Private Sub ItemsChanged() Handles _items.Changed
            For Each rb As RadioButton In _rbs
                Controls.Remove(rb) : rb.Dispose()
            Next
            _rbs.Clear()
            For i As Integer = 0 To _items.Count - 1
                Dim rb As New RadioButton With {.Text = _items(i).ToString(), .Tag = i, .AutoSize = False}
                AddHandler rb.CheckedChanged, AddressOf ButtonChanged
                _rbs.Add(rb) : Controls.Add(rb)
            Next
            If _checked >= _items.Count Then _checked = -1
            SyncButtons()
            PerformLayout()
        End Sub

        Private Sub ButtonChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _syncing OrElse Not CType(sender, RadioButton).Checked Then Return
            CheckedIndex = CInt(CType(sender, RadioButton).Tag)
        End Sub

        Private Sub SyncButtons()
            _syncing = True
            For Each rb As RadioButton In _rbs
                rb.Checked = (CInt(rb.Tag) = _checked)
            Next
            _syncing = False
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If _rbs Is Nothing Then Return
            ' The items take the size of Appearance.FontData when one is given.
            Dim f As Font = If(Appearance.FontData.SizeInPoints > 0, New Font(Font.FontFamily, Appearance.FontData.SizeInPoints, Font.Style), Font)
            Dim h As Integer = f.Height + 2, x As Integer = 0, y As Integer = 0, colW As Integer = 0
            For Each rb As RadioButton In _rbs
                rb.Font = f
                Dim w As Integer = TextRenderer.MeasureText(rb.Text, f).Width + 24
                If y > 0 AndAlso y + h > ClientSize.Height Then x += colW + _spacingH : y = 0 : colW = 0
                rb.SetBounds(x, y, w, h)
                colW = Math.Max(colW, w)
                y += h + _spacingV
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraDateTimeEditor
        Inherits DateTimePicker
        Implements ISupportInitialize
        Public Property ButtonAppearance As Appearance
        Public Property DropDownButtonDisplayStyle As ButtonDisplayStyle
        Public Property SpinIncrement As Infragistics.Shared.DateTimeIncrement
        Public Property UseAppStyling As Boolean
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseOsThemes As DefaultableBoolean

        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub
        ''' <summary>
        ''' Only Always shows spin buttons, and it replaces the drop-down with the DateTimePicker
        ''' up/down pair, so the two can't show at once and any other value acts as Never;
        ''' Infragistics can show both together.
        ''' </summary>
        Public Property SpinButtonDisplayStyle As ButtonDisplayStyle
            Get
                Return If(ShowUpDown, ButtonDisplayStyle.Always, ButtonDisplayStyle.Never)
            End Get
            Set(ByVal value As ButtonDisplayStyle)
                ShowUpDown = (value = ButtonDisplayStyle.Always)
            End Set
        End Property
        ''' <summary>Takes a Date or a date string; Nothing and DBNull leave the date as it is.</summary>
        Public Shadows Property Value As Object
            Get
                Return MyBase.Value
            End Get
            Set(ByVal v As Object)
                ' Here a null Value never clears the editor, unlike Infragistics, where a null
                ' Value leaves the editor empty and Value then returns null.
                If v Is Nothing OrElse TypeOf v Is DBNull Then Return
                MyBase.Value = CDate(v)
            End Set
        End Property
        Public Property DateTime As Date
            Get
                Return MyBase.Value
            End Get
            Set(ByVal v As Date)
                MyBase.Value = v
            End Set
        End Property
        ''' <summary>The short date shown; setting parses a date string.</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Value.ToShortDateString()
            End Get
            Set(ByVal v As String)
                If v IsNot Nothing AndAlso v.Trim() <> "" Then MyBase.Value = CDate(v)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize
        Public Property AlwaysInEditMode As Boolean
        Public Property Appearance As Appearance
        ''' <summary>
        ''' Appearance and this BorderStyle are only stored and don't change the drawn TextBox,
        ''' unlike Infragistics, which applies them.
        ''' </summary>
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Public Property UseFlatMode As DefaultableBoolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A combo box whose items are ValueListItems; Items and ValueList.ValueListItems are one list.</summary>
    Public Class UltraComboEditor
        Inherits ComboBox
        Private WithEvents _items As ValueListItemsCollection
        Public ReadOnly Property ValueList As New ValueList
        Public ReadOnly Property Appearance As New Appearance
        Public Event SelectionChanged As EventHandler

        Public Sub New()
            _items = ValueList.ValueListItems
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub
        Public Shadows ReadOnly Property Items As ValueListItemsCollection
            Get
                Return _items
            End Get
        End Property
        Public Shadows ReadOnly Property SelectedItem As ValueListItem
            Get
                Return TryCast(MyBase.SelectedItem, ValueListItem)
            End Get
        End Property
        Public Shadows Property DropDownStyle As DropDownStyle
            Get
                Return If(MyBase.DropDownStyle = ComboBoxStyle.DropDown, Infragistics.Win.DropDownStyle.DropDown, CType(0, Infragistics.Win.DropDownStyle))
            End Get
            Set(ByVal value As DropDownStyle)
                MyBase.DropDownStyle = If(value = Infragistics.Win.DropDownStyle.DropDown, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            End Set
        End Property
        Private Sub ItemsChanged() Handles _items.Changed
            Dim sel As Object = MyBase.SelectedItem
            MyBase.Items.Clear()
            For Each it As ValueListItem In _items
                MyBase.Items.Add(it)
            Next
            If sel IsNot Nothing AndAlso _items.Contains(CType(sel, ValueListItem)) Then MyBase.SelectedItem = sel
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub
        ''' <summary>Draws each item in its own Appearance.ForeColor when one is set.</summary>
        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then
                Dim it As ValueListItem = CType(MyBase.Items(e.Index), ValueListItem)
                ' Only each item's Appearance.ForeColor is used, and the combo's own Appearance is
                ' never read, unlike Infragistics, which also applies back colors and fonts.
                Dim c As Color = If(it.Appearance.ForeColor.IsEmpty OrElse (e.State And DrawItemState.Selected) <> 0, e.ForeColor, it.Appearance.ForeColor)
                TextRenderer.DrawText(e.Graphics, it.ToString(), e.Font, e.Bounds, c, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            End If
            e.DrawFocusRectangle()
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.FormattedLinkLabel

    ''' <summary>A one-line text box used as a number box; a spin button added to ButtonsRight shows up/down buttons.</summary>
    Public Class UltraFormattedTextEditor
        Inherits UserControl
        ''' <summary>
        ''' The text sits in a plain TextBox, so any formatting markup shows as typed, unlike the
        ''' Infragistics control, which renders its value as formatted text.
        ''' </summary>
        Private WithEvents _box As New TextBox With {.Dock = DockStyle.Fill, .BorderStyle = System.Windows.Forms.BorderStyle.None}
        Private WithEvents _spin As New UltraWinEditors.SpinButtons With {.Dock = DockStyle.Right, .Width = 15, .Visible = False}
        Private WithEvents _buttons As New UltraWinEditors.EditorButtonsCollection
        Public Event ValueChanged As EventHandler
        Public Event EditorSpinButtonClick(ByVal sender As Object, ByVal e As UltraWinEditors.SpinButtonClickEventArgs)
        Public Property Appearance As Appearance
        Public Property UseAppStyling As Boolean
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseOsThemes As DefaultableBoolean

        Public Sub New()
            BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Controls.Add(_box)
            Controls.Add(_spin)
        End Sub
        Public ReadOnly Property ButtonsRight As UltraWinEditors.EditorButtonsCollection
            Get
                Return _buttons
            End Get
        End Property
        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return If(_box Is Nothing, "", _box.Text)
            End Get
            Set(ByVal v As String)
                If _box IsNot Nothing Then _box.Text = v
            End Set
        End Property
        Public Property Value As Object
            Get
                Return _box.Text
            End Get
            Set(ByVal v As Object)
                _box.Text = If(v Is Nothing OrElse TypeOf v Is DBNull, "", CStr(v))
            End Set
        End Property
        Private Sub ButtonsChanged() Handles _buttons.Changed
            ' Adding any item, spin button or not, shows the up/down pair, and removing items
            ' never hides it, as only InsertItem raises Changed; in Infragistics each added button
            ' shows as its own kind.
            _spin.Visible = True
        End Sub
        Private Sub BoxTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _box.TextChanged
            OnTextChanged(e)
            RaiseEvent ValueChanged(Me, e)
        End Sub
        Private Sub Spun(ByVal up As Boolean) Handles _spin.Spin
            RaiseEvent EditorSpinButtonClick(Me, New UltraWinEditors.SpinButtonClickEventArgs(If(up, UltraWinEditors.SpinButtonItem.NextItem, UltraWinEditors.SpinButtonItem.PreviousItem)))
        End Sub
        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            _box.Focus()
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinEditors
    ''' <summary>The up/down pair drawn at an editor's right edge.</summary>
    Friend Class SpinButtons
        Inherits Control
        Public Event Spin(ByVal up As Boolean)
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim h As Integer = Height \ 2
            ControlPaint.DrawScrollButton(e.Graphics, New Rectangle(0, 0, Width, h), ScrollButton.Up, ButtonState.Normal)
            ControlPaint.DrawScrollButton(e.Graphics, New Rectangle(0, h, Width, Height - h), ScrollButton.Down, ButtonState.Normal)
        End Sub
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso Parent IsNot Nothing AndAlso Parent.Enabled Then RaiseEvent Spin(e.Y < Height \ 2)
        End Sub
    End Class
End Namespace

Namespace Infragistics.Win.Misc

    Public Enum GroupBoxBorderStyle
        Standard = 1
        Etched = 2
        ColumnSet = 3
        Custom = 4
        Rounded = 5
        RoundedCorner = 6
        RoundedRaised = 7
        RoundedSolid = 8
    End Enum

    Public Enum GroupBoxCaptionAlignment
        BaseLine = 1
        Far = 2
        Justify = 3
    End Enum

    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New Appearance
        Public ReadOnly Property HeaderAppearance As New Appearance
        ''' <summary>
        ''' BorderStyle, CaptionAlignment and both appearances are only stored, and the standard
        ''' GroupBox frame is drawn, unlike Infragistics, which draws the chosen rounded or etched
        ''' styles.
        ''' </summary>
        Public Property BorderStyle As GroupBoxBorderStyle
        Public Property CaptionAlignment As GroupBoxCaptionAlignment
        Public Property UseAppStyling As Boolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraPanelClientArea
        Inherits Panel
    End Class

    ''' <summary>A panel whose children go into ClientArea, a panel filling it.</summary>
    Public Class UltraPanel
        Inherits Panel
        Public ReadOnly Property ClientArea As New UltraPanelClientArea With {.Dock = DockStyle.Fill}
        Public Property Appearance As Appearance
        ''' <summary>
        ''' Appearance and BorderStyle are only stored and don't change how the panel draws, unlike
        ''' Infragistics, which applies them.
        ''' </summary>
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Public Property UseAppStyling As Boolean
        Public Property UseOsThemes As DefaultableBoolean
        Public Sub New()
            Controls.Add(ClientArea)
        End Sub
        Public Shadows Property AutoScroll As Boolean
            Get
                Return ClientArea.AutoScroll
            End Get
            Set(ByVal value As Boolean)
                ClientArea.AutoScroll = value
            End Set
        End Property
    End Class

End Namespace
