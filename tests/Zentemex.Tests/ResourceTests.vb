Public Class ResourceTests
    ''' <summary>
    ''' Every form and report reads its pictures, icons and texts from its resources as it is made,
    ''' and the program's own resources (My.Resources) are all there.
    ''' </summary>
    <Fact>
    Public Sub EveryFormReportAndResourceLoads()
        OpenProgram()
        Dim Failed As New List(Of String)
        Dim Program As Reflection.Assembly = GetType(FmBase).Assembly
        For Each T As Type In Program.GetTypes()
            If (GetType(Form).IsAssignableFrom(T) OrElse GetType(GrapeCity.ActiveReports.SectionReport).IsAssignableFrom(T)) _
                AndAlso Not T.IsAbstract AndAlso T.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                Try
                    CType(Activator.CreateInstance(T), IDisposable).Dispose()
                Catch ex As Exception
                    Failed.Add(T.Name & ": " & ex.GetBaseException.Message)
                End Try
            End If
        Next
        For Each P As Reflection.PropertyInfo In Program.GetType("Zentemex.My.Resources.Resources").GetProperties(Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
            If P.PropertyType IsNot GetType(Globalization.CultureInfo) AndAlso P.GetValue(Nothing) Is Nothing Then Failed.Add(P.Name)
        Next
        Assert.Empty(Failed)
    End Sub
End Class
