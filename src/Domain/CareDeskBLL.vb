Namespace Cylaza.Mediware.CAS.Domain
    Public Class CareDeskBLL
        ''' <summary>
        ''' One DOC_NAME row for each doctor with the code, and no row when none matches.
        ''' </summary>
        Public Function GetDoctorName(ByVal docCode As String) As DataTable
            Return GetTable("SELECT doc_name AS DOC_NAME FROM doctors WHERE doc_code = @p0", docCode)
        End Function
    End Class
End Namespace
