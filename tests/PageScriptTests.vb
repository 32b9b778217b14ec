Imports System.Diagnostics
Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>The page's own script, with every value the page writes into it, is valid JavaScript (node --check).</summary>
Public Class PageScriptTests

    <Fact>
    Public Sub PageScript_WithTheCallersValuesWrittenIn_IsValidJavaScript()
        ' The query values include an apostrophe and a double quote, so the page must escape each
        ' value it writes into a script string.
        Dim page As PageClient = PageClient.SignedIn("?from=registration&HoCode=01&Module=O'P&NewRegFrom=BL&ManualRefDr=D""1&CallFrom=MRD")
        ' Collects the bodies of the inline scripts; the page's own script is the one that defines
        ' SelectPatient.
        Dim scripts = Regex.Matches(page.Html, "<script type=""text/javascript"">(.*?)</script>", RegexOptions.Singleline).
            Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
        Assert.Contains(scripts, Function(s) s.Contains("function SelectPatient"))
        For Each script As String In scripts
            Dim file As String = Path.GetTempFileName() & ".js"
            IO.File.WriteAllText(file, script)
            ' node --check parses the file without running it and exits non-zero on a syntax
            ' error. Its error text becomes the failure message. This requires node on the PATH.
            Dim node As Process = Process.Start(New ProcessStartInfo("node", "--check " & file) With {.UseShellExecute = False, .RedirectStandardError = True})
            Dim errors As String = node.StandardError.ReadToEnd()
            node.WaitForExit()
            IO.File.Delete(file)
            Assert.True(node.ExitCode = 0, errors)
        Next
    End Sub

End Class
