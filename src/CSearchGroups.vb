Option Strict Off
Option Explicit On

Imports Infragistics.Win.UltraWinTabControl

''' <summary>
''' The criteria panel of a tab or form: one CSearchGroup per search category, placed directly on
''' the host (a Form or an UltraTabPageControl) in centred rows. Pane holds the bounds of the
''' groups in host coordinates; moving it moves the groups. Within a group the ticked boxes are
''' joined with "or", between groups with "and".
''' </summary>
Public Class CSearchGroups
    Inherits CollectionBase
    Public Pane As New Panel
    Private Host As Control
    Private TabId As Short
    Private Margin As Integer
    Private Offsets As New List(Of Point)
    Private Cats As New List(Of Short)

    Public Sub New(ByVal TId As Short, ByVal H As Object, ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal NewStyle As Boolean)
        Dim G As CSearchGroup
        TabId = TId
        Host = H
        Margin = Left
        Pane.Top = Top
        AddHandler Pane.Move, AddressOf PlaceGroups
        For Each CategoryId As Short In GetCategories(TabId)
            If TypeOf H Is Form Then
                G = New CSearchGroup(CategoryId, TabId, 1, Left, Top, CType(H, Form), Me, NewStyle)
            Else
                G = New CSearchGroup(CategoryId, TabId, 1, Left, Top, CType(H, UltraTabPageControl), Me, NewStyle)
            End If
            ' A group with a single box is given no width by CSearchGroup.
            If G.Group.Width = 0 And G.Group.Controls.Count > 0 Then G.Resize(1)
            Host.Controls.Add(G.Group)
            List.Add(G)
            Cats.Add(CategoryId)
        Next
        Center(Width, Height)
    End Sub

    ''' <summary>
    ''' The categories of a tab in CategoryOrder that have criteria: for a tab listed in
    ''' TabCriteria those of its criteria, otherwise all.
    ''' </summary>
    Private Function GetCategories(ByVal TId As Short) As List(Of Short)
        Dim Found As New List(Of Short)
        Dim Ids As New List(Of Integer)
        For Each R As DataRow In DsTabCriteria.DataTable.Rows
            If R("TabId") = TId Then Ids.Add(R("CriteriaId"))
        Next
        For Each C As DataRow In DsSearchCategory.DataTable.Rows
            For Each R As DataRow In DsSearchCriteria.DataTable.Select("CategoryId = " & C("CategoryId"))
                If (Ids.Count = 0 And TId < 0) Or Ids.Contains(R("CriteriaId")) Then Found.Add(C("CategoryId")) : Exit For
            Next
        Next
        Return Found
    End Function

    ''' <summary>
    ''' Lays the groups out in rows no wider than Width, centred, from Pane.Top down; a group
    ''' taller than the room left above Height is split into columns.
    ''' </summary>
    Public Sub Center(ByVal Width As Integer, ByVal Height As Integer)
        Dim X, Y, RowH, W, Room As Integer
        Dim Sz As Size
        Room = Math.Max(Height - Pane.Top, 60)
        Offsets.Clear()
        For Each G As CSearchGroup In List
            Sz = G.Group.Size
            If G.Group.Controls.Count > 1 And Sz.Height > Room Then
                G.Resize(Math.Min(G.Group.Controls.Count, Math.Ceiling(Sz.Height / Room)))
                Sz = G.Group.Size
            End If
            If G.Group.Controls.Count = 0 Then Sz = New Size(0, 0)
            If X > 0 And X + Sz.Width > Width - 2 * Margin Then
                X = 0 : Y += RowH + 2 : RowH = 0
            End If
            Offsets.Add(New Point(X, Y))
            If Sz.Width > 0 Then X += Sz.Width + 2
            RowH = Math.Max(RowH, Sz.Height)
            W = Math.Max(W, X - 2)
        Next
        Pane.Size = New Size(Math.Max(W, 0), Y + RowH)
        Pane.Left = Math.Max(Margin, (Width - Pane.Width) \ 2)
        PlaceGroups(Nothing, Nothing)
    End Sub

    Private Sub PlaceGroups(ByVal sender As Object, ByVal e As EventArgs)
        For I As Integer = 0 To Math.Min(List.Count, Offsets.Count) - 1
            List(I).Group.Location = New Point(Pane.Left + Offsets(I).X, Pane.Top + Offsets(I).Y)
        Next
    End Sub

    ''' <summary>The bottom of the groups in host coordinates.</summary>
    Public ReadOnly Property Height() As Integer
        Get
            Return Pane.Top + Pane.Height
        End Get
    End Property

    ''' <summary>The right edge of the groups in host coordinates.</summary>
    Public Function GetWidth() As Integer
        Return Pane.Left + Pane.Width
    End Function

    ''' <summary>
    ''' The bottom of the lowest group that overlaps the columns X1 to X2, or Pane.Top when none
    ''' does.
    ''' </summary>
    Public Function GetHeight(ByVal X1 As Integer, ByVal X2 As Integer) As Integer
        GetHeight = Pane.Top
        For Each G As CSearchGroup In List
            With G.Group
                If .Controls.Count > 0 And .Left < X2 And .Right > X1 And .Bottom > GetHeight Then GetHeight = .Bottom
            End With
        Next
    End Function

    Public Shadows Sub Clear()
        For Each G As CSearchGroup In List
            Host.Controls.Remove(G.Group)
            G.Group.Dispose()
        Next
        MyBase.Clear()
        Offsets.Clear()
        Cats.Clear()
    End Sub

    Private Function Join(ByVal Parts As List(Of String), ByVal Sep As String) As String
        Parts.RemoveAll(Function(S) S = "")
        Return String.Join(Sep, Parts.ToArray)
    End Function

    ''' <summary>The groups' conditions joined with "and", e.g. "([A] <> 0 or [B] <> 0) and ([C] <> 0)".</summary>
    Public Function GetCriteria(Optional ByVal Skip As CSearchGroup = Nothing) As String
        Dim Parts As New List(Of String)
        For Each G As CSearchGroup In List
            If Not G Is Skip Then Parts.Add(G.GetCriteria())
        Next
        Return Join(Parts, " and ")
    End Function

    ''' <summary>The conditions of the boxes and, for a search tab, its stored filter and exclusions (Tabs.Criteria, ExclusiveCriteria).</summary>
    Public Function GetSearchCriteria() As String
        Dim Parts As New List(Of String) From {GetCriteria()}
        For Each R As DataRow In DsTabs.DataTable.Select("TabId = " & TabId)
            Parts.Add(Trim(R("Criteria") & ""))
            Parts.Add(Trim(R("ExclusiveCriteria") & ""))
        Next
        Return Join(Parts, " and ")
    End Function

    Public Function GetExclusiveCriteria() As String
        Dim Parts As New List(Of String)
        For Each G As CSearchGroup In List
            Parts.Add(G.GetExclusiveCriteria())
        Next
        Return Join(Parts, " and ")
    End Function

    ''' <summary>
    ''' The "[Flag] = value" assignments of every box, the first half (First) or the rest, so an
    ''' update can be split in two statements.
    ''' </summary>
    Public Function GetHalfUpdateCriteria(ByVal First As Boolean) As String
        Dim Parts As New List(Of String)
        Dim K As Integer
        For Each G As CSearchGroup In List
            Parts.Add(G.GetUpdateCriteria())
        Next
        Parts = New List(Of String)(Join(Parts, ", ").Split(New String() {", "}, StringSplitOptions.RemoveEmptyEntries))
        K = (Parts.Count + 1) \ 2
        If First Then Return Join(Parts.GetRange(0, K), ", ")
        Return Join(Parts.GetRange(K, Parts.Count - K), ", ")
    End Function

    Public Sub GetInsertValues(ByRef Fields As String, ByRef Values As String)
        Dim F As New List(Of String), V As New List(Of String)
        Dim Fl As String = "", Vl As String = ""
        For Each G As CSearchGroup In List
            G.GetInsertValues(Fl, Vl)
            F.Add(Fl) : V.Add(Vl)
        Next
        Fields = Join(F, ", ")
        Values = Join(V, ",")
    End Sub

    Public Sub SetCriteria(ByVal C As String)
        For Each G As CSearchGroup In List
            G.SetCriteria(C)
        Next
    End Sub

    Public Sub ClearCriteria()
        For Each G As CSearchGroup In List
            G.ClearCriteria()
        Next
    End Sub

    Public Sub Undo()
        For Each G As CSearchGroup In List
            G.Undo()
        Next
    End Sub

    Public Function HasOneFlag() As Boolean
        For Each G As CSearchGroup In List
            If G.HasOneFlag() Then Return True
        Next
        Return False
    End Function

    ''' <summary>True when a box of the "Exercise Type:" group is ticked.</summary>
    Public Function HasTypeFlag() As Boolean
        For Each G As CSearchGroup In List
            If G.Group.Text = "Exercise Type:" AndAlso G.HasOneFlag() Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Enables or disables (and unticks) the groups whose category tab TId does not use.
    ''' </summary>
    Public Sub Enable(ByVal TId As Short, ByVal F As Boolean)
        Dim Used As List(Of Short) = GetCategories(TId)
        For I As Integer = 0 To List.Count - 1
            If Not Used.Contains(Cats(I)) And List(I).Group.Enabled <> F Then List(I).Enable(F)
        Next
    End Sub

    ''' <summary>Puts a red star, as on the form's "= Required" legend, after the caption of a group.</summary>
    Public Sub SetStar(ByVal Caption As String, ByVal F As Form)
        Dim L As Label
        For Each G As CSearchGroup In List
            If G.Group.Text = Caption Then
                L = New Label
                L.Text = "*"
                L.Font = New Font("Arial", 12.0!, FontStyle.Bold)
                L.ForeColor = Color.Red
                L.Size = New Size(12, 12)
                L.Location = New Point(G.Group.Left + TextRenderer.MeasureText(Caption, G.Group.Font).Width + 10, G.Group.Top)
                F.Controls.Add(L)
                L.BringToFront()
            End If
        Next
    End Sub

    Public Function SetTabOrder(ByVal Start As Short) As Short
        For Each G As CSearchGroup In List
            Start = G.SetTabOrder(Start)
        Next
        Return Start
    End Function

    ''' <summary>
    ''' Called by the groups when a box changes (setting SmartSearch): each group greys the boxes
    ''' that would find nothing together with the other groups' criteria.
    ''' </summary>
    Public Sub SmartSearch()
        For Each G As CSearchGroup In List
            G.SmartSearch(GetCriteria(G))
        Next
    End Sub

End Class
