' Builds a report that pulls its rows one at a time from the exercise collection rather than from
' a bound data source. ActiveReports raises ReportStart once, before any data is fetched, to set
' the page margins. It then raises FetchData repeatedly, and each call loads the next exercise
' into the shared Exercise field so the detail section can print it. Counter carries the position
' between calls, and the report ends when FetchData sets EOF.
Imports GrapeCity.ActiveReports
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.SectionReportModel

Partial Public Class RPDateGrid
  Inherits SectionReport

  ''' <summary>
  ''' Drawing controls for the grid, held WithEvents so that handlers in the class can respond to
  ''' their events.
  ''' </summary>
  Private WithEvents Shape35 As Shape
  Private WithEvents L35 As Label
  Private WithEvents L34 As Label
  Private WithEvents L33 As Label
  Private WithEvents L32 As Label
  Private WithEvents L31 As Label
  Private WithEvents L30 As Label
  Private WithEvents Shape38 As Shape
  Private WithEvents Shape36 As Shape
  Private WithEvents Shape37 As Shape
  Private WithEvents L36 As Label
  Private WithEvents Shape39 As Shape
  Private WithEvents Shape40 As Shape
  Private WithEvents Shape41 As Shape
  Private WithEvents Shape42 As Shape
  Private WithEvents L42 As Label
  Private WithEvents L41 As Label
  Private WithEvents L40 As Label
  Private WithEvents L39 As Label
  Private WithEvents L38 As Label
  Private WithEvents L37 As Label
  Private WithEvents Line2 As Line
  Private WithEvents Line3 As Line
  Private WithEvents Line4 As Line
  Private WithEvents Line5 As Line
  Private WithEvents Line6 As Line
  Private WithEvents S1 As Shape
  Private WithEvents Shape1 As Shape
  Private WithEvents Shape2 As Shape
  Private WithEvents Shape3 As Shape
  Private WithEvents Shape4 As Shape
  Private WithEvents Shape5 As Shape
  Private WithEvents Shape6 As Shape
  Private WithEvents Shape7 As Shape
  Private WithEvents Line1 As Line
  Private WithEvents S3 As Shape
  Private WithEvents S2 As Shape
  Private WithEvents S4 As Shape
  Private WithEvents S5 As Shape
  Private WithEvents S6 As Shape
  Private WithEvents LI1 As Line
  Private WithEvents LI2 As Line
  Private WithEvents LI3 As Line
  Private WithEvents LI4 As Line
  Private WithEvents LI5 As Line
  Private WithEvents LI6 As Line
  Private WithEvents LI7 As Line
  Private WithEvents LI8 As Line
  Private WithEvents LI9 As Line
  Private WithEvents LI10 As Line
  Private WithEvents LI11 As Line
  Private WithEvents LI12 As Line
  Private WithEvents LI18 As Line
  Private WithEvents LI17 As Line
  Private WithEvents LI16 As Line
  Private WithEvents LI15 As Line
  Private WithEvents LI14 As Line
  Private WithEvents LI13 As Line
  Private WithEvents LI24 As Line
  Private WithEvents LI23 As Line
  Private WithEvents LI22 As Line
  Private WithEvents LI21 As Line
  Private WithEvents LI20 As Line
  Private WithEvents LI19 As Line
  Private WithEvents LI30 As Line
  Private WithEvents LI29 As Line
  Private WithEvents LI28 As Line
  Private WithEvents LI27 As Line
  Private WithEvents LI26 As Line
  Private WithEvents LI25 As Line
  Private WithEvents LI36 As Line
  Private WithEvents LI35 As Line
  Private WithEvents LI34 As Line
  Private WithEvents LI33 As Line
  Private WithEvents LI32 As Line
  Private WithEvents LI31 As Line

  ''' <summary>
  ''' The picture, signature label and warning text box sit beside the grid controls.
  ''' </summary>
  Private WithEvents ImPic As Picture
  Private WithEvents LSignature As Label
  Private WithEvents LWarning As TextBox

  Private Sub RPDateGrid_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
    ' All four margins are set to 0.25 before layout, so every page shares the same printable
    ' area.
    Me.PageSettings.Margins.Top = 0.25F
    Me.PageSettings.Margins.Bottom = 0.25F
    Me.PageSettings.Margins.Left = 0.25F
    Me.PageSettings.Margins.Right = 0.25F
  End Sub

  Private Sub RPDateGrid_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
    ' Counter is compared by equality, so it must never pass ExerciseCount. If Counter starts at 0
    ' and ExerciseCount is 3, calls load indexes 0, 1 and 2, and the fourth call ends the report.
    If Counter = Exercises.ExerciseCount Then
      ' When EOF is set, no new exercise is loaded, so Exercise keeps the last row.
      eArgs.EOF = True
    Else
      Exercise = Exercises.GetExercise(Counter)
      eArgs.EOF = False
      ' Counter advances only after GetExercise uses it, which makes the index of each call
      ' zero-based relative to the starting value.
      Counter += 1
    End If
  End Sub

End Class
