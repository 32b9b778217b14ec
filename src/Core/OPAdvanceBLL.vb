Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>The out-patient advances; the search page only creates it.</summary>
    Public Class OPAdvanceBLL
    End Class

End Namespace
