Imports System.Configuration
Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' The house-keeping data layer: locations with their building and floor, in PostgreSQL (connection
    ''' string "CAS" in Web.config). The page hands in its filters as SQL and its values with quotes
    ''' doubled, as for a SQL literal; the values go in here as parameters, with the quotes made single again.
    ''' </summary>
    Public Class HouseKeepingBLL

        Private Const LocationQuery As String =
            "SELECT L.HL_CODE, L.HLC_LOCATION, L.HLC_SHORTNAME, L.HLC_STATUS, " &
            "CASE L.HLC_STATUS WHEN 'Y' THEN 'Active' ELSE 'Inactive' END AS STATUS, " &
            "L.BUILD_CODE, B.BUILD_NAME, L.FLOOR_CODE, F.FLOOR_DESC " &
            "FROM HK_LOCATIONMSTR L JOIN BUILDINGMSTR B ON B.BUILD_CODE = L.BUILD_CODE " &
            "JOIN FLOORMSTR F ON F.FLOOR_CODE = L.FLOOR_CODE WHERE 1 = 1 "

        Private Shared Function Execute(ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString),
                  adapter As New NpgsqlDataAdapter(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    adapter.SelectCommand.Parameters.AddWithValue("p" & i, If(TypeOf values(i) Is String, CStr(values(i)).Replace("''", "'"), values(i)))
                Next
                Dim table As New DataTable()
                adapter.Fill(table)
                Return table
            End Using
        End Function

        Public Function RetriveHKLocation(ByVal shortNameFilter As String, ByVal condition As String) As DataTable
            Dim sql As String = LocationQuery
            If shortNameFilter.Length > 0 Then sql &= "AND L.HLC_SHORTNAME ILIKE '%' || @p0 || '%' "
            Return Execute(sql & condition & " ORDER BY L.HLC_LOCATION", shortNameFilter)
        End Function

        Public Function GetBuilding(ByVal condition As String) As DataTable
            Return Execute("SELECT BUILD_CODE, BUILD_NAME FROM BUILDINGMSTR" & If(condition.Length > 0, " WHERE " & condition, "") & " ORDER BY BUILD_NAME")
        End Function

        Public Function GetFloor(ByVal condition As String) As DataTable
            Return Execute("SELECT FLOOR_CODE, FLOOR_DESC FROM FLOORMSTR" & If(condition.Length > 0, " WHERE " & condition, "") & " ORDER BY FLOOR_DESC")
        End Function

        ''' <summary>
        ''' Mode N inserts the location, mode E updates the one with LocCode. The answer's last character
        ''' tells the page what happened: S saved, y updated, and ",E" ends a refusal.
        ''' </summary>
        Public Function SaveEditLocation(ByVal dto As HK_LocationMasterDto, ByVal mode As Char) As String
            With dto
                If Execute("SELECT 1 FROM HK_LOCATIONMSTR WHERE HLC_SHORTNAME = @p0 AND HL_CODE <> @p1", .LocShortName, .LocCode).Rows.Count > 0 Then
                    Return "Short Name Already Exists,E"
                End If
                If mode = "N" Then
                    Execute("INSERT INTO HK_LOCATIONMSTR (HLC_LOCATION, HLC_SHORTNAME, HLC_STATUS, BUILD_CODE, FLOOR_CODE) VALUES (@p0, @p1, @p2, @p3, @p4)",
                            .LocDesc, .LocShortName, .LocStatus, .BuildingCode, .FloorCode)
                    Return "Location Saved,S"
                End If
                Execute("UPDATE HK_LOCATIONMSTR SET HLC_LOCATION = @p0, HLC_SHORTNAME = @p1, HLC_STATUS = @p2, BUILD_CODE = @p3, FLOOR_CODE = @p4 WHERE HL_CODE = @p5",
                        .LocDesc, .LocShortName, .LocStatus, .BuildingCode, .FloorCode, .LocCode)
                Return "Location Updated Successfully"
            End With
        End Function

    End Class

End Namespace
