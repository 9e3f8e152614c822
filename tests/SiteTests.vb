' Tests of the started site (start.sh) over http://127.0.0.1:8080, with the records of seed.sql
Public Class SiteTests

    Private Const Site As String = "http://127.0.0.1:8080/"
    ''' <summary>
    ''' A single client serves all tests, and each call blocks on Result instead of being awaited.
    ''' </summary>
    Private Shared ReadOnly Http As New HttpClient()

    Private Shared Function SpanText(ByVal html As String, ByVal id As String) As String
        Return Regex.Match(html, "id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value
    End Function

    Private Shared Function OpnKeys(ByVal json As String) As Integer()
        ' Expects the shape JsonConvert gives a DataSet, an object keyed by table name, and
        ' returns each row's OPNKEY in answer order.
        Return JObject.Parse(json)("Table").Select(Function(row) CInt(row("OPNKEY"))).ToArray()
    End Function

    <Fact>
    Public Sub PageShowsTheDoctorAndHospitalOfTheDocode()
        Dim html As String = Http.GetStringAsync(Site & "EMR/InfertilitySummary.aspx?pt_no=T1&docode=TD1").Result
        Assert.Equal("Dr. Test Doctor", SpanText(html, "spnDoctor"))
        Assert.Equal("Test Clinic", SpanText(html, "SpnHospital"))
    End Sub

    <Fact>
    Public Sub PageOpensWithAnEmptyTopBarForAnUnknownDocode()
        Dim html As String = Http.GetStringAsync(Site & "EMR/InfertilitySummary.aspx?pt_no=T1&docode=NOSUCH").Result
        Assert.Contains("id=""spnDoctor""", html)
        Assert.Equal("", SpanText(html, "spnDoctor"))
        Assert.Equal("", SpanText(html, "SpnHospital"))
    End Sub

    <Fact>
    Public Sub InfertilityAnswersThePatientsRecordsOrTheOneOfOpnkey()
        ' opnkey=0 turns off the OPNKEY filter, so all of T1's records come back newest first.
        Assert.Equal({9002, 9001}, OpnKeys(Http.GetStringAsync(Site & "AjaxRequest.aspx?ReqType=EMR-Infertility&Pt_No=T1&opnkey=0&DoCode=TD1&EntryFrom=DB").Result))
        ' the page's urls repeat keys, which ASP.NET joins: the first value counts
        Dim json As String = Http.GetStringAsync(Site & "AjaxRequest.aspx?ReqType=EMR-Infertility&Pt_No=T1&opnkey=9001&DoCode=TD1&VisitNo=1&pt_no=T1&opnkey=9001&EntryFrom=EMR").Result
        ' The full text fixes the serialized shape: numbers unquoted, VISITDATE formatted
        ' day/month/year by DATE_FORMAT, and the table named "Table".
        Assert.Equal("{""Table"":[{""OPNKEY"":9001,""DOCODE"":""TD1"",""VISITNO"":1,""VISITDATE"":""02/11/2026"",""SUMMARY"":""First visit: tubal patency normal.""}]}", json)
        ' An unknown patient gives an empty Table array, not an empty answer.
        Assert.Equal("{""Table"":[]}", Http.GetStringAsync(Site & "AjaxRequest.aspx?ReqType=EMR-Infertility&Pt_No=NOSUCH&opnkey=0").Result)
    End Sub

    <Fact>
    Public Sub NextRecordIsAnsweredAsAJsonString()
        Dim answer = Function(opnKey As String) Http.PostAsync(Site & "AjaxRequest.aspx?ReqType=EMR-PATIENTSUMNEXTRC&pt_no=T1&OpnKey=" & opnKey, Nothing).Result.Content.ReadAsStringAsync().Result
        ' The answer is a JSON string that holds JSON, so it is parsed once to a string and then
        ' as the record set. "0  " is trimmed to 0, so the lowest key above 0, 9001, comes back.
        Assert.Equal({9001}, OpnKeys(JToken.Parse(answer("0%20%20")).Value(Of String)()))
        ' No record follows 9002, so LIMIT 1 yields an empty table.
        Assert.Empty(OpnKeys(JToken.Parse(answer("9002")).Value(Of String)()))
    End Sub

    <Fact>
    Public Sub PostedRequestUrlIsAnsweredAsD()
        ' With no ReqType in the query, the posted url's part after "?" is used as the query, and
        ' the d property carries the record set as a string.
        Dim answer = Function(opnKey As Integer) JObject.Parse(Http.PostAsync(Site & "AjaxRequest.aspx", New StringContent("../AjaxRequest.aspx?ReqType=GYNEPATHISTORY&opnkey=" & opnKey & "&Pt_No=T1&VisitNo=2&DoCode=TD1&EntryFrom=&pt_no=T1&VisitNo=2&DoCode=TD1")).Result.Content.ReadAsStringAsync().Result)("d").Value(Of String)()
        ' GYNEPATHISTORY keeps keys below opnkey, so 9002 leaves only 9001, while 0 keeps both.
        Assert.Equal({9001}, OpnKeys(answer(9002)))
        Assert.Equal({9002, 9001}, OpnKeys(answer(0)))
    End Sub

    ' Opens the page in headless Chromium and waits for its requests; it fails on a script error
    Private Shared Function OpenPage(ByVal query As String) As ChromeDriver
        Dim options As New ChromeOptions() With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking", "--disable-component-update", "--disable-sync", "--user-data-dir=" & Directory.CreateTempSubdirectory().FullName)
        ' Browser logs at every level are needed for the "Uncaught" check after loading.
        options.SetLoggingPreference(LogType.Browser, LogLevel.All)
        Dim driver As New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin"), options)
        driver.Navigate().GoToUrl(Site & "EMR/InfertilitySummary.aspx" & query)
        ' Waits until jQuery has no active ajax requests, giving up after 30 seconds.
        Call New Support.UI.WebDriverWait(driver, TimeSpan.FromSeconds(30)).Until(Function(d) CLng(driver.ExecuteScript("return jQuery.active")) = 0)
        Assert.DoesNotContain(driver.Manage().Logs.GetLog(LogType.Browser), Function(entry) entry.Message.Contains("Uncaught"))
        Return driver
    End Function

    <Fact>
    Public Sub PageShowsTheSummaryAndTheOldOneOnClick()
        Using driver = OpenPage("?pt_no=T1&docode=TD1&visitno=2&visitdate=01/12/2026&OPNKey=9002")
            ' The dashboard text is the visit date, " : ", then the summary of record 9002.
            Assert.Equal("01/12/2026 : Second visit: follicle 18 mm.", driver.FindElement(By.Id("divDashboard")).Text)
            Assert.Equal(DateTime.Now.ToString("dd/MM/yyyy"), driver.FindElement(By.Id("spnDate")).Text)
            Assert.Equal("TD1", driver.FindElement(By.Id("hidDoCode")).GetAttribute("value"))
            ' Clicking the image loads the older record, 9001.
            driver.FindElement(By.CssSelector("#btNext img")).Click()
            Assert.Equal("02/11/2026 : First visit: tubal patency normal.", driver.FindElement(By.Id("divDashboard")).Text)
        End Using
    End Sub

    <Fact>
    Public Sub PageOfAPatientWithNoRecordsStaysEmpty()
        Using driver = OpenPage("?pt_no=NOSUCH&docode=TD1")
            ' With no records, neither the dashboard nor the date gets filled.
            Assert.Equal("", driver.FindElement(By.Id("divDashboard")).Text)
            Assert.Equal("", driver.FindElement(By.Id("spnDate")).Text)
        End Using
    End Sub

End Class
