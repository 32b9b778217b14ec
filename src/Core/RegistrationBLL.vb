Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>The front desk's registration settings.</summary>
    Public Class RegistrationBLL

        ''' <summary>
        ''' Returns opc_newregtype of every settings row, under its own lower-case column name.
        ''' </summary>
        Public Function Getauthright() As DataTable
            Return GetTable("SELECT opc_newregtype FROM frontdesk_settings")
        End Function

        ''' <summary>
        ''' Returns showkioskreg of every settings row, renamed to upper-case SHOWKIOSKREG for the
        ''' callers.
        ''' </summary>
        Public Function GetPatientRegistrationDetails() As DataTable
            Return GetTable("SELECT showkioskreg AS ""SHOWKIOSKREG"" FROM frontdesk_settings")
        End Function

    End Class

End Namespace
