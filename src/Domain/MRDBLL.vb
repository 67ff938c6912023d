Namespace Cylaza.Mediware.CAS.Domain
    Public Class MRDBLL
        ''' <summary>
        ''' The description of the inpatient's discharge status (IPC_STATUS), "" when there is none.
        ''' </summary>
        Public Function GetIPCStatusValue(ByVal ipNo As String) As String
            Return GetText("SELECT s.description FROM inpatients i JOIN discharge_statuses s ON s.ipc_status = i.ipc_status WHERE i.ipno = @p0", ipNo)
        End Function

        Public Function GetDiscAnalysisTypeByCode(ByVal code As String) As String
            Return GetText("SELECT description FROM discharge_analysis_types WHERE dtcode = @p0", code)
        End Function

        ''' <summary>
        ''' The discharge analysis types whose description holds the text, whatever its case: code to description.
        ''' </summary>
        Public Function GetDiscAnalysisTypes(ByVal text As String) As Dictionary(Of String, String)
            Dim types As New Dictionary(Of String, String)
            For Each type As DataRow In GetTable("SELECT dtcode, description FROM discharge_analysis_types WHERE description ILIKE '%' || @p0 || '%' ORDER BY description", text).Rows
                types.Add(type.Item("dtcode"), type.Item("description"))
            Next
            Return types
        End Function

        ''' <summary>
        ''' Stores the analysis type and the release date on the inpatient; DateTime.MinValue stores no date and
        ''' keeps the one stored. True only when the inpatient's row was updated.
        ''' </summary>
        Public Function SaveDischargeAnalysisType(ByVal ipNo As String, ByVal code As String, ByVal releaseDate As Date) As Boolean
            Dim newReleaseDate As Object = If(releaseDate = Date.MinValue, Nothing, CObj(releaseDate))
            Return Execute("UPDATE inpatients SET dtcode = @p1, actualreleasedate = COALESCE(@p2, actualreleasedate) WHERE ipno = @p0", ipNo, code, newReleaseDate) > 0
        End Function
    End Class
End Namespace
