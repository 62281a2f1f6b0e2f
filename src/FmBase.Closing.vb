' On form close, saves the window's position and size, removes this workstation's Network row and,
' unless logging out, closes the database. When the stored Backup date has passed and neither the
' Kindred nor the Physio flag is set, it copies velviza4.mdb to a backup file and stores the next
' due date. A logout then returns to FStart; otherwise the application ends.
Imports System.ComponentModel
Imports Zentemex.ADODB
Imports Zentemex.XArrayDB
Imports System.Data.OleDb
Imports System.IO

Partial Friend Class FmBase
    Inherits System.Windows.Forms.Form
    Private Sub FmBase_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Dim dBackupd As Date
        Dim sFile As String
        Dim FmProgressMsg As New FmProgressMsg
        Dim oldestfile As String = ""

        On Error GoTo ErrorHandler

        FmProgressMsg.Msg = "Closing " & Security.Title & "."
        FmProgressMsg.Show()
        FmProgressMsg.Refresh()
        ' Holds the message on screen for half a second before the work starts.
        Threading.Thread.Sleep(500)

        SetReg("X", Left)
        SetReg("Y", Top)
        SetReg("Width", Width)
        SetReg("Height", Height)
        ' Single quotes in the stored code are doubled so that it stays one SQL string literal.
        DC.Execute("Delete From Network where NetworkCode = '" & Replace(GetReg("NetworkCode", ""), "'", "''") & "'")
        If Not Logout Then
            DB.Close()
        End If
        ' A missing or invalid Backup value falls back to now, so a backup runs on this close.
        If IsDate(GetReg("Backup", Now)) Then
            dBackupd = CDate(GetReg("Backup", Now))
        Else
            dBackupd = Now
        End If
        If Now >= dBackupd And GetReg("Kindred", "False") = "False" And GetReg("Physio", "False") = "False" Then
            Cursor.Current = Cursors.WaitCursor
            FmProgressMsg.Close()
            FmProgressMsg = New FmProgressMsg
            FmProgressMsg.Msg = "Backing up data."
            FmProgressMsg.Show()
            FmProgressMsg.Refresh()
            Threading.Thread.Sleep(500)
            If Dir(DBMPath & "backup", FileAttribute.Directory) = "" Then
                System.IO.Directory.CreateDirectory(DBMPath & "backup")
            End If
            ' A non-empty BackupDir is a one-off target file that is cleared after use; otherwise
            ' the backups rotate.
            If GetReg("BackupDir", "") = "" Then
                If GetReg("BackupDirectory", "") = "" Then
                    sFile = DBMPath & "backup\"
                Else
                    sFile = GetReg("BackupDirectory", "")
                End If
                ' The 2100 start date lets any real file date become the oldest.
                Dim dOldestDate As Date = CDate("1/1/2100")
                Dim iCount As Short = 0
                Dim fa As String() = System.IO.Directory.GetFiles(sFile, "backup*.mdb")
                For Each strFile As String In fa
                    Dim dModified As Date
                    If strFile.ToUpper.Contains("BACKUP1.MDB") Or strFile.ToUpper.Contains("BACKUP2.MDB") Or strFile.ToUpper.Contains("BACKUP3.MDB") Then
                        dModified = System.IO.File.GetLastWriteTime(strFile)
                        iCount = iCount + 1
                        If dModified < dOldestDate Then
                            oldestfile = strFile
                            dOldestDate = dModified
                        End If
                    End If
                Next
                ' With two rotating files present, the copy becomes backup3.mdb; with all three
                ' present, the one written least recently is overwritten.
                If iCount < 3 Then
                    FileCopy(DBMPath & "velviza4.mdb", sFile & "backup" & CStr(iCount + 1) & ".mdb")
                Else
                    FileCopy(DBMPath & "velviza4.mdb", oldestfile)
                End If
            Else
                FileCopy(DBMPath & "velviza4.mdb", GetReg("BackupDir", ""))
                SetReg("BackupDir", "")
            End If
            ' For example, with BackupDays unset, the next backup falls due 14 days from now.
            SetReg("Backup", DateAdd("d", CInt(GetReg("BackupDays", "14")), Now))
            Cursor.Current = Cursors.Default
        End If
        FmProgressMsg.Close()

        ' A logout keeps the process alive and returns to the start form.
        If Not Logout Then
            End
        End If

        FStart.Show()
        Exit Sub

ErrorHandler:
        ' Error 91 (object not set) is skipped; any other error shows its number and ends the
        ' application.
        If Err.Number = 91 Then Resume Next
        MsgBox("Close Error: " & Str(Err.Number), , Security.Title)
        End
    End Sub
    Private Sub FmBase_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
    End Sub
    ''' <summary>
    ''' Loads the tab and search tables from DB, each sorted by its ordering columns.
    ''' </summary>
    Private Sub PopulateTabTables()
        DsTabs.Open("Select * from Tabs order by TabId", DB, False)
        DsSearchCategory.Open("Select * from SearchCategory order by CategoryOrder", DB, False)
        DsSearchCriteria.Open("Select * from SearchCriteria Order by CategoryId, CriteriaOrder", DB, False)
        DsTabCriteria.Open("Select * from TabCriteria order by TabId, CriteriaId", DB, False)
    End Sub
End Class
