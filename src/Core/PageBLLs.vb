Namespace Cylaza.Mediware.CAS.Core
    ' The search page creates these business classes but calls none of their members.
    Public Class AppointmentBLL
    End Class

    Public Class ScheduleBLL
    End Class

    Public Class SpecialityBLL
    End Class

    Public Class SalutationBLL
    End Class
End Namespace
