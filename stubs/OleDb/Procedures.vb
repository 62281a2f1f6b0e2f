' Stands in for the stored procedures of the facility (SQLPOC, SQLDSN) and EMR (AlsatixDSN) servers: each runs as one SQL statement on that server's tables, parameters bound by name.
Namespace Global.System.Data.OleDb

    Partial Friend Module JetSql

        Private ReadOnly Procs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"GetFacilityListForUserElteToSystems", "SELECT f.Facility_Id, f.Facility_Name FROM FacilityUser u INNER JOIN Facility_Profile f ON f.Facility_Id = u.Facility_Id WHERE u.UserName = @UserName ORDER BY f.Facility_Name"},
            {"GetFacilityProfileElteToSystems", "SELECT Facility_Id, Facility_Name, Address1, Address1 AS Address, City, State, Zip, Phone, Fax FROM Facility_Profile WHERE Facility_Id = @Facility_ID"},
            {"GetAllTherapistsElteToSystems_001", "SELECT First_Name, Last_Name, UserName FROM FacilityTherapist WHERE Facility_Id = @Facility_ID ORDER BY Last_Name, First_Name"},
            {"uspPTA_GetFacility_ByUser", "SELECT f.FacCD, f.FacName, u.Admin FROM PTA_UserFacility u INNER JOIN PTA_Facility f ON f.FacCD = u.FacCD WHERE u.UsrCD = @strUsrCD ORDER BY f.FacName"},
            {"uspPTA_GetFacility_Profile", "SELECT FacCD, FacName, FacStreet1, FacCity, FacState, FacZip, FacPhone, FacFax, FacLogoPath FROM PTA_Facility WHERE FacCD = @strFacCD"},
            {"uspPTA_GetTherapists_ByFacility", "SELECT t.FName, t.LName, t.UsrCD FROM PTA_User t INNER JOIN PTA_UserFacility u ON u.UsrCD = t.UsrCD WHERE u.FacCD = @strFacCD ORDER BY t.LName, t.FName"},
            {"uspPTA_GetPatients_ByFacility", "SELECT FName, LName FROM PTA_Patient WHERE FacCD = @strFacCD ORDER BY LName, FName"},
            {"spExerciseProFileResult", "INSERT INTO FileResult (MRN, Encounter, FileName, ProviderID, CreateDate) VALUES (@MRN, @Encounter, @FileName, @ProviderID, datetime('now', 'localtime'))"}}

        Public Function Procedure(ByVal Name As String) As String
            ' An unknown name throws an OleDbException with SQL Server's wording for a missing
            ' stored procedure.
            If Not Procs.ContainsKey(Name) Then Throw New OleDbException("Could not find stored procedure '" & Name & "'.")
            Return Procs(Name)
        End Function

    End Module

End Namespace
