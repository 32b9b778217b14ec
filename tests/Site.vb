Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Xml.Linq
Imports Npgsql
Imports Xunit

' The tests share one list of the rows they put in, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Where the running site and its database are: PATIENTSEARCH_URL, else this machine's port 8080;
''' PATIENTSEARCH_DB, else the site's own connection string in src/Web.config.</summary>
Public Module Settings

    Public ReadOnly Property SiteUrl As String
        Get
            Return If(Environment.GetEnvironmentVariable("PATIENTSEARCH_URL"), "http://127.0.0.1:8080")
        End Get
    End Property

    Public ReadOnly Property ConnectionString As String
        Get
            Dim fromEnvironment As String = Environment.GetEnvironmentVariable("PATIENTSEARCH_DB")
            If fromEnvironment IsNot Nothing Then Return fromEnvironment
            Dim folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            Do Until File.Exists(Path.Combine(folder.FullName, "src", "Web.config"))
                folder = folder.Parent
            Loop
            Dim config As XDocument = XDocument.Load(Path.Combine(folder.FullName, "src", "Web.config"))
            Return config.Descendants("connectionStrings").Elements("add").
                First(Function(e) e.Attribute("name").Value = "Database").Attribute("connectionString").Value
        End Get
    End Property

End Module

''' <summary>The test data, put in through the site's database; every test names its own rows with a fresh token,
''' and its class removes them afterwards (RemoveInserted).</summary>
Public Module Db

    Private ReadOnly random As New Random()
    Private ReadOnly inserted As New Stack(Of KeyValuePair(Of String, Object()))

    ''' <summary>A fresh upper-case token for the names and codes of one test's rows.</summary>
    Public Function Token() As String
        Return "T" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    End Function

    ''' <summary>A fresh patient number of 10 characters.</summary>
    Public Function PatientNo() As String
        Return Token().Substring(0, 9) & random.Next(10).ToString()
    End Function

    ''' <summary>Inserts a row; columnsAndValues alternate: column, value, column, value, ...</summary>
    Public Sub Insert(ByVal table As String, ByVal ParamArray columnsAndValues() As Object)
        Dim columns As New List(Of String)
        Using conn As New NpgsqlConnection(Settings.ConnectionString), cmd As New NpgsqlCommand()
            For i As Integer = 0 To columnsAndValues.Length - 1 Step 2
                columns.Add(CStr(columnsAndValues(i)))
                cmd.Parameters.AddWithValue("p" & i, columnsAndValues(i + 1))
            Next
            cmd.CommandText = "INSERT INTO " & table & " (" & String.Join(", ", columns) & ") VALUES (" &
                String.Join(", ", columns.Select(Function(c, i) "@p" & (i * 2))) & ")"
            cmd.Connection = conn
            conn.Open()
            cmd.ExecuteNonQuery()
        End Using
        inserted.Push(New KeyValuePair(Of String, Object())(table, columnsAndValues))
    End Sub

    ''' <summary>Deletes the rows that Insert put in, newest first.</summary>
    Public Sub RemoveInserted()
        Using conn As New NpgsqlConnection(Settings.ConnectionString)
            conn.Open()
            Do While inserted.Count > 0
                Dim row As KeyValuePair(Of String, Object()) = inserted.Pop()
                Using cmd As New NpgsqlCommand("", conn)
                    Dim conditions As New List(Of String)
                    For i As Integer = 0 To row.Value.Length - 1 Step 2
                        conditions.Add(CStr(row.Value(i)) & " = @p" & i)
                        cmd.Parameters.AddWithValue("p" & i, row.Value(i + 1))
                    Next
                    cmd.CommandText = "DELETE FROM " & row.Key & " WHERE " & String.Join(" AND ", conditions)
                    cmd.ExecuteNonQuery()
                End Using
            Loop
        End Using
    End Sub

    ''' <summary>Inserts a patient with the given name and further columns, of hospital 01 unless they name another; returns its number.</summary>
    Public Function AddPatient(ByVal name As String, ByVal ParamArray columnsAndValues() As Object) As String
        Dim number As String = PatientNo()
        Dim hospital As Object() = If(columnsAndValues.Contains("ptc_mhcode"), {}, New Object() {"ptc_mhcode", "01"})
        Insert("patient", New Object() {"pt_no", number, "ptc_ptname", name}.Concat(hospital).Concat(columnsAndValues).ToArray())
        Return number
    End Function

End Module

