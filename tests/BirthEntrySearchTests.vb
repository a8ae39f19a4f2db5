' What the Birth Entry Search page does, over HTTP against the site that run.sh serves, on rows of their own.
Public Class BirthEntrySearchTests
    Private Const Url As String = "http://127.0.0.1:8088/IP/BirthEntrySearch.aspx"
    Private Const Database As String = "Host=127.0.0.1;Database=birthentry;Username=birthentry;Password=birthentry"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own client, and the
    ''' constructor reseeds the table first.
    ''' </summary>
    Private ReadOnly _client As New HttpClient()
    ''' <summary>
    ''' The first day of the current month; each seeded date is an offset from it, so the rows fall
    ''' in the page's default month whenever the tests run.
    ''' </summary>
    Private Shared ReadOnly _month As Date = New Date(Today.Year, Today.Month, 1)

    Public Sub New()
        ' Four rows. H001 has two births in this month, on the 3rd and the 20th, and one in the
        ' middle of last month; H002 has a birth on the 10th of this month. BR_SLNO is left to the
        ' database, and the opening test expects a number there.
        Execute("DELETE FROM BIRTHREGMAST; INSERT INTO BIRTHREGMAST (HO_CODE, BRD_DATE, PT_NO, IP_NO, PTC_PTNAME, BRC_HUSBAND) VALUES " &
                "('H001', @d3, '0000000101', NULL, 'ANNA SMITH', 'JOHN SMITH'), ('H001', @d20, 'AB00000102', 'IP0102', 'MARY ONEIL', '<UNKNOWN>'), " &
                "('H001', @past, '0000000103', NULL, 'RUTH PAST', 'TOM PAST'), ('H002', @d10, '0000000104', NULL, 'OTHER HOSPITAL', 'NONE')",
                New NpgsqlParameter("d3", _month.AddDays(2)), New NpgsqlParameter("d20", _month.AddDays(19)),
                New NpgsqlParameter("past", _month.AddMonths(-1).AddDays(14)), New NpgsqlParameter("d10", _month.AddDays(9)))
    End Sub

    ''' <summary>
    ''' Each call opens its own connection and runs the whole text as one command, so several
    ''' statements separated by semicolons go together.
    ''' </summary>
    Private Shared Sub Execute(ByVal sql As String, ByVal ParamArray parameters As NpgsqlParameter())
        Using con As New NpgsqlConnection(Database)
            con.Open()
            Dim cmd As New NpgsqlCommand(sql, con)
            cmd.Parameters.AddRange(parameters)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Day first, in the invariant culture: the 20th of March comes out as 20/03 followed by the
    ''' four-digit year, the form the page's date boxes hold.
    ''' </summary>
    Private Shared Function Dmy(ByVal value As Date) As String
        Return value.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    ' The Search button's async postback of UpdatePanel1, with the page's own hidden fields.
    Private Function Search(ByVal fromDate As String, ByVal toDate As String, ByVal patientId As String, ByVal patientName As String) As String
        ' A fresh GET supplies hidden fields that match a page the server has just rendered, so
        ' the postback below carries current state.
        Dim page As String = _client.GetStringAsync(Url).Result
        Dim fields As New Dictionary(Of String, String)
        ' Takes only inputs named with two leading underscores, with name, id and value in that
        ' order; HtmlDecode undoes the attribute encoding.
        For Each m As Match In Regex.Matches(page, "name=""(__\w+)"" id=""\w+"" value=""([^""]*)""")
            fields(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        ' The panel and its trigger, together with __ASYNCPOST and the X-MicrosoftAjax header, ask
        ' for a partial update rather than a whole page.
        fields("ScriptManager1") = "UpdatePanel1|btnSearchBirthEntry"
        fields("__EVENTTARGET") = "btnSearchBirthEntry"
        fields("__ASYNCPOST") = "true"
        ' An empty string leaves that criterion blank, and the tests use this to search on one box
        ' at a time.
        fields("txtSearchFromdate") = fromDate
        fields("txtSearchToDate") = toDate
        fields("txtSearchPatientID") = patientId
        fields("txtSearchPatientName") = patientName
        Dim request As New HttpRequestMessage(HttpMethod.Post, Url) With {.Content = New FormUrlEncodedContent(fields)}
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Dim response As HttpResponseMessage = _client.SendAsync(request).Result
        ' A server failure stops here with a status mismatch rather than surfacing later as a
        ' missing-text assertion.
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    <Fact>
    Public Sub OpeningThePageListsThisHospitalsBirthsOfTheCurrentMonth()
        Dim page As String = _client.GetStringAsync(Url).Result
        Assert.Matches("id=""txtSearchFromdate""[^>]*value=""" & Dmy(_month) & """", page)
        ' The end of the default range is the last day of the month: one month on from the 1st,
        ' less a day.
        Assert.Matches("id=""txtSearchToDate""[^>]*value=""" & Dmy(_month.AddMonths(1).AddDays(-1)) & """", page)
        Assert.Contains(">" & Dmy(_month.AddDays(2)) & "</span>", page)
        ' The row with no IP_NO is marked OP; the row with IP0102 is marked IP, and its IP number
        ' follows in a second input.
        Assert.Matches("0000000101\s*<input[^>]*value=""OP""", page)
        Assert.Matches("AB00000102\s*<input[^>]*value=""IP""[^>]*/>\s*<input[^>]*value=""IP0102""", page)
        Assert.Matches("ANNA SMITH\s*</td>\s*<td>\s*JOHN SMITH\s*<input[^>]*hdBrslNo[^>]*value=""\d+""", page)
        ' The husband's name is HTML-encoded, so angle brackets show as text rather than markup.
        Assert.Matches("MARY ONEIL\s*</td>\s*<td>\s*&lt;UNKNOWN&gt;", page)
        ' Neither last month's birth nor the other hospital's appears.
        Assert.DoesNotContain("0000000103", page)
        Assert.DoesNotContain("0000000104", page)
    End Sub

    <Fact>
    Public Sub OpenedFromTheNursingStationThePageHasNoTitleBar()
        ' Without a query string the close button is there, which gives the From=NS checks a
        ' baseline to compare against.
        Assert.Contains("id=""DivRightCloseButton11""", _client.GetStringAsync(Url).Result)
        Dim page As String = _client.GetStringAsync(Url & "?From=NS").Result
        Assert.DoesNotContain("id=""titile""", page)
        Assert.DoesNotContain("id=""DivRightCloseButton11""", page)
        Assert.Matches("id=""dvMain"" style=""[^""]*margin-top:\s*40px", page)
    End Sub

    <Fact>
    Public Sub SearchByDateRangePatientNumberAndName()
        Dim pastMonth As Date = _month.AddMonths(-1)
        ' The range runs from the first to the last day of last month, so only 0000000103 is in
        ' it; the delta also has to re-run SetDatatable.
        Dim result As String = Search(Dmy(pastMonth), Dmy(_month.AddDays(-1)), "", "")
        Assert.Contains("0000000103", result)
        Assert.DoesNotContain("0000000101", result)
        Assert.Contains("SetDatatable();", result)

        ' A leading space and bare digits are padded to ten characters, and the box is written
        ' back with the stored form.
        result = Search("", "", " 101", "")
        Assert.Matches("id=""txtSearchPatientID""[^>]*value=""0000000101""", result)
        Assert.Contains("ANNA SMITH", result)
        Assert.DoesNotContain("MARY ONEIL", result)

        ' Lower-case text from inside the name still finds ANNA SMITH.
        result = Search("", "", "", "nna smi")
        Assert.Contains("ANNA SMITH", result)
        Assert.DoesNotContain("MARY ONEIL", result)

        ' The range covers both months, so only the name pattern with its leading % separates RUTH
        ' PAST from the others.
        result = Search(Dmy(pastMonth), Dmy(_month.AddMonths(1)), "", "%past")
        Assert.Contains("RUTH PAST", result)
        Assert.DoesNotContain("ANNA SMITH", result)
    End Sub

    <Fact>
    Public Sub IncompleteOrReversedDatesWarn()
        Assert.Contains("ShowError('Warning' , 'Please enter To date');", Search(Dmy(_month), "", "", ""))
        Assert.Contains("ShowError('Warning' , 'Please enter From date');", Search("", Dmy(_month), "", ""))
        ' The 6th to the 1st is a reversed range: the warning comes with an empty table whose
        ' header is still drawn.
        Dim result As String = Search(Dmy(_month.AddDays(5)), Dmy(_month), "", "")
        Assert.Contains("ShowError('Warning','From date cannot be greater than to date.');", result)
        Assert.Contains("<th>Birth Date</th>", result)
        Assert.DoesNotContain("0000000101", result)
    End Sub

    <Fact>
    Public Sub AFailedSearchIsLoggedAndThePageStillAnswers()
        ' Four levels up from the test binaries to site/App_Data, the folder SaveTextToFile falls
        ' back to when no log folder is configured.
        Dim log As String = Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "site", "App_Data", "ErrorLog.txt")
        Dim before As Integer = If(File.Exists(log), File.ReadAllLines(log).Length, 0)
        ' With the table renamed the page's query must fail; the Finally block puts the name back
        ' so later tests find the table even when an assertion throws.
        Execute("ALTER TABLE BIRTHREGMAST RENAME TO BIRTHREGMAST_AWAY")
        Try
            Dim response As HttpResponseMessage = _client.GetAsync(Url).Result
            Assert.Equal(HttpStatusCode.OK, response.StatusCode)
            Assert.Contains("id=""txtSearchFromdate""", response.Content.ReadAsStringAsync().Result)
        Finally
            Execute("ALTER TABLE BIRTHREGMAST_AWAY RENAME TO BIRTHREGMAST")
        End Try
        Dim lines As String() = File.ReadAllLines(log)
        Assert.Equal(before + 1, lines.Length)
        ' Exactly one new line is allowed, starting with SaveTextToFile's date and time, and its
        ' message names the table in PostgreSQL's lower case.
        Assert.Matches("^\d\d/\d\d/\d{4} \d\d:\d\d:\d\d SearchBirthEntry\(\) ; Method Name : SearchBirthEntry, Exception Name: .*birthregmast", lines.Last())
    End Sub

    ' The rules that the searches rest on: dates read back past the 12th, letters in a patient number, a quote in a name.
    <Fact>
    Public Sub DatesPatientNumbersAndNamesAreReadAsTyped()
        ' The 20th cannot be read as a month, so this date only shows if day and month are kept in
        ' order.
        Assert.Contains(">" & Dmy(_month.AddDays(19)) & "</span>", _client.GetStringAsync(Url).Result)

        ' Letters stop the zero-padding, so the number is only upper-cased.
        Dim result As String = Search("", "", "ab00000102", "")
        Assert.Matches("id=""txtSearchPatientID""[^>]*value=""AB00000102""", result)
        Assert.Contains("MARY ONEIL", result)

        ' A quote in the search text still lets the query run, and it finds MARY ONEIL alone.
        result = Search("", "", "", "%o'neil")
        Assert.Contains("MARY ONEIL", result)
        Assert.DoesNotContain("ANNA SMITH", result)
    End Sub

    ' In headless Chromium: date pickers, a sortable paged table set up again after the async Search, warnings, Clear and the close image.
    <Fact>
    Public Sub InTheBrowserThePageWorks()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run",
                             "--disable-background-networking", "--disable-component-update", "--disable-sync")
        Using driver As New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
            ' Records script errors from the first script of each document onward; the last
            ' assertion expects none.
            driver.ExecuteCdpCommand("Page.addScriptToEvaluateOnNewDocument", New Dictionary(Of String, Object) From {
                {"source", "window.scriptErrors = []; window.addEventListener('error', function (e) { scriptErrors.push(e.message); });"}})
            driver.Navigate().GoToUrl(Url)
            Dim wait As New WebDriverWait(driver, TimeSpan.FromSeconds(10))
            Dim js As IJavaScriptExecutor = driver

            ' Each box opens the jQuery UI datepicker; Escape closes it so it doesn't cover the
            ' next click.
            For Each box As String In {"txtSearchFromdate", "txtSearchToDate"}
                driver.FindElement(By.Id(box)).Click()
                Assert.True(driver.FindElement(By.Id("ui-datepicker-div")).Displayed)
                driver.FindElement(By.Id(box)).SendKeys(Keys.Escape)
            Next

            Dim birthDate As IWebElement = driver.FindElement(By.CssSelector("#tblBirthSearch th"))
            birthDate.Click()
            birthDate.Click()
            ' After two clicks on Birth Date the 20th's birth heads the table, which shows the
            ' column sorts by date.
            Assert.Contains("MARY ONEIL", driver.FindElement(By.CssSelector("#tblBirthSearch tbody tr")).Text)
            Assert.True(driver.FindElement(By.Id("tblBirthSearch_paginate")).Displayed)

            ' The window flag survives only if the page is not reloaded, and the table property
            ' goes away only when the partial update replaces the table.
            js.ExecuteScript("window.notReloaded = true; document.getElementById('tblBirthSearch').searched = true;")
            driver.FindElement(By.Id("txtSearchPatientName")).SendKeys("%smith")
            driver.FindElement(By.Id("btnSearchBirthEntry")).Click()
            wait.Until(Function(d) CBool(js.ExecuteScript("return !document.getElementById('tblBirthSearch').searched;")))
            Assert.Equal("ANNA SMITH", driver.FindElement(By.CssSelector("#tblBirthSearch tbody td:nth-child(3)")).Text)
            ' After the partial update the table must again be a DataTable and the date box must
            ' again carry its datepicker.
            Assert.True(CBool(js.ExecuteScript("return window.notReloaded && $('#tblBirthSearch').hasClass('dataTable') && $('#txtSearchToDate').hasClass('hasDatepicker');")))

            ' The values are set through jQuery so the datepicker is bypassed; the reversed range
            ' should raise a jQuery UI dialog, whose button then closes it.
            js.ExecuteScript("$('#txtSearchFromdate').val('" & Dmy(_month.AddDays(5)) & "'); $('#txtSearchToDate').val('" & Dmy(_month) & "');")
            driver.FindElement(By.Id("btnSearchBirthEntry")).Click()
            Dim dialog As IWebElement = wait.Until(Function(d) d.FindElement(By.CssSelector(".ui-dialog")))
            Assert.Contains("From date cannot be greater than to date.", dialog.Text)
            dialog.FindElement(By.TagName("button")).Click()

            driver.FindElement(By.Id("txtSearchPatientID")).SendKeys("101")
            driver.FindElement(By.Id("btnClearSearch")).Click()
            ' Clear must empty all four boxes, so the count of boxes still holding text must be
            ' zero; the script returns a long.
            Assert.Equal(0L, js.ExecuteScript("return $('#txtSearchFromdate, #txtSearchToDate, #txtSearchPatientID, #txtSearchPatientName').filter(function () { return this.value !== ''; }).length;"))

            ' Replaces window.close so clicking the image is recorded instead of closing the
            ' browser window.
            js.ExecuteScript("window.close = function () { window.closedByImage = true; };")
            driver.FindElement(By.Id("btnDialogClose")).Click()
            Assert.Equal(True, js.ExecuteScript("return window.closedByImage;"))
            Assert.Equal(0L, js.ExecuteScript("return window.scriptErrors.length;"))
        End Using
    End Sub
End Class
