''' <summary>
''' Runs the login step after opening the program, then checks that the main window replaces the
''' start window with one tab per visible, nonzero-ProFlag Tabs row and non-empty lists.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartOpensTheMainWindowWithItsTabsAndLists()
        OpenProgram()
        FStart.ShowLogin()
        Pump()
        Assert.NotNull(FBase)
        Assert.True(FBase.Visible)
        Assert.False(FStart.Visible)
        Assert.Equal(Query("Select TabId from Tabs where VisibleFlag = True and ProFlag <> 0").Rows.Count, FBase.TBMain2.Tabs.Count)
        Assert.True(DsPractitioner.RecordCount > 0)
        Assert.True(DsRep.RecordCount > 0)
        FBase.Dispose()
    End Sub
End Class
