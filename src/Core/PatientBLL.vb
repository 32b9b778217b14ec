Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>The registered patients.</summary>
    Public Class PatientBLL

        ''' <summary>The stored width of a patient number.</summary>
        Private Const PatientNumberLength As Integer = 10

        ''' <summary>Turns a typed patient number into the stored one: trimmed, upper case, and an all-digit number padded with zeros.</summary>
        Public Function PatientNumberConvert(ByVal patientNo As String) As String
            ' Trim runs before ToUpper and before the digit check, so surrounding spaces never
            ' stop the padding: " 0042 " becomes "0042" and then "0000000042", while " ab12 " only
            ' becomes "AB12". A Nothing argument throws here, because Trim is called on it.
            Dim converted As String = patientNo.Trim.ToUpper
            ' The length check keeps an empty entry empty. All returns True for a string with no
            ' characters, so without this check "" would come back as ten zeros. One letter
            ' anywhere, as in "12a", skips the padding and gives "12A".
            If converted.Length > 0 AndAlso converted.All(AddressOf Char.IsDigit) Then
                ' PadLeft only lengthens, so a number of ten or more digits is returned unchanged
                ' and never cut.
                converted = converted.PadLeft(PatientNumberLength, "0"c)
            End If
            Return converted
        End Function

        ''' <summary>The patients that the front desk's search finds: criteria is a WHERE clause over the patient table, alias A.</summary>
        Public Function GetPatientListFD(ByVal criteria As String) As DataTable
            ' The criteria text goes in right after WHERE without parameters, so the caller must
            ' pass a whole condition, which may use the aliases A, S, OC, RL, RG, OG, H and LV.
            ' The lateral join picks each patient's newest visit (latest vsd_date, then highest
            ' vsc_slno). Because it is joined ON TRUE, patients with no visit are still kept, and
            ' their visit columns are null. NULLIF inside concat_ws drops empty address parts, so
            ' "Elm Road", "", "Leeds" reads "Elm Road, Leeds".
            Return GetTable(
                "SELECT A.pt_no AS ""PT_NO"", S.sa_alias AS ""Salutation"", A.ptc_ptname AS ""PTC_PTNAME"", A.ptc_photo AS ""PtPhoto"", " &
                "LV.vsc_slno AS ""VSC_SLNO"", LV.rpc_slno AS ""RPC_SLNO"", LV.do_code AS ""DO_CODE"", A.ptc_sex AS ""PTC_SEX"", " &
                "to_char(A.ptd_dob, 'DD/MM/YYYY') AS ""PTD_DOB"", " &
                "concat_ws(', ', NULLIF(A.ptc_loadd1, ''), NULLIF(A.ptc_loadd2, ''), NULLIF(A.ptc_loadd3, ''), NULLIF(A.ptc_loadd4, '')) AS ""PtLocalAddress"", " &
                "A.ptc_lophone AS ""PTC_LOPHONE"", A.ptc_mobile AS ""PTC_MOBILE"", A.ptc_email AS ""PTC_EMAIL"", " &
                "A.ptc_nationality AS ""PTC_NATIONALITY"", A.ptc_civilcardno AS ""PTC_CIVILCARDNO"", " &
                "concat_ws(', ', NULLIF(A.ptc_pradd1, ''), NULLIF(A.ptc_pradd2, ''), NULLIF(A.ptc_pradd3, ''), NULLIF(A.ptc_pradd4, '')) AS ""PtAddress"", " &
                "A.ptc_empid AS ""EmployeeID"", A.ptc_bloodgroup AS ""BLOODGROUP"", OC.oc_name AS ""Occupation"", RL.rl_desc AS ""Religion"", " &
                "RG.rgc_desc AS ""Region"", LV.doc_name AS ""LastVisitedDoctor"", OG.or_name AS ""ORGANISATION"", A.ptc_guardian AS ""Guardian"", " &
                "H.mhc_desc AS ""MHC_DESC"", A.ptc_ptflag AS ""PTC_PTFLAG"", A.ptc_mhcode AS ""PTC_MHCODE"", A.ptc_mhcode AS ""PT_MH_CODE"" " &
                "FROM patient A " &
                "LEFT JOIN salutation S ON S.sa_code = A.sa_code " &
                "LEFT JOIN occupation OC ON OC.oc_code = A.oc_code " &
                "LEFT JOIN religion RL ON RL.rl_code = A.rl_code " &
                "LEFT JOIN region RG ON RG.rg_code = A.rg_code " &
                "LEFT JOIN organisation OG ON OG.or_code = A.or_code " &
                "LEFT JOIN hospital H ON H.mh_code = A.ptc_mhcode " &
                "LEFT JOIN LATERAL (SELECT VS.vsc_slno, VS.rpc_slno, VS.do_code, DR.doc_name FROM visit VS " &
                "LEFT JOIN doctor DR ON DR.do_code = VS.do_code WHERE VS.pt_no = A.pt_no " &
                "ORDER BY VS.vsd_date DESC, VS.vsc_slno DESC LIMIT 1) LV ON TRUE " &
                "WHERE " & criteria & " ORDER BY A.pt_no")
        End Function

    End Class

End Namespace
