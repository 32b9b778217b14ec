Imports Cylaza.Mediware.CAS.Core
Imports Xunit

''' <summary>The rules, branches and error paths that the search rests on.</summary>
Public Class SearchRuleTests
    Implements IDisposable

    ''' <summary>
    ''' Removes the rows that each test inserted; xUnit disposes the class after every test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Db.RemoveInserted()
    End Sub

    <Fact>
    Public Sub Search_WithoutCriteria_WarnsAndShowsNoGrid()
        Dim page As PageClient = PageClient.SignedIn()
        ' With no changes, the form is posted as rendered, so every criterion is empty.
        page.Search()
        ' The page reports through its ShowError script call, and the text is matched exactly,
        ' trailing space included.
        Assert.Contains("ShowError('Warning','Please enter at least one criteria ');", page.Html)
        Assert.Empty(page.PatientNumbers())
    End Sub

    <Fact>
    Public Sub Search_WithoutMatch_WarnsNoPatientFound()
        Dim page As PageClient = PageClient.SignedIn()
        ' A fresh token matches no stored name.
        page.Search("txtPatientName", Db.Token())
        Assert.Contains("ShowError('Warning','No patient found in given criteria');", page.Html)
        Assert.Empty(page.PatientNumbers())
    End Sub

    <Fact>
    Public Sub Search_ThatTheDatabaseRejects_SaysTheSearchFailed()
        Dim token As String = Db.Token()
        Db.AddPatient(token)
        Dim page As PageClient = PageClient.SignedIn()
        ' 31/02/2020 names no real day, so the search fails in the database, and the page must
        ' report the failure and show no grid.
        page.Search("txtPatientName", token, "txtRegdate", "31/02/2020")
        Assert.Contains("ShowError('Error','Failed to search patients.');", page.Html)
        Assert.Empty(page.PatientNumbers())
    End Sub

    ''' <summary>
    ''' Each row names the form field, the patient column it searches, the stored value and what is
    ''' typed. Text fields match a fragment regardless of case ("elm r" in "Elm Road"), and the
    ''' address field covers both the permanent and the local address columns. The selects match a
    ''' code exactly.
    ''' </summary>
    <Theory>
    <InlineData("txtPhone", "ptc_lophone", "5550199", "0199")>
    <InlineData("txtAddress", "ptc_pradd3", "Elm Road", "elm r")>
    <InlineData("txtAddress", "ptc_loadd2", "Old Mill Lane", "mill")>
    <InlineData("txtMobile", "ptc_mobile", "07700900123", "900123")>
    <InlineData("txtNationalID", "ptc_civilcardno", "AB1234", "b12")>
    <InlineData("txtNationality", "ptc_nationality", "KENYAN", "keny")>
    <InlineData("txtEmail", "ptc_email", "Jane.Doe@Example.com", "JANE.DOE")>
    <InlineData("txtEmployeeID", "ptc_empid", "E778", "778")>
    <InlineData("txtSearchGender", "ptc_sex", "F", "f")>
    <InlineData("txtRelative", "ptc_relation", "Mother", "Moth")>
    <InlineData("cmbSalutation", "sa_code", "3", "3")>
    <InlineData("cmbOrganization", "or_code", "GEN", "GEN")>
    <InlineData("cmbRegion", "rg_code", "NORTH", "NORTH")>
    <InlineData("cmbReligion", "rl_code", "NS", "NS")>
    <InlineData("cmbOccupation", "oc_code", "NS", "NS")>
    Public Sub Search_EachCriterion_NarrowsTheResult(ByVal field As String, ByVal column As String, ByVal stored As String, ByVal typed As String)
        Dim token As String = Db.Token()
        ' Both patients share the token as their name, and only the first carries the stored
        ' value, so the criterion alone must separate them.
        Dim matching As String = Db.AddPatient(token, column, stored)
        Db.AddPatient(token)
        Dim page As PageClient = PageClient.SignedIn()
        page.Search("txtPatientName", token, field, typed)
        Assert.Equal({matching}, page.PatientNumbers().ToArray())
    End Sub

    <Fact>
    Public Sub Search_ByPatientNumber_ConvertsWhatIsTypedAndShowsItBack()
        ' Seven digits stored with three leading zeros fill the ten-character number.
        Dim digits As String = New Random().Next(1000000, 9999999).ToString()
        Db.Insert("patient", "pt_no", "000" & digits, "ptc_ptname", "Numbered " & digits, "ptc_mhcode", "01")
        Dim page As PageClient = PageClient.SignedIn()

        ' PatientNumberConvert removes the leading space and adds the missing zeros before the
        ' search runs.
        page.Search("txtPatientID", " " & digits)

        Assert.Equal({"000" & digits}, page.PatientNumbers().ToArray())
        ' The converted number is written back into the field.
        Assert.Equal("000" & digits, page.Field("txtPatientID"))
        Dim lettered As String = Db.AddPatient(Db.Token())
        ' Numbers from PatientNo start with a capital T, so the lower-case form is upper-cased and
        ' never padded.
        page.Search("txtPatientID", lettered.ToLower())
        Assert.Equal({lettered}, page.PatientNumbers().ToArray())
    End Sub

    <Theory>
    <InlineData("123", "0000000123")>
    <InlineData(" 0042 ", "0000000042")>
    <InlineData(" ab12 ", "AB12")>
    <InlineData("12a", "12A")>
    Public Sub PatientNumberConvert_PadsAllDigitNumbersAndUpperCasesTheRest(ByVal typed As String, ByVal stored As String)
        ' Calls the converter directly, without the page or the database.
        Assert.Equal(stored, New PatientBLL().PatientNumberConvert(typed))
    End Sub

    <Fact>
    Public Sub Search_ByRegistrationDates_IncludesTheLastDay_AndOneDateMeansThatDay()
        Dim token As String = Db.Token()
        ' Three registration dates: the range's first day, its last day and the day after.
        Dim first As String = Db.AddPatient(token, "ptd_date", New Date(2020, 3, 1))
        Dim last As String = Db.AddPatient(token, "ptd_date", New Date(2020, 3, 5))
        Dim after As String = Db.AddPatient(token, "ptd_date", New Date(2020, 3, 6))
        Dim page As PageClient = PageClient.SignedIn()

        ' A range of 1 to 5 March must include the patients registered on the 5th itself.
        page.Search("txtPatientName", token, "txtRegdate", "01/03/2020", "txtRegTodate", "05/03/2020")
        Assert.Equal({first, last}.OrderBy(Function(n) n, StringComparer.Ordinal), page.PatientNumbers())

        ' With only a from date, the search keeps the 6 March patient and none of the earlier
        ' ones.
        page.Search("txtPatientName", token, "txtRegdate", "06/03/2020", "txtRegTodate", "")
        Assert.Equal({after}, page.PatientNumbers().ToArray())
    End Sub

    <Fact>
    Public Sub Search_WithAQuoteInATextField_StillRuns()
        Dim token As String = Db.Token()
        Dim number As String = Db.AddPatient(token)
        Dim page As PageClient = PageClient.SignedIn()

        ' A trailing apostrophe in the name does not stop the search from finding the patient.
        page.Search("txtPatientName", token & "'")
        Assert.Equal({number}, page.PatientNumbers().ToArray())

        ' The OR clause in the address is searched for as plain text and matches no address, so
        ' nothing is found.
        page.Search("txtPatientName", token, "txtAddress", "x' OR 'a'='a", "txtPatientID", "")
        Assert.Contains("No patient found in given criteria", page.Html)
        ' The name and address are emptied, so only a patient number containing an apostrophe is
        ' searched, and it finds nothing.
        page.Search("txtPatientName", "", "txtAddress", "", "txtPatientID", "O'" & token)
        Assert.Contains("No patient found in given criteria", page.Html)
    End Sub

    <Fact>
    Public Sub ChartIssue_KeepsOnlyThePatientsOfThatHospital()
        Dim token As String = Db.Token()
        ' A nine-character hospital code taken from the token, so no other test's hospital shares
        ' it.
        Db.Insert("hospital", "mh_code", token.Substring(0, 9), "mhc_desc", "Hospital " & token)
        Db.AddPatient(token)
        Dim theirs As String = Db.AddPatient(token, "ptc_mhcode", token.Substring(0, 9))
        ' Opened from chartissue with that hospital's code, the search must drop the token's
        ' patient that belongs to hospital 01.
        Dim page As PageClient = PageClient.SignedIn("?from=chartissue&HoCode=" & token.Substring(0, 9))
        page.Search("txtPatientName", token)
        Assert.Equal({theirs}, page.PatientNumbers().ToArray())
    End Sub

    <Fact>
    Public Sub HiddenHeight_SetsThePageSize_WhenAboveOne()
        Dim token As String = Db.Token()
        For i As Integer = 1 To 5
            Db.AddPatient(token)
        Next
        Dim page As PageClient = PageClient.SignedIn()
        ' A hidHeight of 3 sets three rows a page, so only three of the five patients show.
        page.Search("txtPatientName", token, "hidHeight", "3")
        Assert.Equal(3, page.PatientNumbers().Count)
        Dim another As PageClient = PageClient.SignedIn()
        ' A value of 1 is not above one, so the default ten rows apply and all five patients show.
        another.Search("txtPatientName", token, "hidHeight", "1")
        Assert.Equal(5, another.PatientNumbers().Count)
    End Sub

    <Fact>
    Public Sub EditColumn_ShowsOnlyWithThePatientEditingRight()
        Dim token As String = Db.Token()
        Db.AddPatient(token)
        Dim editor As String = Db.Token()
        ' The editor holds the right in hospital 01, which SignedIn uses by default.
        Db.Insert("user_menu_rights", "mh_code", "01", "user_code", editor, "module", "OP", "cmenu_uniqueid", "ALLOW_PATIENT_EDITING")
        ' The plain user holds the same right only in hospital 02, which must not count while
        ' signed in to 01.
        Db.Insert("user_menu_rights", "mh_code", "02", "user_code", token, "module", "OP", "cmenu_uniqueid", "ALLOW_PATIENT_EDITING")

        Dim plain As PageClient = PageClient.SignedIn(userCode:=token)
        plain.Search("txtPatientName", token)
        Assert.DoesNotContain("Edit", plain.Headers())
        ' The hidden field passes the right to the page's script as N or Y.
        Assert.Equal("N", plain.Field("hidPatientEditing"))

        Dim allowed As PageClient = PageClient.SignedIn(userCode:=editor)
        allowed.Search("txtPatientName", token)
        Assert.Contains("Edit", allowed.Headers())
        Assert.Equal("Y", allowed.Field("hidPatientEditing"))
    End Sub

    <Fact>
    Public Sub BillingSearch_HidesTheColumnAndExportButtonsAndColumns17To24()
        Dim token As String = Db.Token()
        Db.AddPatient(token)
        ' The query key is written From here; ASP.NET query keys ignore case, so it matches the
        ' from key used by other tests.
        Dim page As PageClient = PageClient.SignedIn("?From=BLsearch")
        ' The column button is hidden before any search as well as after one.
        Assert.DoesNotContain("id=""btnViewColumn""", page.Html)
        page.Search("txtPatientName", token)

        Assert.DoesNotContain("id=""btnViewColumn""", page.Html)
        Assert.DoesNotContain("id=""btnExportExcel""", page.Html)
        ' In the billing context the grid shows exactly these headers, the last of them empty.
        Assert.Equal({"Sl#", "Patient ID", "Name", "Gender", "DOB", "Address", "Phone", "Mobile No", "Email", "Nationality", "Hospital", ""},
                     page.Headers().ToArray())
    End Sub

    <Theory>
    <InlineData("advance", False)>
    <InlineData("chartissue", False)>
    <InlineData("visitregsearch", False)>
    <InlineData("consolsearch", False)>
    <InlineData("registration", True)>
    <InlineData("CARegistration", True)>
    Public Sub CallingContext_FillsFromAndHospital_AndRegistrationDatesWithToday(ByVal from As String, ByVal datesToday As Boolean)
        ' Each context is opened with hospital 07, so the hidden field can only get that value
        ' from the query, not from the session's 01.
        Dim page As PageClient = PageClient.SignedIn("?from=" & from & "&HoCode=07")
        Assert.Equal(from, page.Field("hdnfrom"))
        Assert.Equal("07", page.Field("hdnhocode"))
        ' Only the registration contexts fill both dates with today in dd/MM/yyyy; the others
        ' leave them blank.
        Dim expected As String = If(datesToday, Date.Now.ToString("dd/MM/yyyy"), "")
        Assert.Equal(expected, page.Field("txtRegdate"))
        Assert.Equal(expected, page.Field("txtRegTodate"))
    End Sub

End Class
