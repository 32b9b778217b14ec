Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>The hospital's settings and its lookup lists; an empty code lists every row, a code narrows to it.</summary>
    Public Class SettingsBLL

        ''' <summary>
        ''' Reads at most one settings row. With no row, WebImagePath keeps the DTO's default "",
        ''' and a null column also gives "" through ToString of DBNull.
        ''' </summary>
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim settings As New HospitalSettingsDto
            Dim dt As DataTable = GetTable("SELECT web_image_path FROM hospital_settings LIMIT 1")
            If dt.Rows.Count > 0 Then settings.WebImagePath = dt.Rows(0)("web_image_path").ToString
            Return settings
        End Function

        Public Function GetOrganisation(ByVal code As String) As DataTable
            Return GetTable("SELECT or_name AS ""Organisation"", or_code AS ""OrganisationCode"" FROM organisation " &
                            "WHERE @p0 = '' OR or_code = @p0 ORDER BY or_name", code)
        End Function

        ''' <summary>
        ''' Uses the same empty-or-exact code filter as GetOrganisation, over the regions ordered by
        ''' description.
        ''' </summary>
        Public Function GetRegion(ByVal code As String, ByVal flag As String) As DataTable
            Return GetTable("SELECT rgc_desc AS ""RGC_DESC"", rg_code AS ""RG_CODE"" FROM region " &
                            "WHERE @p0 = '' OR rg_code = @p0 ORDER BY rgc_desc", code)
        End Function

        ''' <summary>
        ''' Religions use the same code filter, ordered by description.
        ''' </summary>
        Public Function GetReligion(ByVal code As String, ByVal flag As String, ByVal other As String) As DataTable
            Return GetTable("SELECT rl_desc AS ""RELIGION"", rl_code AS ""RELIGIONCODE"" FROM religion " &
                            "WHERE @p0 = '' OR rl_code = @p0 ORDER BY rl_desc", code)
        End Function

    End Class

End Namespace
