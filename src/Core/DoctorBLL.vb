Imports System.Data
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Core
    Public Class DoctorBLL
        ''' <summary>
        ''' The doctors linked to the user in the hospital, in the order they were linked, with their
        ''' DoCode and DoName.
        ''' </summary>
        Public Function GetUserWiseDoctors(ByVal sUserCode As String, ByVal sDoCode As String, ByVal sHoCode As String) As DataTable
            Dim cmd As New SqliteCommand("SELECT DoCode, DoName FROM UserDoctor JOIN Doctor USING (DoCode) " &
                "WHERE UserCode = @UserCode AND HoCode = @HoCode ORDER BY UserDoctor.rowid")
            cmd.Parameters.AddWithValue("@UserCode", sUserCode)
            cmd.Parameters.AddWithValue("@HoCode", sHoCode)
            Return GetDataTable(cmd)
        End Function
    End Class
End Namespace
