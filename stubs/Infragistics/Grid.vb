' Stand-in for the Infragistics WinForms grid (UltraGrid and its layout, bands, columns, rows and cells), built on a DataGridView.
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    Public Enum Activation
        AllowEdit = 0
        NoEdit = 2
    End Enum
    Public Enum AllowColSwapping
        NotAllowed = 1
    End Enum
    Public Enum AutoFitStyle
        ExtendLastColumn = 1
    End Enum
    Public Enum ButtonDisplayStyle
        Always = 1
    End Enum
    Public Enum CellClickAction
        EditAndSelectText = 1
    End Enum
    Public Enum ColumnAutoSizeMode
        AllRowsInBand = 1
    End Enum
    Public Enum ColumnStyle
        [Default] = 0
        Button = 1
        DropDownValidate = 2
    End Enum
    Public Enum HeaderClickAction
        SortMulti = 1
    End Enum
    Public Enum Nullable
        EmptyString = 1
    End Enum
    Public Enum RefreshRow
        FireInitializeRow = 1
        RefreshDisplay = 2
        ReloadData = 3
    End Enum
    Public Enum ScrollBounds
        ScrollToFill = 1
    End Enum
    Public Enum ScrollStyle
        Immediate = 1
    End Enum

    Public Class CellEventArgs
        Inherits EventArgs
        Public ReadOnly Property Cell As UltraGridCell
        Public Sub New(ByVal cell As UltraGridCell)
            Me.Cell = cell
        End Sub
    End Class

    Public Class InitializeRowEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As UltraGridRow
        Public Sub New(ByVal row As UltraGridRow)
            Me.Row = row
        End Sub
    End Class

    Public Class BeforeCellUpdateEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Cell As UltraGridCell
        Public ReadOnly Property NewValue As Object
        Public Sub New(ByVal cell As UltraGridCell, ByVal newValue As Object)
            Me.Cell = cell
            Me.NewValue = newValue
        End Sub
    End Class

    Public Class HeaderBase
        Friend Column As UltraGridColumn
        Private _caption As String
        Public Property Caption As String
            Get
                Return If(_caption, If(Column Is Nothing, "", Column.Key))
            End Get
            Set(ByVal value As String)
                _caption = value
                If Column IsNot Nothing AndAlso Column.Col IsNot Nothing Then Column.Col.HeaderText = Caption
            End Set
        End Property
    End Class

    Public Class ColumnHeader
        Inherits HeaderBase
        ''' <summary>
        ''' VisiblePosition is only stored in this stub and never moves the grid column, unlike
        ''' Infragistics, where it sets the column's place in the band's header order.
        ''' </summary>
        Public Property VisiblePosition As Integer
    End Class

    ''' <summary>A column's settings, kept by key across bindings and pushed onto the grid column (Col) showing it.</summary>
    Public Class UltraGridColumn
        Friend Grid As UltraGrid
        Friend Col As DataGridViewColumn
        Friend IndexValue As Integer = -1
        Friend WidthValue As Integer = 100
        Private _hidden, _locked As Boolean, _minWidth As Integer = 2
        Private _style As ColumnStyle, _valueList As ValueList, _autoSize As ColumnAutoSizeMode
        Public ReadOnly Property Key As String
        Public ReadOnly Property Header As ColumnHeader
        Public ReadOnly Property CellButtonAppearance As New Appearance
        Public Property ButtonDisplayStyle As ButtonDisplayStyle
        ''' <summary>
        ''' ButtonDisplayStyle and Nullable are only stored here and nothing reads them. An emptied
        ''' cell always writes an empty string to a String property and DBNull or Nothing to any
        ''' other, whatever Nullable says, unlike Infragistics, where Nullable decides what an empty
        ''' cell stores.
        ''' </summary>
        Public Property Nullable As Nullable
        Public Property CellActivation As Activation

        Public Sub New(ByVal key As String)
            Me.Key = key
            Header = New ColumnHeader With {.Column = Me}
        End Sub
        Public ReadOnly Property Index As Integer
            Get
                Return IndexValue
            End Get
        End Property
        Public Property Hidden As Boolean
            Get
                Return _hidden
            End Get
            Set(ByVal value As Boolean)
                _hidden = value : Apply()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return If(Col Is Nothing, WidthValue, Col.Width)
            End Get
            Set(ByVal value As Integer)
                WidthValue = value : Apply()
            End Set
        End Property
        Public Property MinWidth As Integer
            Get
                Return _minWidth
            End Get
            Set(ByVal value As Integer)
                _minWidth = value : Apply()
            End Set
        End Property
        Public Property LockedWidth As Boolean
            Get
                Return _locked
            End Get
            Set(ByVal value As Boolean)
                _locked = value : Apply()
            End Set
        End Property
        ''' <summary>AllRowsInBand sizes the column to its widest cell at once.</summary>
        Public Property AutoSizeMode As ColumnAutoSizeMode
            Get
                Return _autoSize
            End Get
            Set(ByVal value As ColumnAutoSizeMode)
                _autoSize = value
                ' The column is resized as soon as the mode is set. Infragistics uses AutoSizeMode
                ' only when a column is autosized, as when the user double-clicks a header edge or
                ' PerformAutoResize is called. WidthValue then keeps the measured width for later
                ' rebinds.
                If value = ColumnAutoSizeMode.AllRowsInBand AndAlso Col IsNot Nothing AndAlso Col.DataGridView IsNot Nothing Then
                    Try
                        Col.DataGridView.AutoResizeColumn(Col.Index, DataGridViewAutoSizeColumnMode.AllCells)
                    Catch
                    End Try
                    WidthValue = Col.Width
                End If
            End Set
        End Property
        Public Property Style As ColumnStyle
            Get
                Return _style
            End Get
            Set(ByVal value As ColumnStyle)
                _style = value
                If Grid IsNot Nothing Then Grid.RebuildColumn(Me)
            End Set
        End Property
        Public Property ValueList As ValueList
            Get
                Return _valueList
            End Get
            Set(ByVal value As ValueList)
                _valueList = value
                If Grid IsNot Nothing Then Grid.RebuildColumn(Me)
            End Set
        End Property

        Friend Sub Apply()
            If Col Is Nothing Then Return
            Col.HeaderText = Header.Caption
            Col.Visible = Not _hidden
            Col.MinimumWidth = Math.Max(2, _minWidth)
            Col.Width = Math.Max(Col.MinimumWidth, WidthValue)
            Col.Resizable = If(_locked, DataGridViewTriState.False, DataGridViewTriState.NotSet)
        End Sub
    End Class

    Public Class ColumnsCollection
        Friend ReadOnly List As New List(Of UltraGridColumn)
        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridColumn
            Get
                Return List(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridColumn
            Get
                Dim c As UltraGridColumn = Find(key)
                If c Is Nothing Then Throw New ArgumentException("No column with key '" & key & "'.")
                Return c
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Sub AddRange(ByVal columns() As Object)
            For Each c As UltraGridColumn In columns
                c.IndexValue = List.Count
                List.Add(c)
            Next
        End Sub
        Friend Function Find(ByVal key As String) As UltraGridColumn
            For Each c As UltraGridColumn In List
                If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function
    End Class

    Public Class UltraGridBand
        Friend Grid As UltraGrid
        Private _colHeaders As Boolean = True
        Public ReadOnly Property Key As String
        Public ReadOnly Property Columns As New ColumnsCollection
        ''' <summary>
        ''' HeaderVisible is only stored and shows no band header here, unlike Infragistics, where
        ''' it shows the band's caption above its column headers.
        ''' </summary>
        Public Property HeaderVisible As Boolean
        ''' <summary>
        ''' parentIndex is ignored, so a band never becomes a child band and only band 0 is ever
        ''' bound, unlike Infragistics, where parentIndex names the parent band.
        ''' </summary>
        Public Sub New(ByVal key As String, ByVal parentIndex As Integer)
            Me.Key = key
        End Sub
        Public Property ColHeadersVisible As Boolean
            Get
                Return _colHeaders
            End Get
            Set(ByVal value As Boolean)
                _colHeaders = value
                If Grid IsNot Nothing Then Grid.ColumnHeadersVisible = value
            End Set
        End Property
    End Class

    ''' <summary>The grid's bands; a designer band added here takes the place of the empty default band.</summary>
    Public Class BandsCollection
        Private ReadOnly _grid As UltraGrid
        Private ReadOnly _list As New List(Of UltraGridBand)
        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
            Add(New UltraGridBand("Band 0", -1))
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridBand
            Get
                Return _list(index)
            End Get
        End Property
        Public Sub Add(ByVal band As UltraGridBand)
            band.Grid = _grid
            If _list.Count = 1 AndAlso _list(0).Columns.Count = 0 Then _list(0) = band Else _list.Add(band)
        End Sub
    End Class

    Public Class GroupByBox
        Public Property Appearance As Appearance
        Public Property BandLabelAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property PromptAppearance As Appearance
    End Class

    ''' <summary>
    ''' Every setting here is only stored and the grid never reads them, so appearances, row
    ''' selectors, borders, cell padding and click actions keep DataGridView defaults, unlike
    ''' Infragistics, which applies them. HeaderClickAction.SortMulti does not sort because
    ''' MakeColumn makes every column NotSortable.
    ''' </summary>
    Public Class UltraGridOverride
        Public Property ActiveCellAppearance As New Appearance
        Public Property ActiveRowAppearance As New Appearance
        Public Property AllowColSwapping As AllowColSwapping
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CardAreaAppearance As New Appearance
        Public Property CellAppearance As New Appearance
        Public Property CellClickAction As CellClickAction
        Public Property CellPadding As Integer
        Public Property GroupByRowAppearance As New Appearance
        Public Property HeaderAppearance As New Appearance
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As HeaderStyle
        Public Property RowAppearance As New Appearance
        Public Property RowSelectorAppearance As New Appearance
        Public Property RowSelectors As DefaultableBoolean
        Public Property TemplateAddRowAppearance As New Appearance
    End Class

    ''' <summary>Hit testing: the row and column header under a point of the grid.</summary>
    Public Class UltraGridUIElement
        Private ReadOnly _grid As UltraGrid
        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub
        Public Function ElementFromPoint(ByVal p As Point) As UIElement
            Dim h As DataGridView.HitTestInfo = _grid.HitTest(p.X, p.Y)
            Dim row As UltraGridRow = Nothing, header As ColumnHeader = Nothing
            If h.RowIndex >= 0 AndAlso h.RowIndex < _grid.Rows.Count Then row = _grid.Rows(h.RowIndex)
            If h.Type = DataGridViewHitTestType.ColumnHeader AndAlso h.ColumnIndex >= 0 Then header = _grid.ColumnOf(h.ColumnIndex).Header
            Return New UIElement(row, header)
        End Function
    End Class

    ''' <summary>
    ''' Apart from Bands and UIElement, the layout's settings, including GroupByBox, AutoFitStyle,
    ''' caption, border and scroll options, are only stored and change nothing on screen, unlike
    ''' Infragistics, which applies them to the grid.
    ''' </summary>
    Public Class UltraGridLayout
        Public ReadOnly Property Bands As BandsCollection
        Public ReadOnly Property Override As New UltraGridOverride
        Public ReadOnly Property GroupByBox As New GroupByBox
        Public ReadOnly Property UIElement As UltraGridUIElement
        Public Property Appearance As Appearance
        Public Property AutoFitStyle As AutoFitStyle
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Friend Sub New(ByVal grid As UltraGrid)
            Bands = New BandsCollection(grid)
            UIElement = New UltraGridUIElement(grid)
        End Sub
        Public ReadOnly Property BandsSerializer As BandsCollection
            Get
                Return Bands
            End Get
        End Property
    End Class

    Public Class UltraGridCell
        Private ReadOnly _grid As UltraGrid
        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property Column As UltraGridColumn
        ''' <summary>
        ''' Style on one cell is only stored and does not change that cell's editor, unlike
        ''' Infragistics, where it overrides the column's style for the cell.
        ''' </summary>
        Public Property Style As ColumnStyle
        Friend Sub New(ByVal grid As UltraGrid, ByVal row As UltraGridRow, ByVal column As UltraGridColumn)
            _grid = grid : Me.Row = row : Me.Column = column
        End Sub
        Private ReadOnly Property Base As DataGridViewCell
            Get
                Return _grid.BaseRow(Row.Index).Cells(Column.Col.Index)
            End Get
        End Property
        ''' <summary>NoEdit makes this cell read-only; AllowEdit leaves it to its column.</summary>
        Public Property Activation As Activation
            Get
                Return If(Base.ReadOnly, Activation.NoEdit, Activation.AllowEdit)
            End Get
            Set(ByVal v As Activation)
                Base.ReadOnly = (v = Activation.NoEdit) OrElse Column.Col.ReadOnly
            End Set
        End Property
        Public Property Value As Object
            Get
                Return Base.Value
            End Get
            Set(ByVal v As Object)
                Base.Value = v
            End Set
        End Property
        ''' <summary>The text shown, or being edited when this is the cell in edit mode.</summary>
        Public ReadOnly Property Text As String
            Get
                Dim c As DataGridViewCell = Base, cur As DataGridViewCell = _grid.CurrentCell
                If cur IsNot Nothing AndAlso cur.RowIndex = c.RowIndex AndAlso cur.ColumnIndex = c.ColumnIndex AndAlso _grid.IsCurrentCellInEditMode AndAlso _grid.EditingControl IsNot Nothing Then Return _grid.EditingControl.Text
                Dim f As Object = c.FormattedValue
                Return If(f Is Nothing, "", f.ToString())
            End Get
        End Property
    End Class

    Public Class UltraGridRow
        Private ReadOnly _grid As UltraGrid
        Public ReadOnly Property Index As Integer
        Friend Sub New(ByVal grid As UltraGrid, ByVal index As Integer)
            _grid = grid : Me.Index = index
        End Sub
        ''' <summary>The cell in the column with this key (String) or index (Integer).</summary>
        Public ReadOnly Property Cells(ByVal key As Object) As UltraGridCell
            Get
                Dim cols As ColumnsCollection = _grid.DisplayLayout.Bands(0).Columns
                Return New UltraGridCell(_grid, Me, If(TypeOf key Is String, cols(CStr(key)), cols(CInt(key))))
            End Get
        End Property
    End Class

    Public Class RowsCollection
        Private ReadOnly _grid As UltraGrid
        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _grid.BaseRowCount
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                If index < 0 OrElse index >= Count Then Throw New ArgumentOutOfRangeException("index")
                Return New UltraGridRow(_grid, index)
            End Get
        End Property
        ''' <summary>ReloadData rebuilds the rows from the data source; the other actions re-read the shown values.</summary>
        Public Sub Refresh(ByVal action As RefreshRow, Optional ByVal fireInitializeRow As Boolean = False)
            If action = RefreshRow.ReloadData Then _grid.LoadRows() Else _grid.ReadValues(action = RefreshRow.FireInitializeRow)
        End Sub
    End Class

    ''' <summary>
    ''' A DataGridView showing the rows of DataSource (a DataTable, DataView or IList, with ITypedList columns when
    ''' given). Rows are copied in and edits written back through the property descriptors, so lists without change
    ''' notification show their current values after Rows.Refresh or Refresh.
    ''' </summary>
    Public Class UltraGrid
        Inherits DataGridView
        Private _source As Object, _list As IList, _props As PropertyDescriptorCollection
        Private _loading As Boolean, _active As Integer = -1
        Private WithEvents _combo As ComboBox
        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public Shadows ReadOnly Property Rows As RowsCollection
        ''' <summary>
        ''' UseAppStyling and UseOsThemes are only stored and no styling or theme follows from them,
        ''' unlike Infragistics, where they decide whether application styling and operating system
        ''' themes are drawn.
        ''' </summary>
        Public Property UseAppStyling As Boolean
        Public Property UseOsThemes As DefaultableBoolean
        Public Event ClickCellButton(ByVal sender As Object, ByVal e As CellEventArgs)
        Public Event AfterCellListCloseUp(ByVal sender As Object, ByVal e As CellEventArgs)
        Public Event AfterRowActivate As EventHandler
        Public Event InitializeRow(ByVal sender As Object, ByVal e As InitializeRowEventArgs)
        Public Event BeforeCellUpdate(ByVal sender As Object, ByVal e As BeforeCellUpdateEventArgs)

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            Rows = New RowsCollection(Me)
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AutoGenerateColumns = False
            MultiSelect = False
            EditMode = DataGridViewEditMode.EditOnEnter
            BackgroundColor = SystemColors.Window
        End Sub

        Friend ReadOnly Property BaseRowCount As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property
        Friend Function BaseRow(ByVal index As Integer) As DataGridViewRow
            Return MyBase.Rows(index)
        End Function
        Friend Function ColumnOf(ByVal baseIndex As Integer) As UltraGridColumn
            Return DisplayLayout.Bands(0).Columns.Find(Columns(baseIndex).Name)
        End Function

        Public Shadows Property DataSource As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                _source = value
                Bind()
            End Set
        End Property

        Public Property ActiveRow As UltraGridRow
            Get
                Return If(_active >= 0 AndAlso _active < MyBase.Rows.Count, Rows(_active), Nothing)
            End Get
            Set(ByVal value As UltraGridRow)
                SetActive(If(value Is Nothing, -1, value.Index))
            End Set
        End Property

        Private Sub Bind()
            Dim band As UltraGridBand = DisplayLayout.Bands(0)
            _loading = True
            MyBase.Rows.Clear()
            MyBase.Columns.Clear()
            For Each c As UltraGridColumn In band.Columns.List
                c.Col = Nothing
            Next
            _list = Nothing : _props = Nothing
            If _source IsNot Nothing Then
                _list = TryCast(ListBindingHelper.GetList(_source), IList)
                _props = If(TypeOf _list Is ITypedList, CType(_list, ITypedList).GetItemProperties(Nothing), ListBindingHelper.GetListItemProperties(_source))
                Dim cols As New List(Of UltraGridColumn)
                For Each pd As PropertyDescriptor In _props
                    Dim c As UltraGridColumn = band.Columns.Find(pd.Name)
                    If c Is Nothing Then c = New UltraGridColumn(pd.Name)
                    c.Grid = Me : c.IndexValue = cols.Count
                    cols.Add(c)
                Next
                band.Columns.List.Clear()
                band.Columns.List.AddRange(cols)
                For Each c As UltraGridColumn In cols
                    MyBase.Columns.Add(MakeColumn(c))
                Next
            End If
            _loading = False
            _active = -1
            LoadRows()
        End Sub

        Private Function MakeColumn(ByVal c As UltraGridColumn) As DataGridViewColumn
            Dim pd As PropertyDescriptor = _props.Find(c.Key, True)
            Dim col As DataGridViewColumn
            If c.Style = ColumnStyle.Button Then
                col = New DataGridViewButtonColumn
            ElseIf c.ValueList IsNot Nothing Then
                Dim cb As New DataGridViewComboBoxColumn
                For Each it As ValueListItem In c.ValueList.ValueListItems
                    cb.Items.Add(it.ToString())
                Next
                col = cb
            ElseIf pd IsNot Nothing AndAlso pd.PropertyType Is GetType(Boolean) Then
                col = New DataGridViewCheckBoxColumn
            Else
                col = New DataGridViewTextBoxColumn
            End If
            col.Name = c.Key
            col.SortMode = DataGridViewColumnSortMode.NotSortable
            col.ReadOnly = pd Is Nothing OrElse pd.IsReadOnly OrElse c.CellActivation = Activation.NoEdit
            c.Col = col
            c.Apply()
            Return col
        End Function

        ''' <summary>Puts a grid column of the right kind (button, drop-down, plain) in place of the old one.</summary>
        Friend Sub RebuildColumn(ByVal c As UltraGridColumn)
            If c.Col Is Nothing OrElse c.Col.DataGridView IsNot Me Then Return
            Dim i As Integer = c.Col.Index
            c.WidthValue = c.Col.Width
            _loading = True
            MyBase.Columns.RemoveAt(i)
            MyBase.Columns.Insert(i, MakeColumn(c))
            _loading = False
            ReadValues()
        End Sub

        Friend Sub LoadRows()
            If IsCurrentCellInEditMode Then EndEdit()
            _loading = True
            MyBase.Rows.Clear()
            If _list IsNot Nothing AndAlso MyBase.Columns.Count > 0 AndAlso _list.Count > 0 Then
                MyBase.Rows.Add(_list.Count)
                For r As Integer = 0 To _list.Count - 1
                    ReadRow(r)
                Next
            End If
            _loading = False
            FireInitializeRows()
            Dim target As Integer = If(MyBase.Rows.Count = 0, -1, Math.Max(0, Math.Min(_active, MyBase.Rows.Count - 1)))
            SetActive(target, True)
        End Sub

        Friend Sub ReadValues(Optional ByVal fireInitializeRow As Boolean = False)
            If _list Is Nothing Then Return
            If _list.Count <> MyBase.Rows.Count Then LoadRows() : Return
            _loading = True
            For r As Integer = 0 To _list.Count - 1
                ReadRow(r)
            Next
            _loading = False
            If fireInitializeRow Then FireInitializeRows()
            Invalidate()
        End Sub

        Private Sub FireInitializeRows()
            For r As Integer = 0 To MyBase.Rows.Count - 1
                RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(Rows(r)))
            Next
        End Sub

        Private Sub ReadRow(ByVal r As Integer)
            Dim item As Object = _list(r), cur As DataGridViewCell = CurrentCell
            For Each col As DataGridViewColumn In MyBase.Columns
                If IsCurrentCellInEditMode AndAlso cur IsNot Nothing AndAlso cur.RowIndex = r AndAlso cur.ColumnIndex = col.Index Then Continue For
                Dim pd As PropertyDescriptor = _props.Find(col.Name, True)
                MyBase.Rows(r).Cells(col.Index).Value = If(pd Is Nothing, Nothing, pd.GetValue(item))
            Next
        End Sub

        Private Sub SetActive(ByVal index As Integer, Optional ByVal force As Boolean = False)
            Dim changed As Boolean = (index <> _active) OrElse force
            _active = index
            If index >= 0 Then
                Dim col As DataGridViewColumn = Nothing
                For Each c As DataGridViewColumn In MyBase.Columns
                    If c.Visible AndAlso (col Is Nothing OrElse c.DisplayIndex < col.DisplayIndex) Then col = c
                Next
                If col IsNot Nothing AndAlso (CurrentCell Is Nothing OrElse CurrentCell.RowIndex <> index) Then
                    _loading = True
                    Try
                        CurrentCell = MyBase.Rows(index).Cells(col.Index)
                    Catch
                    End Try
                    _loading = False
                End If
                If changed Then RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>The base grid moves to the first cell when its handle or binding context is made; the active row is kept.</summary>
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            Dim a As Integer = _active
            _loading = True
            MyBase.OnHandleCreated(e)
            _loading = False
            _active = a : SetActive(a)
        End Sub
        Protected Overrides Sub OnBindingContextChanged(ByVal e As EventArgs)
            Dim a As Integer = _active
            _loading = True
            MyBase.OnBindingContextChanged(e)
            _loading = False
            _active = a : SetActive(a)
        End Sub

        Public Overrides Sub Refresh()
            ReadValues()
            MyBase.Refresh()
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If _loading OrElse CurrentCell Is Nothing OrElse CurrentCell.RowIndex = _active Then Return
            _active = CurrentCell.RowIndex
            RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
            MyBase.OnCellValidating(e)
            If _loading OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not IsCurrentCellDirty Then Return
            Dim a As New BeforeCellUpdateEventArgs(Rows(e.RowIndex).Cells(ColumnOf(e.ColumnIndex).Key), e.FormattedValue)
            RaiseEvent BeforeCellUpdate(Me, a)
            If a.Cancel Then CancelEdit()
        End Sub

        ''' <summary>Writes an edited value to the data item and re-reads its row.</summary>
        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If _loading OrElse _list Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex >= _list.Count Then Return
            Dim pd As PropertyDescriptor = _props.Find(Columns(e.ColumnIndex).Name, True)
            If pd Is Nothing OrElse pd.IsReadOnly Then Return
            Dim item As Object = _list(e.RowIndex), v As Object = MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim t As Type = If(System.Nullable.GetUnderlyingType(pd.PropertyType), pd.PropertyType)
            Try
                If v Is Nothing OrElse TypeOf v Is DBNull Then
                    v = If(t Is GetType(String), CObj(""), If(TypeOf item Is DataRowView, CObj(DBNull.Value), Nothing))
                ElseIf Not t.IsInstanceOfType(v) AndAlso t IsNot GetType(Object) Then
                    v = Convert.ChangeType(v, t)
                End If
                If Object.Equals(pd.GetValue(item), v) Then Return
                pd.SetValue(item, v)
                If TypeOf item Is IEditableObject Then CType(item, IEditableObject).EndEdit()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
            _loading = True
            ReadRow(e.RowIndex)
            _loading = False
            RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(Rows(e.RowIndex)))
        End Sub

        Protected Overrides Sub OnCellClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then Return
            Dim key As String = Columns(e.ColumnIndex).Name, row As Integer = e.RowIndex
            Dim raise As MethodInvoker =
                Sub()
                    If row >= BaseRowCount Then Return
                    SetActive(row)
                    RaiseEvent ClickCellButton(Me, New CellEventArgs(Rows(row).Cells(key)))
                End Sub
            If IsHandleCreated Then BeginInvoke(raise) Else raise()
        End Sub

        Protected Overrides Sub OnEditingControlShowing(ByVal e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            _combo = TryCast(e.Control, ComboBox)
        End Sub

        Private Sub ComboClosed(ByVal sender As Object, ByVal e As EventArgs) Handles _combo.DropDownClosed
            Dim cur As DataGridViewCell = CurrentCell
            If cur Is Nothing OrElse Not IsCurrentCellInEditMode Then Return
            Try
                CommitEdit(DataGridViewDataErrorContexts.Commit)
            Catch
            End Try
            RaiseEvent AfterCellListCloseUp(Me, New CellEventArgs(Rows(cur.RowIndex).Cells(ColumnOf(cur.ColumnIndex).Key)))
        End Sub

        ''' <summary>Button cells show their column's CellButtonAppearance.Image.</summary>
        Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.Handled OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then Return
            Dim c As UltraGridColumn = ColumnOf(e.ColumnIndex)
            Dim img As Image = If(c Is Nothing, Nothing, TryCast(c.CellButtonAppearance.Image, Image))
            If img Is Nothing Then Return
            e.Paint(e.CellBounds, DataGridViewPaintParts.All)
            Dim b As Rectangle = e.CellBounds
            e.Graphics.DrawImage(img, b.X + (b.Width - img.Width) \ 2, b.Y + (b.Height - img.Height) \ 2, img.Width, img.Height)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
            MyBase.OnDataError(False, e)
        End Sub
    End Class

End Namespace
