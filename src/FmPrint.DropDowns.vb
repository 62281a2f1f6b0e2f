' Fills the form's client and practitioner combo boxes from one of four sources, and resets
' spell-check dictionaries and a grid start date when the form closes. PopulateDropDowns clears
' both lists and then picks a source. It can read the Client table and the DsPractitioner
' recordset, or call stored procedures over an OLE DB connection whose string comes from
' ElteTo.ini in the startup folder, or list History last names. DsPractitioner must already be
' open, because the method rewinds it rather than opening it. Errors in the stored-procedure
' branches are logged, and any items added before the error stay in the lists.
Imports System.Globalization
Imports Infragistics.Win.UltraWinEditors
Imports TXTextControl

Partial Friend Class FmPrint
    Inherits System.Windows.Forms.Form

#Region "Dropodowns"

    ''' <summary>
    ''' Calling this again replaces the lists rather than appending, because of the Clear calls
    ''' below. A checked CBMaker wins over both registry flags, and the Kindred flag wins over
    ''' Physio when both are set.
    ''' </summary>
    Private Sub PopulateDropDowns()
        Dim DsClients As New CADORecordset
        Dim strSQL As String
        Dim strFName As String
        Dim strLName As String
        Dim strUserName As String

        CmClient.Items.Clear()
        CmPractitioner.Items.Clear()

        If CBMaker.Checked = True Then
            strSQL = "Select Name, ClientPTId from Client where Status='A' order by Name"
            DsClients.Open(strSQL, DB, False)
            While Not DsClients.EOF
                CmClient.Items.Add(DsClients.Fields(0).Value)
                DsClients.MoveNext()
            End While
            DsClients.Close()

            ' MoveFirst rewinds the shared recordset, because an earlier pass may have left it at
            ' EOF. Only rows with a non-null PractitionerType are listed in this branch.
            If DsPractitioner.RecordCount > 0 Then
                DsPractitioner.MoveFirst()
                While DsPractitioner.EOF = False
                    If Not IsDBNull(DsPractitioner.Fields("PractitionerType").Value) Then
                        CmPractitioner.Items.Add(DsPractitioner.Fields("Practitioner_Name").Value)
                    End If
                    DsPractitioner.MoveNext()
                End While
            End If

        Else
            ' The registry value must be exactly the string "True", so "true" or "1" falls through
            ' to the next branch.
            If GetReg("Kindred", "False") = "True" Then
                Dim sqlConn As New System.Data.OleDb.OleDbConnection
                Try
                    Dim sqlCmd As CADOParameters
                    Dim sConnectionString As String = PIC.GetIni("ElteTo", "SQLPOC",
                                                      Application.StartupPath & "\ElteTo.ini")

                    sqlConn.ConnectionString = sConnectionString
                    sqlConn.Open()

                    sqlCmd = New CADOParameters
                    ' The facility value goes to the procedure as the registry string, or "-1"
                    ' when it is unset.
                    sqlCmd.Add("@Facility_ID", GetReg("KindredOffice", "-1"))
                    DsClients.OpenStoredProc("GetAllTherapistsElteToSystems_001", sqlConn, sqlCmd)

                    If DsClients.EOF Then
                        MsgBox("No Therapists returned.")
                    End If

                    While (DsClients.EOF = False)
                        ' A missing first or last name becomes blank, so a row with only Last_Name
                        ' "Smith" is shown as " Smith" with a leading space.
                        strFName = IIf(IsDBNull(DsClients.Fields("First_Name").value), "", DsClients.Fields("First_Name").value)
                        strLName = IIf(IsDBNull(DsClients.Fields("Last_Name").value), "", DsClients.Fields("Last_Name").value)
                        CmPractitioner.Items.Add(strFName & " " & strLName)
                        strUserName = IIf(IsDBNull(DsClients.Fields("UserName").value), "", DsClients.Fields("UserName").value)
                        ' The comparison is trimmed, ignores case, and uses the full Windows
                        ' identity name, so "corp\jdoe " matches "CORP\JDOE". When several rows
                        ' match, the last one stays selected, because SelectedIndex is overwritten
                        ' each time.
                        If strUserName.ToUpper.Trim = System.Security.Principal.WindowsIdentity.GetCurrent().Name.ToString.ToUpper.Trim Then
                            CmPractitioner.SelectedIndex = CmPractitioner.Items.Count - 1
                        End If
                        DsClients.MoveNext()
                    End While

                    DsClients.Close()

                    ' DropDownList restricts the choice to listed therapists. The Physio branch
                    ' uses DropDown instead, which also allows typed text.
                    CmPractitioner.DropDownStyle = ComboBoxStyle.DropDownList

                    sqlConn.Close()

                    '/*****Patients *****/

                    strSQL = "Select distinct Last_Name from History where inactive = false " &
                             "and Office_Code = '" & Replace(GetReg("KindredOffice", "-1"), "'", "''") & "' " &
                             "order by Last_Name"

                    ' Single quotes in the office code are doubled, so O'Neil is sent as O''Neil.
                    ' This query runs through DB, not sqlConn, so it still works after the
                    ' connection is closed.
                    DsClients.Open(strSQL, DB, False)
                    While Not DsClients.EOF
                        CmClient.Items.Add(DsClients.Fields(0).Value)
                        DsClients.MoveNext()
                    End While
                    DsClients.Close()

                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                    WriteEvent("PopulateDropDowns: " & ex.Message)
                Finally
                    ' The Finally block closes the connection even when an exception skipped the
                    ' earlier Close.
                    sqlConn.Close()
                End Try
            ElseIf GetReg("Physio", "False") = "True" Then
                Dim sqlConn As New System.Data.OleDb.OleDbConnection
                Try
                    Dim sqlCmd As CADOParameters

                    Dim sConnectionString As String = PIC.GetIni("ElteTo", "SQLDSN",
                                                      Application.StartupPath & "\ElteTo.ini")

                    sqlConn.ConnectionString = sConnectionString
                    sqlConn.Open()

                    sqlCmd = New CADOParameters
                    sqlCmd.Add("@strFacCD", GetReg("PhysioOffice", "-1"))
                    DsClients.OpenStoredProc("uspPTA_GetTherapists_ByFacility", sqlConn, sqlCmd)

                    If DsClients.EOF Then
                        MsgBox("No Therapists returned.")
                    End If

                    While (DsClients.EOF = False)
                        strFName = IIf(IsDBNull(DsClients.Fields("FName").value), "", DsClients.Fields("FName").value)
                        strLName = IIf(IsDBNull(DsClients.Fields("LName").value), "", DsClients.Fields("LName").value)
                        CmPractitioner.Items.Add(strFName & " " & strLName)
                        strUserName = IIf(IsDBNull(DsClients.Fields("UsrCD").value), "", DsClients.Fields("UsrCD").value)
                        If strUserName.ToUpper.Trim = System.Security.Principal.WindowsIdentity.GetCurrent().Name.ToString.ToUpper.Trim Then
                            CmPractitioner.SelectedIndex = CmPractitioner.Items.Count - 1
                        End If
                        DsClients.MoveNext()
                    End While

                    DsClients.Close()

                    CmPractitioner.DropDownStyle = ComboBoxStyle.DropDown

                    'filling clients drop down
                    sqlCmd = New CADOParameters
                    ' Patients are fetched over the same open connection. The registry default
                    ' here is an empty string rather than "-1".
                    sqlCmd.Add("@strFacCD", GetReg("PhysioOffice", ""))
                    DsClients.OpenStoredProc("uspPTA_GetPatients_ByFacility", sqlConn, sqlCmd)

                    While (DsClients.EOF = False)

                        CmClient.Items.Add(DsClients.Fields("FName").value & " " & DsClients.Fields("LName").value)
                        DsClients.MoveNext()

                    End While

                    DsClients.Close()
                    sqlConn.Close()

                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                    WriteEvent("PopulateDropDowns: " & ex.Message)
                Finally
                    sqlConn.Close()
                End Try

                ' This line runs whether or not the Try block failed, so the client list always
                ' allows typed text in this branch.
                CmClient.DropDownStyle = ComboBoxStyle.DropDown

            Else
                strSQL = "Select distinct Last_Name from History where inactive = false order by Last_Name "
                DsClients.Open(strSQL, DB, False)
                ' Exactly 500 distinct names keeps the full list. 501 or more triggers a second
                ' query limited to History rows dated within the last 60 days.
                If DsClients.RecordCount > 500 Then
                    DsClients.Close()
                    ' The en-US format keeps the #MM/dd/yyyy# literal month-first whatever the
                    ' machine's culture is.
                    strSQL = "Select distinct Last_Name from History where inactive = false and [Date] > #" +
                        Now.AddDays(-60).ToString("MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US").DateTimeFormat) + "# order by Last_Name "

                    DsClients.Open(strSQL, DB, False)
                End If

                While Not DsClients.EOF
                    CmClient.Items.Add(DsClients.Fields(0).Value)
                    DsClients.MoveNext()
                End While
                DsClients.Close()

                ' Unlike the CBMaker branch, this lists every practitioner, with no
                ' PractitionerType filter.
                If DsPractitioner.RecordCount > 0 Then
                    DsPractitioner.MoveFirst()
                    While DsPractitioner.EOF = False
                        CmPractitioner.Items.Add(DsPractitioner.Fields("Practitioner_Name").Value)
                        DsPractitioner.MoveNext()
                    End While
                End If

            End If
        End If

    End Sub

#End Region

    Private Sub FmPrint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing re-enables dictionaries 0 and 1. Dictionaries 2 and 3 are disabled only when the
        ' collection holds more than two entries.
        FBase.TxSpell.Dictionaries.Item(0).IsSpellCheckingEnabled = True
        FBase.TxSpell.Dictionaries.Item(1).IsSpellCheckingEnabled = True
        If FBase.TxSpell.Dictionaries.Count > 2 Then
            FBase.TxSpell.Dictionaries.Item(2).IsSpellCheckingEnabled = False
            FBase.TxSpell.Dictionaries.Item(3).IsSpellCheckingEnabled = False
        End If

        ' GridStart becomes today plus the DateGridStart day offset, formatted as a short date.
        ' The default "0" gives today, and "-7" gives a week earlier.
        Exercises.GridStart = Format(DateAdd(DateInterval.Day, CDbl(GetReg("DateGridStart", "0")), Now()),
                                                "short date")
    End Sub

End Class
