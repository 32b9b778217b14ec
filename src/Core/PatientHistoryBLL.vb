Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>The lookups of the patient's history.</summary>
    Public Class PatientHistoryBLL

        ''' <summary>The occupations; an empty code lists every one.</summary>
        Public Function GetOccupations(ByVal code As String) As DataTable
            Return GetTable("SELECT oc_name AS ""OccupationName"", oc_code AS ""OccupationCode"" FROM occupation " &
                            "WHERE @p0 = '' OR oc_code = @p0 ORDER BY oc_name", code)
        End Function

    End Class

End Namespace
