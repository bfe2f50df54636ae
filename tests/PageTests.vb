' Requests the treatment-history page from the running site (test.sh starts it) as a browser does.
' SITE_URL names the site; psql reaches its database through the PG* variables that test.sh sets.
Public Class PageTests
    ''' <summary>
    ''' Every test shares one client instead of creating a connection per request.
    ''' </summary>
    Private Shared ReadOnly Client As New HttpClient()

    ''' <summary>
    ''' The patient ID is appended to the query string unescaped, so callers escape it themselves;
    ''' the call blocks on .Result.
    ''' </summary>
    Private Shared Function GetPage(ByVal patientId As String, Optional ByRef status As Integer = 0) As String
        Dim site As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
        Dim response As HttpResponseMessage = Client.GetAsync(site & "/EMR/TreatmentHistory.aspx?PatientID=" & patientId).Result
        ' The HttpStatusCode enum is stored as its number, e.g. 200 or 500.
        status = response.StatusCode
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ' Runs a psql script with the patients' IDs as the psql variables pid and other.
    Private Shared Sub Psql(ByVal script As String, ByVal patientId As String, ByVal otherId As String)
        ' The script reads these as :'pid' and :'other', which psql quotes as literals;
        ' ON_ERROR_STOP makes any failed statement end psql with a nonzero exit, which the assert
        ' below catches.
        Dim info As New ProcessStartInfo("psql", "-q -v ON_ERROR_STOP=1 -v pid=" & patientId & " -v other=" & otherId)
        info.RedirectStandardInput = True
        Using process As Process = Process.Start(info)
            process.StandardInput.Write(script)
            ' Closing stdin marks the end of the script, so psql can finish and WaitForExit
            ' returns.
            process.StandardInput.Close()
            process.WaitForExit()
            Assert.Equal(0, process.ExitCode)
        End Using
    End Sub

    ' The cells of the table row whose opening tag matches rowStart, as text with tags removed.
    Private Shared Function Cells(ByVal page As String, ByVal rowStart As String) As String()
        ' The lazy match stops at the first </tr> after rowStart; if no row matches, the group is
        ' empty and no cells come back.
        Dim row As String = Regex.Match(page, rowStart & "(.*?)</tr>", RegexOptions.Singleline).Groups(1).Value
        ' Nested tags such as labels are stripped, but entities stay encoded, so expected values
        ' are written as "&amp;".
        Return Regex.Matches(row, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline).Select(Function(m) Regex.Replace(m.Groups(1).Value, "<[^>]*>", "").Trim()).ToArray()
    End Function

    <Fact>
    Public Sub MarkupInQueryStringIsRefused()
        Dim status As Integer
        ' The escaped markup reaches the server decoded, and ASP.NET request validation rejects it
        ' with a 500.
        Dim page As String = GetPage(Uri.EscapeDataString("<b>x</b>"), status)
        Assert.Equal(500, status)
        Assert.Contains("System.Web.HttpRequestValidationException", page)
    End Sub

    <Fact>
    Public Sub EmptyPatientIdRendersEmptySections()
        Dim status As Integer
        Dim page As String = GetPage("", status)
        Assert.Equal(200, status)
        ' With an empty ID the title and the three entry divs stay empty, and no vitals rows
        ' render, yet all three vitals tables still close.
        Assert.Contains("<span id=""spTitle""></span>", page)
        Assert.Matches("<div id=""divTreatmentHistory""[^>]*></div>", page)
        Assert.Matches("<div id=""divTreatmentHistoryRadiology""[^>]*></div>", page)
        Assert.Matches("<div id=""divTreatmentHistoryLab""[^>]*></div>", page)
        Assert.DoesNotContain("trvital", page)
        Assert.Equal(3, Regex.Matches(page, "</tbody>\s*</table>").Count)
    End Sub

    <Fact>
    Public Sub PatientPageShowsEverySection()
        ' A fresh ID keeps runs apart, and the other patient has identical timestamps, so any
        ' missed patient filter would show.
        Dim patientId As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Dim otherId As String = patientId & "X"
        ' The zeros test blank rendering: the cells expected below show a 0 pulse or SpO2 as an
        ' empty cell.
        Psql("INSERT INTO patient VALUES (:'pid', 'Jane Doe'), (:'other', 'Other Patient');
INSERT INTO treatment VALUES (:'pid', '2026-03-05 14:30', 'Flu <b>', 'Rest & fluids', 'DR SMITH'),
    (:'other', '2026-03-05 14:30', 'Other diagnosis', 'Other treatment', NULL);
INSERT INTO vitals (patient_id, ent_date, temperature, pulse, sbp, dbp, spo2, username) VALUES
    (:'pid', '2026-03-05 14:30', 98.6, 0, 120, 80, 97, 'ADMIN USER'),
    (:'pid', '2026-03-04 09:00', 99.1, 72, 120, 0, 0, NULL),
    (:'pid', '2026-03-03 09:00', 97.2, 70, 0, 80, 0, 'ADMIN USER'),
    (:'other', '2026-03-05 14:30', 101.7, 0, 0, 0, 0, NULL);
INSERT INTO radiology VALUES (:'pid', '2026-03-02 10:00', 'Chest X-ray', 'No acute findings', 'RAD DOC');
INSERT INTO lab VALUES (:'pid', '2026-03-01 08:15', 'Glucose', '5.4', 'mmol/L', 'LAB TECH');", patientId, otherId)

        Dim status As Integer
        Dim page As String = GetPage(patientId, status)
        Assert.Equal(200, status)

        ' Head and title markup around the resource slices come out whole.
        Assert.Matches("<head id=""Head1""><title>[\s\S]*EMRStyle\.css[\s\S]*EMRPatientRecord\.css[\s\S]*<meta http-equiv=""Content-Type""[\s\S]*favicon\.ico[\s\S]*</head>", page)
        Assert.Matches("<div id=""PGTitle""[^>]*>[^<]*<span id=""spTitle"">Jane Doe \(" & patientId & "\)</span></div>", page)
        Assert.Matches("Temp \(<label id=""rptVitals1_ctl00_lblTempUnit"">F</label>\)</td>", page)

        ' "Rest & fluids" arrives encoded, and "DR SMITH" arrives as "By Dr Smith".
        Assert.Equal({"05 Mar 2026 02:30 PM", "Flu &lt;b&gt;", "Rest &amp; fluids", "By Dr Smith"}, Cells(page, "<div id=""divTreatmentHistory""[^>]*><table[^>]*><tr>"))
        Assert.Equal({"02 Mar 2026 10:00 AM", "Chest X-ray", "No acute findings", "By Rad Doc"}, Cells(page, "<div id=""divTreatmentHistoryRadiology""[^>]*><table[^>]*><tr>"))
        Assert.Equal({"01 Mar 2026 08:15 AM", "Glucose", "5.4 mmol/L", "By Lab Tech"}, Cells(page, "<div id=""divTreatmentHistoryLab""[^>]*><table[^>]*><tr>"))

        ' Each table's header row has as many cells as its item rows.
        Dim headers As MatchCollection = Regex.Matches(page, "<tr class=""VitalHead"">")
        Assert.Equal(3, headers.Count)
        For table As Integer = 1 To 3
            ' Cutting the page at each header's index makes Cells find that table's header rather
            ' than the first one.
            Dim header As String() = Cells(page.Substring(headers(table - 1).Index), "<tr class=""VitalHead"">")
            Assert.Equal(header.Length, Cells(page, "<tr id=""rptVitals" & table & "_ctl01_trvital_0"">").Length)
        Next

        ' Newest first: the 14:30 entry, with the day-first shown date and the month-first hidden one.
        Dim newest As String() = Cells(page, "<tr id=""rptVitals1_ctl01_trvital_0"">")
        Assert.StartsWith("05 Mar 2026 02:30 PM", newest(0))
        ' The shown date is day-first, while the hidden input holds the month-first form.
        Assert.Contains("id=""rptVitals1_ctl01_hidDate_0"" type=""hidden"" value=""Mar 05 2026 02:30 PM""", page)
        ' Skip(1) drops the date cell; sbp and dbp share one cell, so 120 and 80 give "120-80",
        ' and a 0 dbp gives "120-".
        Assert.Equal({"98.6", "", "", "120-80", "", "", "", "", "By Admin User"}, newest.Skip(1))
        Assert.Equal({"99.1", "72", "", "120-", "", "", "", "", ""}, Cells(page, "<tr id=""rptVitals1_ctl02_trvital_1"">").Skip(1))
        Assert.Equal({"97.2", "70", "", "", "", "", "", "", "By Admin User"}, Cells(page, "<tr id=""rptVitals1_ctl03_trvital_2"">").Skip(1))
        ' The third repeater has fewer columns, and the 97 here is the SpO2 value.
        Assert.Equal({"97", "", "", "", "By Admin User"}, Cells(page, "<tr id=""rptVitals3_ctl01_trvital_0"">").Skip(1))
        ' The row with a null username ends with an empty recorder cell.
        Assert.Equal("", Cells(page, "<tr id=""rptVitals2_ctl02_trvital_1"">").Last())

        ' The other patient's diagnosis and temperature must not appear, and only row indexes 0 to
        ' 2 exist for this patient's three vitals rows.
        Assert.DoesNotContain("Other diagnosis", page)
        Assert.DoesNotContain("101.7", page)
        Assert.DoesNotContain("trvital_3", page)
    End Sub
End Class
