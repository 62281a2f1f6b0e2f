' The interface every search tab implements; CTabs calls the tabs through these members.
Public Interface ITab
    ReadOnly Property TPName() As String
    Sub Undo()
    Sub Clear()
    Sub Resize(ByVal R As System.Drawing.Rectangle)
    Function GetAcceptButton() As System.Windows.Forms.Button
    Sub UpdateExercises(ByRef Exers As CExercises)
    Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Short = -1)
    Sub ChangeSearchType(ByVal ClearFlag As Boolean, ByVal SearchFlag As Boolean)
    Sub LBFocus()
    Sub MenuChange()
    Sub RefreshMenu()
End Interface
