Namespace Cylaza.Mediware.CAS.Domain
    Public Class InPatientVisitBLL
    End Class
End Namespace
