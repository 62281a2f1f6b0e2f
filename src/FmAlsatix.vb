' Lets the signed-in Windows user pick one of their clients and passes that client's encounter
' details back to FBase.Exercises. On load, it opens a database connection from the "AlsatixDSN"
' registry setting and queries encounters joined to provider rows whose AD name matches the user.
' It fills the list box in the same order as the rows. The recordset stays open until OK is
' clicked, so a list index maps straight to a row.
Imports System.Security.Principal
Public Class FmAlsatix
    Dim DB2 As New OleDb.OleDbConnection
    Dim DsTemp As New CADORecordset

    Private Sub FmAlsatix_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the connection opened during Load.
        DB2.Close()
    End Sub

    Private Sub FmAlsatix_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim UserNameOriginal As String = WindowsIdentity.GetCurrent().Name
        ' InStr is 1-based, so passing its result to the 0-based Substring skips past the
        ' backslash: "CORP\abc" gives 5, then "abc"; with no backslash, InStr is 0 and the whole
        ' name is kept.
        Dim Username As String = UserNameOriginal.Substring(InStr(UserNameOriginal, "\"))
        Dim mySQL, Choice As String
        Try

            DB2.ConnectionString = GetReg("AlsatixDSN", "")
            DB2.Open()

            'retrieve list of clients for Therapists to choose from
            mySQL = "SELECT Encounter.CSN, Encounter.PROVIDERFIRST, Encounter.PROVIDERLAST, Encounter.VISITDATE, Encounter.CLIENTDOB, "
            mySQL += "Encounter.CLIENTFIRST, Encounter.CLIENTLAST, Encounter.MRN, Encounter.PRACTICEID, Encounter.PROVIDERID, "
            mySQL += "ProviderID.PROVIDERID AS Expr1, ProviderNameDisplay FROM Encounter INNER JOIN "
            mySQL += "ProviderID ON Encounter.PROVIDERID = ProviderID.PROVIDERID "
            ' Doubling single quotes keeps a quote in the user name inside the SQL literal.
            mySQL += "WHERE ProviderID.ProviderNameAD = '" & Username.Replace("'", "''") & "' order by CLIENTLAST, CLIENTFIRST, CLIENTDOB"

            DsTemp.Open(mySQL, DB2, False)
            If DsTemp.EOF Then
                ' This placeholder sits at index 0, so PBOk_Click also checks RecordCount to
                ' reject it.
                LBClients.Items.Add("No Clients Found")
            Else
                Do Until DsTemp.EOF
                    Choice = DsTemp.Fields("CLIENTLAST").Value + ", " + DsTemp.Fields("CLIENTFIRST").Value + " (" + DsTemp.Fields("CLIENTDOB").Value + ")"
                    LBClients.Items.Add(Choice)
                    DsTemp.MoveNext()
                Loop
            End If

        Catch ex As Exception
            ' Failures are only logged, which leaves the list empty.
            WriteEvent("FmAlsatix Load: " + ex.Message + " Username: " + Username)
        End Try
    End Sub

    Private Sub PBOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBOk.Click
        Dim i As Short
        If LBClients.SelectedIndex = -1 Or DsTemp.RecordCount = 0 Then
            MsgBox("Please select a client before continuing.")
        Else
            ' Rows are in list order, so index 2 means two MoveNext calls from the first row.
            DsTemp.MoveFirst()
            For i = 0 To LBClients.SelectedIndex - 1
                DsTemp.MoveNext()
            Next
            FBase.Exercises.Last_Name = DsTemp.Fields("CLIENTLAST").value + ", " + DsTemp.Fields("CLIENTFIRST").value
            FBase.Exercises.Practitioner_Name = DsTemp.Fields("ProviderNameDisplay").value
            FBase.Exercises.StringHolder = DsTemp.Fields("CSN").value + "|" + DsTemp.Fields("MRN").value & "|" & DsTemp.Fields("PROVIDERID").value
            Me.Close()
        End If

    End Sub

End Class
