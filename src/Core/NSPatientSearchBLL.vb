Imports System.Data
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' The ward patient search.
    ''' </summary>
    Public Class NSPatientSearchBLL
        ''' <summary>
        ''' Patients matching the criteria, one row an admission. Status "IP" gives current
        ''' admissions; "ALL" gives every admission, current or discharged, and the patients never
        ''' admitted (see the PatientVisit view). The criteria fields are the Patient and
        ''' PatientVisit columns, e.g. PtNo, PtFullName, DoCode, NsCode.
        ''' </summary>
        Public Function GetPatientListasdt(ByVal cri As Criteria, ByVal sUserCode As String, ByVal sListTypeCode As String, ByVal sStatus As String) As DataTable
            Dim cmd As New SqliteCommand
            cmd.CommandText = "SELECT PtNo AS PatientNo, PtPhoto AS PatientPhoto, DoCode AS DO_CODE, BedNo AS bdc_no, " &
                "NsAlias AS NSC_ALIAS, RoomOccupBy AS RMC_OCCUPBY, IpNo AS IP_NO, " &
                "strftime('%d/%m/%Y %H:%M', IpdDate) AS admitdate, " &
                "CASE WHEN IpNo IS NULL THEN '' WHEN DischargeDate IS NULL THEN 'Admitted' ELSE 'Discharged' END AS ipccurstatus, " &
                "Salutation, PtFullName AS PTC_PTNAME, PtAddress AS Address, " &
                "CAST((julianday('now') - julianday(PtDOB)) / 365.25 AS INTEGER) AS age, PtSex AS PTC_SEX, " &
                "PtMobile AS PTC_MOBILE, PtResidenceNo AS PTC_LOPHONE, PtNationality AS ptc_nationality, " &
                "IpdDate AS IPD_DATE, DoName AS AdmitDoctorName, " &
                "PtPrecautionAlert AS PTC_PRECAUTIONALERT, PtType AS PTC_PTTYPE " &
                "FROM Patient JOIN PatientVisit USING (PtNo) LEFT JOIN Salutation USING (SalutationCode) " &
                "LEFT JOIN Doctor USING (DoCode) LEFT JOIN NursingStation USING (NsCode) " &
                "WHERE " & If(sStatus = "IP", "IpNo IS NOT NULL AND DischargeDate IS NULL", "1 = 1") &
                " AND (" & cri.ToSql(cmd) & ") ORDER BY PtNo, IpdDate"
            Return GetDataTable(cmd)
        End Function
    End Class
End Namespace
