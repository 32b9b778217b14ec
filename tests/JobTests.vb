Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>One test a job of the page, driven over HTTP as a browser drives it.</summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so each test's inserted
    ''' rows are deleted before the next test runs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Db.RemoveInserted()
    End Sub

    <Fact>
    Public Sub Open_SendsToSignIn_ThenShowsTheFiveListsFromTheDatabase()
        ' This client never signs in, so it follows the session check's redirect to the sign-in
        ' form.
        Dim anonymous As New PageClient()
        anonymous.Open("/OP/PatientSearch.aspx")
        Assert.Equal("/SignIn.aspx", anonymous.Url.AbsolutePath)
        ' The search form must not render at all for a request without a session.
        Assert.DoesNotContain("txtPatientName", anonymous.Html)

        ' One token serves as the code in all five lookup tables, and a prefix for each table
        ' keeps every option's text distinct.
        Dim code As String = Db.Token()
        Db.Insert("salutation", "sa_code", code, "sa_alias", "Sal" & code)
        Db.Insert("organisation", "or_code", code, "or_name", "Org" & code)
        Db.Insert("region", "rg_code", code, "rgc_desc", "Reg" & code)
        Db.Insert("religion", "rl_code", code, "rl_desc", "Rel" & code)
        Db.Insert("occupation", "oc_code", code, "oc_name", "Occ" & code)
        ' SignedIn posts the sign-in form, whose ReturnUrl brings the client back to the search
        ' page.
        Dim page As PageClient = PageClient.SignedIn()
        Assert.Equal("/OP/PatientSearch.aspx", page.Url.AbsolutePath)
        ' Each entry holds the select's name, the placeholder expected as its first option, and
        ' the prefix of the inserted row's text.
        For Each list In {({"cmbSalutation", "Select a Salutation", "Sal"}), ({"cmbOrganization", "Select an Organisation", "Org"}),
                          ({"cmbRegion", "Select a Region", "Reg"}), ({"cmbReligion", "Select a Religion", "Rel"}),
                          ({"cmbOccupation", "Select an Occupation", "Occ"})}
            Dim options = page.Options(list(0))
            ' The placeholder's value is its own text, which is also what Clear resets the select
            ' to.
            Assert.Equal(list(1), options(0).Value)
            ' Each inserted row appears as an option whose value is its code and whose label is
            ' its name.
            Assert.Contains(PageClient.Pair(code, list(2) & code), options)
        Next
    End Sub

    <Fact>
    Public Sub Search_ByNameFragmentInAnotherCase_ListsExactlyTheMatchingPatientsWithTheirJoins()
        Dim token As String = Db.Token()
        Dim doctor As String = Db.Token()
        Db.Insert("doctor", "do_code", doctor, "doc_name", "Dr " & doctor)
        ' The test relies on salutation code 2 having the alias "Mrs." and hospital 01 the
        ' description "Main Hospital" in the database.
        Dim first As String = Db.AddPatient("Anna " & token & " Smith", "sa_code", "2")
        Dim second As String = Db.AddPatient("Ben " & token, "sa_code", "1")
        ' A patient under a different token, which the search must leave out.
        Db.AddPatient("Carl " & Db.Token())
        ' Only the first patient gets a visit, so the last-visited doctor's name can only come
        ' through the visit and doctor joins.
        Db.Insert("visit", "pt_no", first, "do_code", doctor, "rpc_slno", 1)

        Dim page As PageClient = PageClient.SignedIn()
        ' The fragment is typed in lower case against an upper-case stored name, so the name match
        ' must ignore case.
        page.Search("txtPatientName", token.ToLower())

        ' The numbers are expected in ascending order, which is the grid's order.
        Assert.Equal({first, second}.OrderBy(Function(n) n, StringComparer.Ordinal), page.PatientNumbers())
        Assert.Contains("Mrs. Anna " & token & " Smith", page.Grid)
        Assert.Contains("Dr " & doctor, page.Grid)
        Assert.Contains("Main Hospital", page.Grid)
    End Sub

    <Fact>
    Public Sub Paging_PageTwoShowsTheNextPatients()
        Dim token As String = Db.Token()
        ' Twelve patients share one token and are sorted the way the grid orders them.
        Dim numbers = Enumerable.Range(1, 12).Select(Function(i) Db.AddPatient(token & " " & i)).OrderBy(Function(n) n, StringComparer.Ordinal).ToList()
        Dim page As PageClient = PageClient.SignedIn()
        page.Search("txtPatientName", token)
        ' Without hidHeight the grid shows ten rows a page, so the first page holds the first ten
        ' numbers.
        Assert.Equal(numbers.Take(10), page.PatientNumbers())

        ' Page$2 is the GridView pager's argument for the second page, which holds the remaining
        ' two patients.
        page.PostBack("grdPatients", "__EVENTARGUMENT", "Page$2")

        Assert.Equal(numbers.Skip(10), page.PatientNumbers())
    End Sub

    <Fact>
    Public Sub Clear_EmptiesTheFieldsDatesAndGrid_AndFromRegistrationSetsTheDatesToToday()
        Dim token As String = Db.Token()
        Db.AddPatient(token, "ptc_sex", "F", "sa_code", "1")
        Dim page As PageClient = PageClient.SignedIn()
        ' Sets a text box, the gender and a select, so that Clear has each kind of field to reset.
        page.Search("txtPatientName", token, "txtSearchGender", "F", "cmbSalutation", "1")
        Assert.Single(page.PatientNumbers())

        ' Clear posts the current form, including the view state of the search result.
        page.PostBack("btnClear")

        Assert.Equal("", page.Field("txtPatientName"))
        Assert.Equal("", page.Field("txtSearchGender"))
        ' A select returns to its placeholder option.
        Assert.Equal("Select a Salutation", page.Field("cmbSalutation"))
        Assert.Equal("", page.Field("txtRegdate"))
        Assert.Equal("", page.Field("txtRegTodate"))
        Assert.Empty(page.PatientNumbers())

        ' When opened from registration, the page fills both date fields with today's date.
        Dim registration As PageClient = PageClient.SignedIn("?from=registration&HoCode=01")
        ' Other dates are posted first, so the test sees Clear itself rewrite them to today in
        ' dd/MM/yyyy.
        registration.PostBack("btnClear", "txtRegdate", "01/01/2000", "txtRegTodate", "")
        Dim today As String = Date.Now.ToString("dd/MM/yyyy")
        Assert.Equal(today, registration.Field("txtRegdate"))
        Assert.Equal(today, registration.Field("txtRegTodate"))
    End Sub

    <Fact>
    Public Sub Columns_OkLeavesTheUntickedColumnsOut()
        Dim token As String = Db.Token()
        Db.AddPatient(token)
        Dim page As PageClient = PageClient.SignedIn()
        page.Search("txtPatientName", token)
        Assert.Contains("Hospital", page.Headers())

        ' A removed field acts as an unticked box, because browsers leave unticked boxes out of
        ' the post. So Phone and Hospital are turned off, and Blood Group is ticked on.
        page.PostBack("btnOK", "ptPh", Nothing, "Chkhospital", Nothing, "ptBg", "on")

        Dim headers = page.Headers()
        Assert.DoesNotContain("Phone", headers)
        Assert.DoesNotContain("Hospital", headers)
        ' The other columns keep their default state; "Concent Form" is the header text as the
        ' page spells it.
        Assert.Contains("Concent Form", headers)
        Assert.Contains("Blood Group", headers)
        Assert.Contains("Patient ID", headers)
    End Sub

    <Fact>
    Public Sub Export_EveryDownloadIsAnAttachmentHoldingTheRowsWithoutTheButtonColumns_AndNothingAfter()
        Dim token As String = Db.Token()
        Dim number As String = Db.AddPatient(token)
        Dim page As PageClient = PageClient.SignedIn()
        page.Search("txtPatientName", token)
        ' Each export replaces Html with the download, so the searched page is kept and restored
        ' before every post.
        Dim searched As String = page.Html

        ' Ten downloads in a row, each checked in full, so every one of them must end cleanly, not
        ' just the first.
        For i As Integer = 1 To 10
            page.Html = searched
            page.PostBack("btnExportExcel")

            ' The download must come as an attachment named PatientSearchResult.xls.
            Assert.Equal("attachment", page.Response.Content.Headers.ContentDisposition.DispositionType)
            Assert.Equal("PatientSearchResult.xls", page.Response.Content.Headers.ContentDisposition.FileName)
            Assert.Equal({number}, page.PatientNumbers().ToArray())
            Dim headers = page.Headers()
            Assert.Contains("Patient ID", headers)
            Assert.Contains("Concent Form", headers)
            ' The columns that hold buttons are dropped from the export.
            For Each hidden In {"Edit", "Message", "PatientRecord", "Print"}
                Assert.DoesNotContain(hidden, headers)
            Next
            ' With no form, no view state and a single table, the response must stop after the
            ' grid instead of rendering the rest of the page.
            Assert.DoesNotContain("<form", page.Html)
            Assert.DoesNotContain("__VIEWSTATE", page.Html)
            Assert.Single(Regex.Matches(page.Html, "<table\b"))
        Next
    End Sub

End Class
