Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class RPDateGrid
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Page starts at 1 while the other counters start at 0. It is an Int16, so past 32767 it
    ''' overflows, and under VB's default integer overflow checking that throws OverflowException.
    ''' </summary>
    Private Page As Int16 = 1
    ''' <summary>
    ''' These are public fields rather than properties, so callers assign them directly with no
    ''' checks. Each stays Nothing until assigned.
    ''' </summary>
    Public Exercises As CExercises
    Public rptSettings As CRptSettings
    ''' <summary>
    ''' This is private and has no initializer, so it is Nothing until code in this class assigns
    ''' it.
    ''' </summary>
    Private Exercise As CExercise
    ''' <summary>
    ''' This is an Int16 starting at 0, with the same 32767 ceiling and overflow exception as Page.
    ''' </summary>
    Private Counter As Int16 = 0
    ''' <summary>
    ''' There is no initializer, but VB zeroes numeric fields, so this also starts at 0, the same as
    ''' Counter and RecCounter.
    ''' </summary>
    Private DetailCounter As Int16
    ''' <summary>
    ''' This is an Int16 starting at 0, with the same 32767 ceiling and overflow exception as the
    ''' other counters.
    ''' </summary>
    Private RecCounter As Int16 = 0
    ''' <summary>
    ''' MyBase.New must come first so the SectionReport base is ready before the controls are
    ''' created and attached.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Overloads Overrides replaces the base Dispose(Boolean). The disposing flag is True for an
    ''' explicit Dispose call and False during finalization.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then
        End If
        ' This call must stay on every path so the SectionReport base releases what it holds.
        ' Removing it, or returning before it, would leave that cleanup undone.
        MyBase.Dispose(disposing)
    End Sub
End Class
