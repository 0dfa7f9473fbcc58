Imports Cylaza.Mediware.CAS.Core
Imports Xunit

''' <summary>
''' Search criteria the page cannot send, run through the search directly.
''' </summary>
Public Class RuleTests
    Shared Sub New()
        ' Starting the site makes the database that these searches read.
        Dim host As Host = Site.Host
    End Sub

    Private Shared Function Search(ByVal sField As String, ByVal sOperator As String, ByVal value As Object) As String
        Dim cri As New Criteria
        cri.Add(sField, sOperator, value, "AND")
        Dim numbers As New List(Of String)
        For Each row As DataRow In New NSPatientSearchBLL().GetPatientListasdt(cri, "NURSE1", "", "ALL").Rows
            numbers.Add(row("PatientNo"))
        Next
        Return String.Join(",", numbers)
    End Function

    <Fact>
    Public Sub CriteriaTakeStationListsAndQuotedValues()
        Assert.Equal("P000001,P000002,P000003,P000004,P000005,P000006,P000007,P000008", Search("NsCode", "IN", "NS01, NS02"))
        Assert.Equal("P000002", Search("PtFullName", "LIKE", "O'Brien"))
    End Sub
End Class
