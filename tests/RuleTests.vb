Imports Cylaza.Mediware.CAS.Core
Imports Xunit

''' <summary>
''' The rules the search rests on, called directly.
''' </summary>
Public Class RuleTests
    Private Shared Function Search(ByVal sField As String, ByVal sOperator As String, ByVal value As Object) As String
        Dim x As Host = Site.Host
        Dim cri As New Criteria
        cri.Add(sField, sOperator, value, "AND")
        Dim numbers As New List(Of String)
        For Each row As DataRow In New NSPatientSearchBLL().GetPatientListasdt(cri, "NURSE1", "", "ALL").Rows
            numbers.Add(row("PatientNo"))
        Next
        Return String.Join(",", numbers)
    End Function

    <Fact>
    Public Sub CriteriaOperatorsMatchAsTheSearchNeeds()
        Assert.Equal("P000004", Search("PtNo", "=", "P000004"))
        Assert.Equal("", Search("PtNo", "=", "p000004"))
        Assert.Equal("P000003,P000004", Search("PtNationality", "LIKE", "EMIR"))
        Assert.Equal("P000001,P000002,P000005,P000007,P000008", Search("NsCode", "IN", "NS01"))
        Assert.Equal("P000001,P000002,P000003,P000004,P000005,P000006,P000007,P000008", Search("NsCode", "IN", "NS01, NS02"))
    End Sub

    <Fact>
    Public Sub ValuesWithQuotesOrPercentSignsStayValues()
        Assert.Equal("P000002", Search("PtFullName", "LIKE", "O'Brien"))
        Assert.Equal("", Search("PtFullName", "=", "x' OR '1'='1"))
        Assert.Equal("", Search("PtFullName", "LIKE", "100%"))
    End Sub

    <Fact>
    Public Sub ConvertToDateTakesOnlyTheGivenFormat()
        Dim value As Date
        Assert.True(New GenFunction().ConvertToDate("05/03/1980", value, "dd/MM/yyyy"))
        Assert.Equal(New Date(1980, 3, 5), value)
        Assert.False(New GenFunction().ConvertToDate("1980-03-05", value, "dd/MM/yyyy"))
        Assert.False(New GenFunction().ConvertToDate("31/02/1980", value, "dd/MM/yyyy"))
    End Sub

    <Fact>
    Public Sub PatientNumberConvertTrimsAndUpperCases()
        Assert.Equal("P000002", New PatientBLL().PatientNumberConvert("  p000002 "))
    End Sub
End Class
