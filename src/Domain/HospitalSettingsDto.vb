Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' The hospital's settings row. WebImagePath is the web folder that holds the PatientPhoto folder.
    ''' </summary>
    Public Class HospitalSettingsDto
        Public Property WebImagePath As String
    End Class
End Namespace
