Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>The hospital's settings that the front desk pages read.</summary>
    Public Class HospitalSettingsDto
        ''' <summary>The web folder that holds the hospital's images; patient photos lie in its PatientPhoto folder.</summary>
        Public Property WebImagePath As String = ""
    End Class

End Namespace
