Imports Cylaza.Mediware.CAS.Domain
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Core
    Public Class SettingsBLL
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim dt = GetDataTable(New SqliteCommand("SELECT WebImagePath FROM HospitalSettings LIMIT 1"))
            ' Rows(0) throws when the table is empty; a NULL WebImagePath reads back as an empty
            ' string through DBNull's ToString.
            Return New HospitalSettingsDto With {.WebImagePath = dt.Rows(0).Item("WebImagePath").ToString}
        End Function
    End Class
End Namespace
