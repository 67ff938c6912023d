Namespace Cylaza.Mediware.CAS.Domain
    Public Class InPatientBLL
        ''' <summary>
        ''' The inpatient's row, with DoctorName the name of the discharging doctor; no row when the IpNo is unknown.
        ''' </summary>
        Public Function GetInPatientInfo(ByVal ipNo As String) As DataTable
            Return GetTable("SELECT i.*, d.doc_name AS DoctorName FROM inpatients i LEFT JOIN doctors d ON d.doc_code = i.dischargedocode WHERE i.ipno = @p0", ipNo)
        End Function
    End Class
End Namespace
