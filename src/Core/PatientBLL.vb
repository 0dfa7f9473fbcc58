Namespace Cylaza.Mediware.CAS.Core
    Public Class PatientBLL
        ''' <summary>
        ''' A patient number as stored: trimmed and upper case.
        ''' </summary>
        Public Function PatientNumberConvert(ByVal sPatientNo As String) As String
            Return sPatientNo.Trim.ToUpperInvariant
        End Function
    End Class
End Namespace
