Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>The users' menu rights.</summary>
    Public Class MenuBLL

        ''' <summary>The rights (CMENU_UNIQUEID) of a user in a hospital's module.</summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String,
                                        ByVal moduleName As String, ByVal flag As String, ByVal other As String) As DataTable
            Return GetTable("SELECT cmenu_uniqueid AS ""CMENU_UNIQUEID"" FROM user_menu_rights " &
                            "WHERE mh_code = @p0 AND user_code = @p1 AND module = @p2", hoCode, userCode, moduleName)
        End Function

    End Class

End Namespace
