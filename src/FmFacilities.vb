''' <summary>
''' Lists facilities in the LB list box and, on a double-click or the PBCancel button, moves the
''' recordset Ds to the row for the selected facility before closing. Load picks its source from
''' registry flags: under "Kindred" it queries names for every Facility_Id already in Ds, and under
''' "Physio" it calls a stored procedure keyed on the Windows user. DsName holds the name rows that
''' fill LB, and SetRow reuses them to map the chosen name back to an id. Ds is read during Load, so
''' it must be assigned before the form is shown.
''' </summary>
Public Class FmFacilities
    Public Ds As CADORecordset
    Dim DsName As New CADORecordset
    Dim DD As New OleDb.OleDbConnection

    ''' <summary>
    ''' Two scans: find the DsName row whose name equals the selected item, then find the Ds row
    ''' with the same id. If nothing matches, each cursor ends at EOF. Kindred is checked first, so
    ''' it wins when both flags are set.
    ''' </summary>
    Private Sub SetRow()
        If GetReg("Kindred", "False") = "True" Then
            DsName.MoveFirst()
            Do Until DsName.EOF
                If DsName.Fields("Facility_Name").Value = LB.SelectedItem Then Exit Do
                DsName.MoveNext()
            Loop
            Ds.MoveFirst()
            Do Until Ds.EOF
                If DsName.Fields("Facility_Id").value = Ds.Fields("Facility_Id").value Then Exit Do
                Ds.MoveNext()
            Loop
        ElseIf GetReg("Physio", "False") = "True" Then
            DsName.MoveFirst()
            Do Until DsName.EOF
                If DsName.Fields("FacName").Value = LB.SelectedItem Then Exit Do
                DsName.MoveNext()
            Loop
            Ds.MoveFirst()
            Do Until Ds.EOF
                If DsName.Fields("FacCD").value = Ds.Fields("FacCD").value Then Exit Do
                Ds.MoveNext()
            Loop
        End If
    End Sub

    Private Sub FmFacilities_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim S As String = "", S1 As String, Mode As Boolean = True
        If GetReg("Kindred", "False") = "True" Then
            Ds.MoveFirst()
            Do Until Ds.EOF
                ' Builds the IN list: ids 4 and 7 give "4, 7, ", which is trimmed and wrapped into
                ' "(4, 7)".
                S += Ds.Fields("Facility_Id").Value & ", "
                Ds.MoveNext()
            Loop
            S = "(" & S.TrimEnd(","c, " "c) & ")"
            S1 = "Select Facility_Name, Facility_Id From Facility_Profile "
            S1 += "where Facility_Id in " & S
            Try
                S = PIC.GetIni("ElteTo", "SQLContract", Application.StartupPath & "\ElteTo.ini")
                DD.ConnectionString = S
                DD.Open()
                DsName.Open(S1, DD, Mode)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
                WriteEvent("Kindred Open SQLContract in FmFacilities: " & ex.Message)
            End Try
            Do Until DsName.EOF
                LB.Items.Add(DsName.Fields("Facility_Name").Value)
                DsName.MoveNext()
            Loop
            DD.Close()
        ElseIf GetReg("Physio", "False") = "True" Then
            Dim Usrnam As String = System.Security.Principal.WindowsIdentity.GetCurrent.Name
            Try
                DD.ConnectionString = PIC.GetIni("ElteTo", "SQLDSN", Application.StartupPath & "\ElteTo.ini")
                DD.Open()
            Catch ex As Exception
                Console.WriteLine(ex.Message)
                WriteEvent("Physio Open: " & ex.Message)
            End Try
            Dim Usr As String = ""
            S = System.Security.Principal.WindowsIdentity.GetCurrent.Name
            ' Collects characters from the end until a backslash, stripping the domain: "CORP\abc"
            ' yields "abc". With no backslash, it stops when S empties and Usr holds the whole
            ' name.
            Do While S.Substring(Len(S) - 1) <> "\"
                Usr = S.Substring(Len(S) - 1, 1) + Usr
                S = S.Substring(0, Len(S) - 1)
                If S = "" Then Exit Do
            Loop
            Usrnam = Usr
            Try
                Dim P As New CADOParameters
                P.Add("@strUsrCD", Usrnam)
                DsName.OpenStoredProc("uspPTA_GetFacility_ByUser", DD, P)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
                WriteEvent("Username" & Usrnam & " Physio uspPTA_GetFacility_ByUser: " & ex.Message)
            End Try
            Do Until DsName.EOF
                LB.Items.Add(DsName.Fields("FacName").Value)
                DsName.MoveNext()
            Loop
            DD.Close()
        End If
        ' Preselects the first entry so SetRow has a selection even without a click.
        If LB.Items.Count > 0 Then LB.SelectedIndex = 0
    End Sub

    Private Sub LB_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LB.DoubleClick
        SetRow()
        Close()
    End Sub

    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        SetRow()
        Close()
    End Sub
End Class
