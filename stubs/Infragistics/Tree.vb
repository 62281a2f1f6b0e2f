' Stand-in for the Infragistics WinForms tree (UltraTree with column sets, nodes and cells), built on a TreeView.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinTree

    Public Enum NodeLayoutLabelPosition
        Top = 1
        Left = 2
    End Enum

    Public Enum ViewStyle
        FreeForm = 1
    End Enum

    Public Class UltraTreeNodeColumnLayoutInfo
        Public Property PreferredLabelSize As Size
        Public Property PreferredCellSize As Size
    End Class

    Public Class UltraTreeNodeColumn
        Public Property Key As String
        Public Property DataType As Type
        Public Property Format As String
        Public ReadOnly Property CellAppearance As New Appearance
        Public ReadOnly Property LayoutInfo As New UltraTreeNodeColumnLayoutInfo
    End Class

    Public Class UltraTreeNodeColumnsCollection
        Inherits Collection(Of UltraTreeNodeColumn)
    End Class

    Public Class UltraTreeColumnSet
        Public Property Key As String
        Public ReadOnly Property Columns As New UltraTreeNodeColumnsCollection
        Public ReadOnly Property ColumnHeaderAppearance As New Appearance
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property LabelPosition As NodeLayoutLabelPosition
        Public Property ShowSortIndicators As DefaultableBoolean
    End Class

    Public Class UltraTreeColumnSetsCollection
        Inherits KeyedCollection(Of String, UltraTreeColumnSet)
        Protected Overrides Function GetKeyForItem(ByVal item As UltraTreeColumnSet) As String
            Return item.Key
        End Function
    End Class

    Public Class UltraTreeColumnSettings
        Public ReadOnly Property ColumnSets As New UltraTreeColumnSetsCollection
        Public Property RootColumnSet As UltraTreeColumnSet
    End Class

    Public Class Override
        Public Property ColumnSet As UltraTreeColumnSet
    End Class

    Public Class UltraTreeNodeCell
        Private ReadOnly _node As UltraTreeNode
        Private _value As Object
        Friend Sub New(ByVal node As UltraTreeNode)
            _node = node
        End Sub
        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(ByVal v As Object)
                _value = v
                _node.UpdateText()
            End Set
        End Property
    End Class

    ''' <summary>A tree node whose cells are shown side by side, formatted by the columns of its column set.</summary>
    Public Class UltraTreeNode
        Inherits TreeNode
        Private ReadOnly _cells As New List(Of UltraTreeNodeCell)
        Public ReadOnly Property Override As New Override
        Public Sub New()
        End Sub
        Public Sub New(ByVal key As String)
            Name = key
        End Sub
        Public ReadOnly Property Cells(ByVal index As Integer) As UltraTreeNodeCell
            Get
                While _cells.Count <= index
                    _cells.Add(New UltraTreeNodeCell(Me))
                End While
                Return _cells(index)
            End Get
        End Property
        ''' <summary>The first cell's text when the node has cells.</summary>
        Public Shadows Property Text As String
            Get
                Return If(_cells.Count > 0, CellText(0), MyBase.Text)
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
            End Set
        End Property
        Public Shadows ReadOnly Property Parent As UltraTreeNode
            Get
                Return TryCast(MyBase.Parent, UltraTreeNode)
            End Get
        End Property
        Public Property Selected As Boolean
            Get
                Return IsSelected
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso TreeView IsNot Nothing Then TreeView.SelectedNode = Me
            End Set
        End Property
        Private Function CellText(ByVal i As Integer) As String
            Dim v As Object = _cells(i).Value
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Dim cs As UltraTreeColumnSet = Override.ColumnSet
            Dim fmt As String = If(cs IsNot Nothing AndAlso i < cs.Columns.Count, cs.Columns(i).Format, Nothing)
            If Not String.IsNullOrEmpty(fmt) AndAlso TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(fmt, Nothing)
            Return v.ToString()
        End Function
        Friend Sub UpdateText()
            Dim parts(_cells.Count - 1) As String
            For i As Integer = 0 To _cells.Count - 1
                parts(i) = CellText(i)
            Next
            ' The node shows its cells as one TreeView label, joined by four spaces. Column
            ' widths, headers, cell appearances and BorderStyleCell are not applied, whereas the
            ' Infragistics tree lays the cells out in columns.
            MyBase.Text = String.Join("    ", parts)
        End Sub
    End Class

    Public Class SelectedNodesCollection
        Private ReadOnly _tree As UltraTree
        Private ReadOnly _nodes As New List(Of UltraTreeNode)
        Friend Sub New(ByVal tree As UltraTree)
            _tree = tree
            Dim n As UltraTreeNode = TryCast(tree.SelectedNode, UltraTreeNode)
            If n IsNot Nothing Then _nodes.Add(n)
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraTreeNode
            Get
                Return _nodes(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _nodes.Count
            End Get
        End Property
        Public Sub Clear()
            _nodes.Clear()
            _tree.SelectedNode = Nothing
        End Sub
    End Class

    Public Class SelectEventArgs
        Inherits EventArgs
        Public ReadOnly Property NewSelections As SelectedNodesCollection
        Public Sub New(ByVal newSelections As SelectedNodesCollection)
            Me.NewSelections = newSelections
        End Sub
    End Class

    ''' <summary>A TreeView with one selected node; dragging a node starts SelectionDragStart.</summary>
    Public Class UltraTree
        Inherits TreeView
        Private ReadOnly _levels As New Dictionary(Of Integer, Override)
        Public ReadOnly Property ColumnSettings As New UltraTreeColumnSettings
        Public ReadOnly Property Appearance As New Appearance
        Public Property ViewStyle As ViewStyle
        Public Shadows Event AfterSelect(ByVal sender As Object, ByVal e As SelectEventArgs)
        Public Event SelectionDragStart As EventHandler

        Public Sub New()
            HideSelection = False
        End Sub
        ''' <summary>
        ''' An Override made here is only kept, since CellText reads each node's own Override. A
        ''' level's ColumnSet therefore formats nothing, unlike Infragistics, where a level override
        ''' applies to every node on that level.
        ''' </summary>
        Public ReadOnly Property NodeLevelOverrides(ByVal level As Integer) As Override
            Get
                If Not _levels.ContainsKey(level) Then _levels(level) = New Override
                Return _levels(level)
            End Get
        End Property
        ''' <summary>
        ''' Each read builds a new snapshot with at most the TreeView's single SelectedNode, so
        ''' Clear only deselects that node. The Infragistics tree can hold several selected nodes.
        ''' </summary>
        Public ReadOnly Property SelectedNodes As SelectedNodesCollection
            Get
                Return New SelectedNodesCollection(Me)
            End Get
        End Property
        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent AfterSelect(Me, New SelectEventArgs(SelectedNodes))
        End Sub
        Protected Overrides Sub OnItemDrag(ByVal e As ItemDragEventArgs)
            MyBase.OnItemDrag(e)
            SelectedNode = TryCast(e.Item, TreeNode)
            RaiseEvent SelectionDragStart(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