''' <summary>A browser's part, over HTTP: it keeps the session cookie, signs in through the stand-in,
''' and posts the page's form back with its view state, as the page's buttons and pager do.</summary>
Public Class PageClient

    Private ReadOnly http As HttpClient

    Public Property Html As String
    Public Property Url As Uri
    Public Property Response As HttpResponseMessage

    Public Sub New()
        Dim handler As New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = True}
        http = New HttpClient(handler) With {.BaseAddress = New Uri(Settings.SiteUrl)}
    End Sub

    ''' <summary>Opens the page with the query, signs in at the sign-in form it is sent to, and lands on the page.</summary>
    Public Shared Function SignedIn(Optional ByVal query As String = "", Optional ByVal userCode As String = "frontdesk",
                                    Optional ByVal hoCode As String = "01") As PageClient
        Dim client As New PageClient()
        client.Open("/OP/PatientSearch.aspx" & query)
        client.Send(HttpMethod.Post, client.Url.PathAndQuery,
                    {Pair("UserCode", userCode), Pair("UserName", "User " & userCode), Pair("HoCode", hoCode)})
        Return client
    End Function

    Public Sub Open(ByVal path As String)
        Send(HttpMethod.Get, path, Nothing)
    End Sub

    ''' <summary>Presses the Search button with the form as it stands, changed by name/value pairs (Nothing removes a field).</summary>
    Public Sub Search(ByVal ParamArray changes() As String)
        PostBack(Nothing, changes.Concat({"btnPatientSearch", "Search [Alt+R]"}).ToArray())
    End Sub

    ''' <summary>Posts the form back as __doPostBack(target, argument) does, with the form changed by name/value pairs.</summary>
    Public Sub PostBack(ByVal target As String, ByVal ParamArray changes() As String)
        Dim fields As Dictionary(Of String, String) = FormFields()
        fields("__EVENTTARGET") = If(target, "")
        For i As Integer = 0 To changes.Length - 1 Step 2
            If changes(i + 1) Is Nothing Then fields.Remove(changes(i)) Else fields(changes(i)) = changes(i + 1)
        Next
        Dim action As String = HttpUtility.HtmlDecode(Regex.Match(Html, "<form [^>]*action=""([^""]*)""").Groups(1).Value)
        Send(HttpMethod.Post, New Uri(Url, action).PathAndQuery, fields.ToArray())
    End Sub

    ''' <summary>The values the form would post: its text and hidden inputs, ticked tick boxes and chosen options.</summary>
    Public Function FormFields() As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim name As String = Attribute(input.Value, "name")
            Dim type As String = If(Attribute(input.Value, "type"), "text")
            If name Is Nothing OrElse {"submit", "image", "button"}.Contains(type) Then Continue For
            If type = "checkbox" Then
                If Attribute(input.Value, "checked") IsNot Nothing Then fields(name) = "on"
            Else
                fields(name) = If(Attribute(input.Value, "value"), "")
            End If
        Next
        For Each selectBox As Match In Regex.Matches(Html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim options = Regex.Matches(selectBox.Groups(2).Value, "<option\b[^>]*>").Cast(Of Match)().Select(Function(o) o.Value).ToList()
            Dim chosen As String = If(options.FirstOrDefault(Function(o) o.Contains("selected=")), options.FirstOrDefault())
            fields(Attribute(selectBox.Groups(1).Value, "name")) = If(chosen Is Nothing, "", Attribute(chosen, "value"))
        Next
        Return fields
    End Function

    ''' <summary>The options of a select box, as value/text pairs.</summary>
    Public Function Options(ByVal selectName As String) As List(Of KeyValuePair(Of String, String))
        Dim body As String = Regex.Match(Html, "<select\b[^>]*name=""" & selectName & """[^>]*>(.*?)</select>", RegexOptions.Singleline).Groups(1).Value
        Return Regex.Matches(body, "<option\b([^>]*)>(.*?)</option>", RegexOptions.Singleline).Cast(Of Match)().
            Select(Function(o) Pair(Attribute(o.Groups(1).Value, "value"), HttpUtility.HtmlDecode(o.Groups(2).Value.Trim()))).ToList()
    End Function

    ''' <summary>The value of an input field by its name.</summary>
    Public Function Field(ByVal name As String) As String
        Dim value As String = Nothing
        Return If(FormFields().TryGetValue(name, value), value, Nothing)
    End Function

    ''' <summary>The result grid's HTML, or "" when the page shows none.</summary>
    Public ReadOnly Property Grid As String
        Get
            Return Regex.Match(Html, "<table[^>]*id=""grdPatients"".*?</table>", RegexOptions.Singleline).Value
        End Get
    End Property

    ''' <summary>The result grid's column headers.</summary>
    Public Function Headers() As List(Of String)
        Return Regex.Matches(Grid, "<th\b[^>]*>(.*?)</th>", RegexOptions.Singleline).Cast(Of Match)().
            Select(Function(m) HttpUtility.HtmlDecode(m.Groups(1).Value).Trim()).ToList()
    End Function

    ''' <summary>The patient numbers of the grid's rows, in order.</summary>
    Public Function PatientNumbers() As List(Of String)
        Return Regex.Matches(Grid, "data-ptno='([^']*)'").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    Private Sub Send(ByVal method As HttpMethod, ByVal path As String, ByVal form As IEnumerable(Of KeyValuePair(Of String, String)))
        Dim request As New HttpRequestMessage(method, path)
        If form IsNot Nothing Then request.Content = New FormUrlEncodedContent(form)
        Response = http.SendAsync(request).Result
        Url = Response.RequestMessage.RequestUri
        Html = Response.Content.ReadAsStringAsync().Result
    End Sub

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(m.Success, HttpUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    Public Shared Function Pair(ByVal key As String, ByVal value As String) As KeyValuePair(Of String, String)
        Return New KeyValuePair(Of String, String)(key, value)
    End Function

End Class
