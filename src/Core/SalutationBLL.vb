Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>The salutations (Mr, Mrs, ...).</summary>
    Public Class SalutationBLL

        ''' <summary>
        ''' Every salutation, unfiltered and ordered by alias, with its columns renamed SaAlias and
        ''' SaCode.
        ''' </summary>
        Public Function RetrieveAsDt() As DataTable
            Return GetTable("SELECT sa_alias AS ""SaAlias"", sa_code AS ""SaCode"" FROM salutation ORDER BY sa_alias")
        End Function

    End Class

End Namespace
