' Holds the ordered exercises (CExercise) and education topics (CTopic) for one program section
' and exposes them to an UltraGrid through IBindingList and ITypedList. The Program field ("U",
' "M", "C" or "T") decides which item type the grid describes, which captions PopulateGR applies
' and how Reorder groups rows. Editing methods move, insert, replace or remove entries in the
' inner List in place. Vary and GetFromDB refresh items from the database, and Save and
' SaveHistory then write them in list order inside the caller's transaction. Option Strict Off is
' required because several members call item properties late-bound through List.Item.
Option Strict Off
Option Explicit On
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.OleDb
Public Class CExercisePrograms
	Inherits System.Collections.CollectionBase
	Implements System.ComponentModel.IBindingList, System.ComponentModel.ITypedList, System.ICloneable

	''' <summary>
	''' Section code: "U", "M", "C" or "T". Several members branch on it.
	''' </summary>
	Public Program As String
    ''' <summary>
    ''' Default passed to each CExercise that this collection creates. The CommonFlag setter also
    ''' pushes it to existing items.
    ''' </summary>
    Private CFlag As Boolean = False
    ''' <summary>
    ''' Deep copy: the new collection keeps the same Program and flag, and each item is copied
    ''' through its own late-bound Clone, so later edits to the copy leave this list untouched.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim p As New CExercisePrograms(Program, CFlag)
        Dim e As Short
        For e = 0 To List.Count - 1
            p.List.Add(List(e).Clone())
        Next
        Clone = p
    End Function
    Public Property CommonFlag() As Boolean
        Get
            Return CFlag
        End Get
        Set(ByVal Value As Boolean)
            ' The field is stored first, so that Add, Insert and Vary hand the new value to
            ' exercises created afterwards.
            CFlag = Value
            Dim ex As CExercise
            For Each ex In List
                ex.CommonFlag = Value
            Next
        End Set
    End Property

    Public ReadOnly Property AllowEdit() As Boolean Implements System.ComponentModel.IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' The grid cannot add or delete rows by itself; changes go through Add, Insert and Remove.
    ''' </summary>
    Public ReadOnly Property AllowNew() As Boolean Implements System.ComponentModel.IBindingList.AllowNew
        Get
            Return False
        End Get
    End Property
    Public ReadOnly Property AllowRemove() As Boolean Implements System.ComponentModel.IBindingList.AllowRemove
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' The empty getters here and below return the Boolean default False, so binding clients see no
    ''' sorting, searching or change notification.
    ''' </summary>
    Public ReadOnly Property IsSorted() As Boolean Implements System.ComponentModel.IBindingList.IsSorted
        Get
        End Get
    End Property
    ''' <summary>
    ''' Returns the enum default, Ascending.
    ''' </summary>
    Public ReadOnly Property SortDirection() As System.ComponentModel.ListSortDirection Implements System.ComponentModel.IBindingList.SortDirection
        Get
        End Get
    End Property
    Public ReadOnly Property SortProperty() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.IBindingList.SortProperty
        Get
            Throw New NotSupportedException
        End Get
    End Property
    Public ReadOnly Property SupportsChangeNotification() As Boolean Implements System.ComponentModel.IBindingList.SupportsChangeNotification
        Get
        End Get
    End Property
    Public ReadOnly Property SupportsSearching() As Boolean Implements System.ComponentModel.IBindingList.SupportsSearching
        Get
        End Get
    End Property
    Public ReadOnly Property SupportsSorting() As Boolean Implements System.ComponentModel.IBindingList.SupportsSorting
        Get
        End Get
    End Property
    Public ReadOnly Property Exercises() As System.Collections.IList
        Get
            Exercises = List
        End Get
    End Property
    ''' <summary>
    ''' Any code other than "U" or "M", including "T", yields "Cool Down". GetListName instead maps
    ''' "T" and unknown codes to "Education Topics".
    ''' </summary>
    Public ReadOnly Property [GRProgram]() As String
        Get
            If Program = "U" Then
                GRProgram = "Warm Up"
            ElseIf Program = "M" Then
                GRProgram = "Workout"
            Else
                GRProgram = "Cool Down"
            End If
        End Get
    End Property

    Public Sub New(ByVal P As String, ByVal Common As Boolean)
        Program = P
        CFlag = Common
    End Sub
	''' <summary>
	''' The Program parameter hides the field and is passed only to the new exercise. The
	''' collection's CommonFlag is applied to it.
	''' </summary>
	Public Function Add(ByVal ExerciseCounter As Short, ByVal ExerciseCode As String, ByVal Program As String, ByVal ProtNum As Short) As CExercise
		Dim Ex As New CExercise(ExerciseCounter,ExerciseCode, Program, CommonFlag)
		Ex.ProtNum = ProtNum
		List.Add(Ex)
		Return Ex
	End Function
	Public Sub Add(ByRef Ex As CExercise)
		List.Add(Ex)
	End Sub
	''' <summary>
	''' A location at or past the end appends, so callers can pass any large index.
	''' </summary>
	Public Sub Insert(ByRef Ex As CExercise, ByVal Loc As Short)
		If Loc >= List.Count Then
			List.Insert(List.Count, Ex)
		Else
			List.Insert(Loc, Ex)
		End If
	End Sub
	''' <summary>
	''' Unlike the overload above, Location goes to List.Insert without being clamped.
	''' </summary>
	Public Function Insert(ByVal ExerciseCounter As Short, ByVal ExerciseCode As String, ByVal Program As String, ByVal ProtNum As Short, ByVal Location As Short) As CExercise
		Dim Ex As New CExercise(ExerciseCounter, ExerciseCode, Program, CommonFlag)
		Ex.ProtNum = ProtNum
		List.Insert(Location, Ex)
		Insert = Ex
	End Function
	Public Function AddTopic(ByVal TNum As Short) As CTopic
		Dim T As New CTopic(TNum)
		' Inserting at List.Count is an append.
		List.Insert(List.Count, T)
		Return T
	End Function
	Public Function InsertTopic(ByVal TNum As Short, ByVal Loc As Short) As CTopic
		Dim T As New CTopic(TNum)
		List.Insert(Loc, T)
		Return T
	End Function
    ''' <summary>
    ''' Each entry, exercise or topic, reloads itself late-bound with the same Overwrite choice.
    ''' </summary>
    Public Sub GetFromDB(ByVal Overwrite As Boolean)
        Dim x As Object
        For Each x In List
            x.GetFromDB(Overwrite)
        Next
    End Sub
	''' <summary>
	''' Keeps the first of each duplicate and removes later copies. Exercises match on counter and
	''' code, and topics match on TextNumber. Exercises are never compared with topics. Returns True
	''' if anything was removed. Example: [A,B,A,A] with I=0 checks B (kept), removes the A at index
	''' 2, then removes the next A, which has shifted into index 2, leaving [A,B].
	''' </summary>
	Public Function RemoveDupExercises(ByVal Prompt As Boolean) As Boolean
		Dim I As Integer = 0
		RemoveDupExercises = False
		' The bound is re-read on each pass because removals shrink the list.
		Do While I < List.Count - 1
			Dim a As Integer = I + 1
			Do While a < List.Count
				If IsExercise(I) And IsExercise(a) Then
					If List.Item(I).Exercise_Counter = List.Item(a).Exercise_Counter And List.Item(I).Exercise_Code = List.Item(a).Exercise_Code Then
						If Prompt = False Then
							' a is not advanced after a removal because the following item has
							' moved into position a.
							List.RemoveAt(a)
                            RemoveDupExercises = True
                        ElseIf MsgBoxResult.Yes = MsgBox(List.Item(I).Exercise_Description & " is a duplicate exercise. Remove?", MsgBoxStyle.YesNo, Security.Title) Then
							List.RemoveAt(a)
                            RemoveDupExercises = True
                        Else
							' When the user declines, the copy stays and the scan continues past
							' it.
							a = a + 1
						End If
					Else
						a = a + 1
					End If
				ElseIf IsTopic(I) And IsTopic(a) Then
					If List.Item(I).TextNumber = List.Item(a).TextNumber Then
						If Prompt = False Then
							List.RemoveAt(a)
                            RemoveDupExercises = True
                        ElseIf MsgBoxResult.Yes = MsgBox(List.Item(I).Description & " is a duplicate topic. Remove?", MsgBoxStyle.YesNo, Security.Title) Then
							List.RemoveAt(a)
                            RemoveDupExercises = True
                        Else
							a = a + 1
                        End If
					Else
						a = a + 1
					End If
				Else
					a = a + 1
				End If
			Loop 
			I = I + 1
		Loop 
	End Function
	''' <summary>
	''' Removes only the first exercise whose counter, code and program all match. Leaving the loop
	''' at once matters, because changing the list while For Each is still enumerating it throws.
	''' </summary>
	Public Sub Remove(ByVal ExerciseCounter As Short, ByVal ExerciseCode As String, ByVal Program As String)
		Dim E As CExercise
		For Each E In List
			If E.Exercise_Counter = ExerciseCounter And E.Exercise_Code = ExerciseCode And E.Program = Program Then
				List.Remove(E)
				Exit Sub
			End If
		Next 
	End Sub
	Public Sub Remove(ByVal ExNum As Short)
		List.RemoveAt(ExNum)
	End Sub
	''' <summary>
	''' Swaps the matching exercise with the one above it. The first row is left as it is.
	''' </summary>
	Public Sub MoveUp(ByVal ExerciseCounter As Short, ByVal ExerciseCode As String)
		Dim I As New Short
        Dim E As CExercise
		For I = 0 To List.Count - 1
			E = List(I)
			If E.Exercise_Counter = ExerciseCounter And E.Exercise_Code = ExerciseCode Then
				If I = 0 Then Exit For
				List.RemoveAt(I)
				List.Insert(I - 1, E)
				Exit For
			End If
		Next 
	End Sub
	''' <summary>
	''' Swaps the matching exercise with the one below it. The last row is left as it is.
	''' </summary>
	Public Sub MoveDown(ByVal ExerciseCounter As Short, ByVal ExerciseCode As String)
        Dim I As New Short
        Dim E As CExercise
        For I = 0 To List.Count - 1
			E = List(I)
			If E.Exercise_Counter = ExerciseCounter And E.Exercise_Code = ExerciseCode Then
				If I = List.Count - 1 Then Exit For
				List.RemoveAt(I)
				List.Insert(I + 1, E)
				Exit For
			End If
		Next 
	End Sub
	''' <summary>
	''' Inserts a second reference two slots down before removing the original. Example: [A,B,C]
	''' with ExNum=0 becomes [A,B,A,C] and then [B,A,C]. The guard skips the last row and any index
	''' past it.
	''' </summary>
	Public Sub MoveDown(ByVal ExNum As Short)
		If ExNum >= List.Count - 1 Then
			Exit Sub
        End If
        List.Insert(ExNum + 2, List(ExNum))
        List.RemoveAt(ExNum)
	End Sub
	''' <summary>
	''' Inserts one slot up, which pushes the original to ExNum+1, and then removes it from there.
	''' Example: [A,B,C] with ExNum=2 becomes [A,C,B,C] and then [A,C,B]. Index 0 and negative
	''' indexes are ignored.
	''' </summary>
	Public Sub MoveUp(ByVal ExNum As Short)
		If ExNum <= 0 Then Exit Sub
		List.Insert(ExNum - 1, List(ExNum))
		List.RemoveAt(ExNum + 1)
	End Sub
	''' <summary>
	''' Replaces each exercise in place with the first non-primary alternative (ExerciseOrder=1)
	''' from the same group as the primary row that matches it. The inner join also requires a
	''' Picture row for that alternative.
	''' </summary>
	Public Sub Vary()
        Dim RS As New CADORecordset
        Dim Ex As CExercise
        Dim I As Integer
		For I = 0 To List.Count - 1
            Ex = List(I)
            Dim SQL As String = "SELECT ExerciseAlternative.Exercise_Counter, "
            SQL = SQL + "ExerciseAlternative.Exercise_Code, Picture.Picture, "
            SQL = SQL + "Picture.Alignment FROM ExerciseAlternative, Picture Where "
            SQL = SQL + "ExerciseAlternative.Exercise_Code = Picture.Exercise_Code "
            SQL = SQL + "AND ExerciseAlternative.Exercise_Counter = "
            SQL = SQL + "Picture.Exercise_Counter and ExerciseAlternative.Primary=False "
            SQL = SQL + "AND ExerciseAlternative.ExerciseOrder=1 and "
            SQL = SQL + "ExerciseAlternative.GroupId = (Select GroupId from "
            SQL = SQL + "ExerciseAlternative where Primary = True and Exercise_Counter = "
            SQL = SQL & Ex.Exercise_Counter.ToString & " and Exercise_Code = '"
            ' Single quotes in the code are doubled so that the value stays inside its SQL string
            ' literal.
            SQL = SQL & Replace(Ex.Exercise_Code, "'", "''") & "')"
            RS.Open(SQL, Zentemex.DB, False)
            ' Only the first returned row is used. With no rows, the exercise is kept.
            If RS.EOF = False Then
                'Get the first primary variation
                Dim Var As CExercise
                Var = New CExercise(RS.Fields("Exercise_Counter").value, RS.Fields("Exercise_Code").value, Ex.Program, CFlag)
                ' An alternative already in the list is skipped, so varying never creates a
                ' duplicate. The replacement keeps the old item's Program and takes the
                ' collection's flag.
                If Contains(Var.Exercise_Counter, Var.Exercise_Code) = False Then
                    List.RemoveAt(I)
                    List.Insert(I, Var)
                End If
            End If
        Next
    End Sub

	''' <summary>
	''' Matches on counter and code only, so an exercise of another program with the same key also
	''' counts as present.
	''' </summary>
	Public Function Contains(ByVal ExerciseCounter As Short, ByVal ExerciseCode As String) As Boolean
		Dim Ex As CExercise
		For Each Ex In List
			If Ex.Exercise_Counter = ExerciseCounter And Ex.Exercise_Code = ExerciseCode Then
				Contains = True
				Exit Function
			End If
		Next 
		Contains = False
	End Function
    Public Sub AddIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.AddIndex
    End Sub
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        Throw New NotSupportedException
    End Function
    Public Sub ApplySort(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal direction As System.ComponentModel.ListSortDirection) Implements System.ComponentModel.IBindingList.ApplySort
    End Sub
    Public Function Find(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal key As Object) As Integer Implements System.ComponentModel.IBindingList.Find
    End Function
    Public Event ListChanged As System.ComponentModel.ListChangedEventHandler Implements System.ComponentModel.IBindingList.ListChanged
    Public Sub RemoveIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.RemoveIndex
    End Sub

    Public Sub RemoveSort() Implements System.ComponentModel.IBindingList.RemoveSort
    End Sub

    ''' <summary>
    ''' This supplies the grid's column set. With no accessors, it gives the browsable properties of
    ''' CTopic for "T" and of CExercise otherwise. The positional column indexes in PopulateGR rely
    ''' on the order of these properties. For a nested list, it describes the item type of the last
    ''' accessor.
    ''' </summary>
    Public Function GetItemProperties(ByVal listAccessors() As System.ComponentModel.PropertyDescriptor) As System.ComponentModel.PropertyDescriptorCollection Implements System.ComponentModel.ITypedList.GetItemProperties
        Dim properties As System.ComponentModel.PropertyDescriptorCollection = Nothing

        If (listAccessors Is Nothing) Then
            If Program = "T" Then
                properties = System.ComponentModel.TypeDescriptor.GetProperties(GetType(CTopic), {New System.ComponentModel.BrowsableAttribute(True)})
            Else
                properties = System.ComponentModel.TypeDescriptor.GetProperties(GetType(CExercise), {New System.ComponentModel.BrowsableAttribute(True)})
            End If
        Else
            properties = System.Windows.Forms.ListBindingHelper.GetListItemProperties(
                listAccessors(listAccessors.Length - 1).PropertyType)
        End If

        Return properties
    End Function

    Public Function GetListName(ByVal listAccessors() As System.ComponentModel.PropertyDescriptor) As String Implements System.ComponentModel.ITypedList.GetListName
        If Program = "U" Then
            Return "Warm Up"
        ElseIf Program = "M" Then
            Return "Workout"
        ElseIf Program = "C" Then
            Return "Cool Down"
        Else
            Return "Education Topics"
        End If
    End Function
    ''' <summary>
    ''' Every entry is cast to CExercise, and its list position is passed as the order, so this
    ''' overload fits only lists that hold exercises.
    ''' </summary>
    Public Sub Save(ByVal HistoryKey As Long, ByRef Tran As OleDb.OleDbTransaction, PrintBlank As Boolean)
        Dim I As Short
        For I = 0 To List.Count - 1
            CType(List(I), CExercise).SaveHistory(HistoryKey, PrintBlank, I, Tran)
        Next
    End Sub
	Public Function GetExercise(ByVal index As Short) As CExercise
		GetExercise = List.Item(index)
	End Function
	Public Function GetTopic(ByVal index As Short) As CTopic
		GetTopic = List.Item(index)
	End Function

	''' <summary>
	''' An out-of-range index returns False instead of throwing, so callers can probe past either
	''' end.
	''' </summary>
	Public Function IsExercise(ByVal ExNum As Short) As Boolean
		Dim Chk As String
		If ExNum >= List.Count Or ExNum < 0 Then
			IsExercise = False
			Exit Function
		End If
		Chk = List.Item(ExNum).GetType().ToString
		' Compares the last nine characters of the full type name, so a namespace prefix does not
		' matter.
		Chk = Chk.Substring(Len(Chk) - 9, 9)
		If Chk = "CExercise" Then
			IsExercise = True
		Else
			IsExercise = False
		End If
	End Function
    Public Function IsTopic(ByVal Num As Short) As Boolean
        Dim Chk As String
        If Num >= List.Count Or Num < 0 Then
            IsTopic = False
            Exit Function
        End If
        Chk = List.Item(Num).GetType().ToString
        ' Same test as IsExercise, using the six-character suffix "CTopic".
        Chk = Chk.Substring(Len(Chk) - 6, 6)
        If Chk = "CTopic" Then
            IsTopic = True
        Else
            IsTopic = False
        End If
    End Function
    ''' <summary>
    ''' Moves items to the front in group order U, M, C, then T, keeping their relative order within
    ''' each group. Pos marks the end of the block already placed. Items whose program is none of
    ''' these stay behind it.
    ''' </summary>
    Public Sub Reorder()
        'Reorder this group of exercises according to the program
        Dim T As String
        Dim Y As Integer
        Dim Pos As Integer = 0
        Dim I As Integer = 0
        Dim Groups As String = "UMCT"

        For I = 0 To 3
            T = Groups.Substring(I, 1)
            Y = 0
            ' Do…Loop Until runs at least once. On an empty list, index 0 fails the range checks
            ' and the loop exits.
            Do
                If IsExercise(Y) Then
                    If GetExercise(Y).Program = T Then
                        ' Pos never exceeds Y, so inserting at Pos shifts the original down one
                        ' place, and it is removed at Y+1. Example: [C1,U1,M1] with T="U" and Y=1
                        ' becomes [U1,C1,U1,M1] and then [U1,C1,M1].
                        List.Insert(Pos, List.Item(Y))
                        List.RemoveAt(Y + 1)
                        Pos = Pos + 1
                    End If
                ElseIf IsTopic(Y) AndAlso "T" = T Then
                    List.Insert(Pos, List.Item(Y))
                    List.RemoveAt(Y + 1)
                    Pos = Pos + 1
                End If
                Y = Y + 1
            Loop Until Y >= List.Count
        Next

    End Sub
	''' <summary>
	''' Sends each entry to its own SaveHistory with order POrder + I, and returns how many were
	''' written so the caller can continue numbering. Example: POrder 5 with three items writes
	''' orders 5, 6 and 7 and returns 3.
	''' </summary>
	Public Function SaveHistory(ByVal Key As long, ByVal PrintBlank As Boolean, ByVal POrder As Short, ByRef DTrans As OleDbTransaction) As Long
		Dim I As Short
		For I = 0 To List.Count - 1
			If IsExercise(I) Then
				GetExercise(I).SaveHistory(Key, PrintBlank, POrder + I, DTrans)
			Else
				GetTopic(I).SaveHistory(Key, PrintBlank, POrder + I, DTrans)
			End If
		Next
		Return List.Count
	End Function
	''' <summary>
	''' Counts only topic entries, as decided by IsTopic's type-name test.
	''' </summary>
	Public Function TopicCount() As Short
		Dim I As Short
		Dim C As Short
		For I = 0 To List.Count - 1
			If IsTopic(I) Then C = C + 1
		Next
		Return C
	End Function
    ''' <summary>
    ''' The first call binds the grid to List. Later calls reload the rows that are already bound,
    ''' so the data source is not replaced. Column indexes refer to the property order given by
    ''' GetItemProperties.
    ''' </summary>
    Public Sub PopulateGR(ByRef GR As UltraGrid)
        Dim H As HeaderBase
        Cursor.Current = Cursors.WaitCursor
        If GR.DataSource Is Nothing Then
            GR.DataSource = List
        Else
            GR.Rows.Refresh(RefreshRow.ReloadData, True)
        End If
        GR.DisplayLayout.Bands(0).HeaderVisible = False
        GR.DisplayLayout.Bands(0).ColHeadersVisible = True
        If Program = "T" Then
            H = GR.DisplayLayout.Bands(0).Columns(0).Header
            H.Caption = "Education Topic Name"
            ' The single topic column is stretched to the grid width minus two.
            GR.DisplayLayout.Bands(0).Columns(0).MinWidth = GR.Width - 2
        Else
            ' These columns stay bound but are hidden from view.
            GR.DisplayLayout.Bands(0).Columns("Exercise_Text").Hidden = True
            GR.DisplayLayout.Bands(0).Columns("Exercise_Special_Instructions").Hidden = True
            GR.DisplayLayout.Bands(0).Columns("Left").Hidden = True
            GR.DisplayLayout.Bands(0).Columns("Language_Code").Hidden = True
            GR.DisplayLayout.Bands(0).Columns("ExerciseName").Hidden = True
            ' Columns 0 and 1 become narrow, always-visible cell buttons showing up and down arrow
            ' images.
            H = GR.DisplayLayout.Bands(0).Columns(0).Header
            H.Caption = ""
            GR.DisplayLayout.Bands(0).Columns(0).MinWidth = 20
            GR.DisplayLayout.Bands(0).Columns(0).Width = 20
            GR.DisplayLayout.Bands(0).Columns(0).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
            GR.DisplayLayout.Bands(0).Columns(0).ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
            GR.DisplayLayout.Bands(0).Columns(0).CellButtonAppearance.Image = My.Resources._11x11UpArrow
            H = GR.DisplayLayout.Bands(0).Columns(1).Header
            H.Caption = ""
            GR.DisplayLayout.Bands(0).Columns(1).MinWidth = 20
            GR.DisplayLayout.Bands(0).Columns(1).Width = 20
            GR.DisplayLayout.Bands(0).Columns(1).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
            GR.DisplayLayout.Bands(0).Columns(1).ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
            GR.DisplayLayout.Bands(0).Columns(1).CellButtonAppearance.Image = My.Resources._11x11DownArrow
            H = GR.DisplayLayout.Bands(0).Columns(2).Header
            H.Caption = "Exercise"
            GR.DisplayLayout.Bands(0).Columns(2).MinWidth = 200
            GR.DisplayLayout.Bands(0).Columns(2).Width = 200
            H = GR.DisplayLayout.Bands(0).Columns(3).Header
            H.Caption = "Sets"
            GR.DisplayLayout.Bands(0).Columns(3).MinWidth = 25
            GR.DisplayLayout.Bands(0).Columns(3).Width = 40
            GR.DisplayLayout.Bands(0).Columns(4).Nullable = Nullable.EmptyString
            H = GR.DisplayLayout.Bands(0).Columns(4).Header
            H.Caption = "Reps"
            GR.DisplayLayout.Bands(0).Columns(4).MinWidth = 25
            GR.DisplayLayout.Bands(0).Columns(4).Width = 40
            GR.DisplayLayout.Bands(0).Columns(4).Nullable = Nullable.EmptyString
            H = GR.DisplayLayout.Bands(0).Columns(5).Header
            H.Caption = "Reps Units"
            GR.DisplayLayout.Bands(0).Columns(5).MinWidth = 80
            GR.DisplayLayout.Bands(0).Columns(5).Width = 80
            GR.DisplayLayout.Bands(0).Columns(5).Nullable = Nullable.EmptyString
            H = GR.DisplayLayout.Bands(0).Columns(6).Header
            H.Caption = "Frequency"
            GR.DisplayLayout.Bands(0).Columns(6).MinWidth = 100
            GR.DisplayLayout.Bands(0).Columns(6).Width = 100
            GR.DisplayLayout.Bands(0).Columns(6).Nullable = Nullable.EmptyString
            H = GR.DisplayLayout.Bands(0).Columns(7).Header
            H.Caption = "Weight"
            GR.DisplayLayout.Bands(0).Columns(7).MinWidth = 40
            GR.DisplayLayout.Bands(0).Columns(7).Width = 50
            GR.DisplayLayout.Bands(0).Columns(7).Nullable = Nullable.EmptyString
            H = GR.DisplayLayout.Bands(0).Columns(8).Header
            H.Caption = "Weight Units"
            GR.DisplayLayout.Bands(0).Columns(8).MinWidth = 80
            GR.DisplayLayout.Bands(0).Columns(8).Width = 80
            GR.DisplayLayout.Bands(0).Columns(8).Nullable = Nullable.EmptyString
            H = GR.DisplayLayout.Bands(0).Columns(9).Header
            H.Caption = "Rest"
            GR.DisplayLayout.Bands(0).Columns(9).MinWidth = 25
            GR.DisplayLayout.Bands(0).Columns(9).Width = 40
            H = GR.DisplayLayout.Bands(0).Columns(10).Header
            H.Caption = "Rest Units"
            GR.DisplayLayout.Bands(0).Columns(10).MinWidth = 80
            GR.DisplayLayout.Bands(0).Columns(10).Width = 80
            GR.DisplayLayout.Bands(0).Columns(10).Nullable = Nullable.EmptyString
            H = GR.DisplayLayout.Bands(0).Columns(11).Header
            H.Caption = "Hold"
            GR.DisplayLayout.Bands(0).Columns(11).MinWidth = 25
            GR.DisplayLayout.Bands(0).Columns(11).Width = 40
            H = GR.DisplayLayout.Bands(0).Columns(12).Header
            H.Caption = "Hold Units"
            GR.DisplayLayout.Bands(0).Columns(12).MinWidth = 80
            GR.DisplayLayout.Bands(0).Columns(12).Width = 80
            GR.DisplayLayout.Bands(0).Columns(12).Nullable = Nullable.EmptyString
            H = GR.DisplayLayout.Bands(0).Columns(13).Header
            H.Caption = "Reps"
            GR.DisplayLayout.Bands(0).Columns(13).MinWidth = 25
            GR.DisplayLayout.Bands(0).Columns(13).Width = 40
            H = GR.DisplayLayout.Bands(0).Columns(14).Header
            H.Caption = "Frequency"
            GR.DisplayLayout.Bands(0).Columns(14).MinWidth = 65
            GR.DisplayLayout.Bands(0).Columns(14).Width = 65
            H = GR.DisplayLayout.Bands(0).Columns(15).Header
            H.Caption = "Rate Units"
            GR.DisplayLayout.Bands(0).Columns(15).MinWidth = 80
            GR.DisplayLayout.Bands(0).Columns(15).Width = 80
            GR.DisplayLayout.Bands(0).Columns(15).Nullable = Nullable.EmptyString
        End If
        GR.DisplayLayout.Override.HeaderAppearance.BackColor = Color.FromArgb(243, 253, 225)
        GR.DisplayLayout.Override.HeaderAppearance.BackColor2 = Color.FromArgb(243, 253, 225)
        ' Shows a wait cursor during layout and restores the default cursor once styling is done.
        GR.DisplayLayout.Override.RowSelectorAppearance.BackColor = Color.FromArgb(209, 224, 241)
        GR.DisplayLayout.Override.RowSelectorAppearance.BackColor2 = Color.FromArgb(209, 224, 241)
        Cursor.Current = Cursors.Default
    End Sub

End Class
