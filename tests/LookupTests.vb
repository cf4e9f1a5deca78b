Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI
Imports Xunit

''' <summary>Runs against the site that site.sh starts, at SITE_URL.</summary>
Public Class LookupTests
    ''' <summary>
    ''' Every test targets this page; SITE_URL overrides the local default host.
    ''' </summary>
    Private Shared ReadOnly Page As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080") & "/TV/TVRegMasters.aspx"
    ''' <summary>
    ''' Assert.Contains compares this text exactly, so its spacing must match the page's rendered
    ''' script.
    ''' </summary>
    Private Const StartsSearch As String = "$(document).ready(function() {   triggerClick();});"

    ''' <summary>
    ''' Reads the value attribute of the tag whose id comes before it, e.g. id="ID" type="hidden"
    ''' value="txtReg" yields txtReg; a failed match gives an empty string.
    ''' </summary>
    Private Shared Function Field(ByVal html As String, ByVal id As String) As String
        Return Regex.Match(html, "id=""" & id & """[^>]*value=""([^""]*)""").Groups(1).Value
    End Function

    <Fact>
    Public Sub OpenedWithParametersRendersThemAndStartsTheSearch()
        ' DVal should fill both DefaultVal and the search box, and hdnMHCode comes from the
        ' session HoCode set in Session_Start, which this test expects to be H1.
        Dim html As String = New WebClient().DownloadString(Page & "?ID=txtReg&DVal=ra&RefHos=R1")
        Assert.Equal("txtReg", Field(html, "ID"))
        Assert.Equal("ra", Field(html, "DefaultVal"))
        Assert.Equal("H1", Field(html, "hdnMHCode"))
        Assert.Equal("R1", Field(html, "hdnRefHospital"))
        Assert.Equal("ra", Field(html, "txtSearchItem"))
        Assert.Contains(StartsSearch, html)
    End Sub

    <Fact>
    Public Sub OpenedWithoutDValStillFillsTheRestAndStartsTheSearch()
        ' Without DVal, DefaultVal is empty but the search is still started.
        Dim html As String = New WebClient().DownloadString(Page & "?ID=txtReg&RefHos=R1")
        Assert.Equal("", Field(html, "DefaultVal"))
        Assert.Equal("H1", Field(html, "hdnMHCode"))
        Assert.Equal("R1", Field(html, "hdnRefHospital"))
        Assert.Contains(StartsSearch, html)
    End Sub

    ''' <summary>
    ''' Each row checks scope or matching: empty text lists the whole H1/R1 scope, and changing only
    ''' MHCode or RefHospital changes the result set.
    ''' </summary>
    <Theory>
    <InlineData("ra", "H1", "R1", "REG1001,REG1002")>
    <InlineData("1002", "H1", "R1", "REG1002")>
    <InlineData("RAVI", "H1", "R1", "REG1001")>
    <InlineData("", "H1", "R1", "REG1001,REG1002,REG1003")>
    <InlineData("ra", "H2", "R1", "REG2001")>
    <InlineData("ra", "H1", "R2", "REG1004")>
    Public Sub GetRegMastersKeepsTheScopeAndMatchesNumberOrName(ByVal text As String, ByVal hoCode As String, ByVal refHospital As String, ByVal expected As String)
        Dim client As New WebClient()
        client.Headers(HttpRequestHeader.ContentType) = "application/json; charset=utf-8"
        Dim request As New Dictionary(Of String, String) From {{"SearchText", text}, {"MHCode", hoCode}, {"RefHospital", refHospital}}
        Dim serializer As New JavaScriptSerializer()
        Dim result = serializer.DeserializeObject(client.UploadString(Page & "/GetRegMasters", serializer.Serialize(request)))
        ' RegNo values are joined in reply order, so the expected strings also fix the row order.
        Assert.Equal(expected, String.Join(",", DirectCast(result("d"), Object()).Select(Function(row) row("RegNo"))))
    End Sub

    Private Shared Function StartBrowser() As ChromeDriver
        Dim options As New ChromeOptions() With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run",
                             "--disable-background-networking", "--disable-component-update", "--disable-sync")
        ' Uses the Chromium binary and chromedriver installed under /usr/bin.
        Return New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
    End Function

    Private Shared Function ListedRows(ByVal browser As IWebDriver, ByVal count As Integer) As String()
        ' Polling continues while the lambda returns Nothing; after 15 seconds the wait throws.
        Dim rows = New WebDriverWait(browser, TimeSpan.FromSeconds(15)).Until(
            Function(d)
                Dim found = d.FindElements(By.CssSelector("#tblRegMasters tbody tr"))
                Dim searching = DirectCast(d, IJavaScriptExecutor).ExecuteScript("return jQuery.active;")
                ' Requiring jQuery.active to be zero makes sure no search request is still in
                ' flight, so stale rows are not read.
                Return If(found.Count = count AndAlso searching = 0, found, Nothing)
            End Function)
        ' The first cell of each row holds the RegNo.
        Return rows.Select(Function(r) r.FindElement(By.TagName("td")).Text).ToArray()
    End Function

    <Fact>
    Public Sub ListsTheDefaultSearchThenSearchesWhileTypingAndPicksARow()
        Using browser = StartBrowser()
            browser.Navigate().GoToUrl(Page & "?ID=txtReg&DVal=ra&RefHos=R1")
            ' DVal=ra starts a search at load, so rows appear before any typing.
            Assert.Equal({"REG1001", "REG1002"}, ListedRows(browser, 2))
            Dim search = browser.FindElement(By.Id("txtSearchItem"))
            search.Clear()
            search.SendKeys("meena")
            Assert.Equal({"REG1003"}, ListedRows(browser, 1))
            ' Clicking a row should copy its RegNo into the SelVal field.
            browser.FindElement(By.CssSelector("#tblRegMasters tbody tr")).Click()
            Assert.Equal("REG1003", browser.FindElement(By.Id("SelVal")).GetAttribute("value"))
        End Using
    End Sub

    <Fact>
    Public Sub PickFillsTheOpenersFieldAndCloses()
        Using browser = StartBrowser()
            ' Loads the page without parameters only to get a same-origin window that can act as
            ' opener.
            browser.Navigate().GoToUrl(Page)
            Dim opener = browser.CurrentWindowHandle
            ' Adds the txtReg target field, then opens the lookup as a popup; the relative URL
            ' resolves under /TV/.
            DirectCast(browser, IJavaScriptExecutor).ExecuteScript(
                "document.body.innerHTML += '<input id=""txtReg"">'; window.open('TVRegMasters.aspx?ID=txtReg&DVal=ra&RefHos=R1');")
            browser.SwitchTo().Window(browser.WindowHandles.First(Function(h) h <> opener))
            ListedRows(browser, 2)
            ' Index 1 is the second row, REG1002.
            browser.FindElements(By.CssSelector("#tblRegMasters tbody tr"))(1).Click()
            ' Picking a row closes the popup, so the wait ends when one window is left.
            Call New WebDriverWait(browser, TimeSpan.FromSeconds(10)).Until(Function(d) d.WindowHandles.Count = 1)
            browser.SwitchTo().Window(opener)
            Assert.Equal("REG1002", browser.FindElement(By.Id("txtReg")).GetAttribute("value"))
        End Using
    End Sub
End Class
