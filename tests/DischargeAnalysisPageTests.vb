''' <summary>
''' The page as the started site serves it (start.sh sets SITE_URL and SITE_DIR), over the database of the site's
''' web.config. Each test writes its own inpatient, with doctors, status and analysis types named after its IpNo.
''' </summary>
Public Class DischargeAnalysisPageTests
    ''' <summary>
    ''' The page lives under /MRD of the started site, so every request in these tests goes through
    ''' this address plus a query or a page-method name.
    ''' </summary>
    Private Shared ReadOnly PageUrl As String = Environment.GetEnvironmentVariable("SITE_URL") & "/MRD/MRDDischargeAnalysisType.aspx"
    Private Shared ReadOnly SiteDir As String = Environment.GetEnvironmentVariable("SITE_DIR")
    ''' <summary>
    ''' "T" plus 12 hex digits of a new GUID, made for each test instance, so rows written by
    ''' different tests never share codes.
    ''' </summary>
    Private ReadOnly IpNo As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 12)
    ''' <summary>
    ''' AdmitDate is in the page's dd/MM/yyyy hh:mm:ss tt layout, and the opened page shows it back
    ''' unchanged.
    ''' </summary>
    Private ReadOnly Query As String = "?IpNo=" & IpNo & "&Pt_No=P100&AdmitDate=01/12/2026 10:00:00 AM"

    ''' <summary>
    ''' Pass a Date to store a discharge or release date, or DBNull.Value to leave it NULL.
    ''' </summary>
    Private Sub AddInPatient(ByVal dischargeDate As Object, ByVal releaseDate As Object)
        ' Takes the connectionString of the first add element under connectionStrings, so the rows
        ' land in the database the site reads.
        Using connection As New NpgsqlConnection(XDocument.Load(SiteDir & "/web.config").<configuration>.<connectionStrings>.<add>.@connectionString)
            connection.Open()
            ' Every code is built from IpNo, so the inpatient row points at its own doctors,
            ' status and first analysis type. The angle brackets in the name let the page test
            ' show that it HTML-encodes the name.
            Dim command As New NpgsqlCommand("INSERT INTO doctors VALUES (@ip || 'A', 'ANNA MARIE-JONES'), (@ip || 'D', 'Dr Sen');" &
                "INSERT INTO discharge_statuses VALUES (@ip, 'Sent home');" &
                "INSERT INTO discharge_analysis_types VALUES (@ip || '1', @ip || ' Cured'), (@ip || '2', @ip || ' Referred');" &
                "INSERT INTO inpatients VALUES (@ip, 'Ravi <Kumar>', 'M', 45, 2, NULL, '2026-12-01 10:00', @ip || 'A', 'North Wing', 'Private'," &
                " 'Room 204', 'B7', @discharge, @ip || 'D', @ip, @release, @ip || '1')", connection)
            command.Parameters.AddWithValue("ip", IpNo)
            ' The explicit Timestamp type lets DBNull.Value be sent, since no type can be inferred
            ' from it.
            command.Parameters.AddWithValue("discharge", NpgsqlTypes.NpgsqlDbType.Timestamp, dischargeDate)
            command.Parameters.AddWithValue("release", NpgsqlTypes.NpgsqlDbType.Timestamp, releaseDate)
            command.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function GetPage(ByVal query As String) As String
        Return New WebClient().DownloadString(PageUrl & query)
    End Function

    ''' <summary>
    ''' Clicks Save as the browser does through UpdatePanel1: an asynchronous postback of the form's enabled
    ''' inputs, with the given values typed or chosen first. Returns the response's panel and scripts.
    ''' </summary>
    Private Function Save(ByVal query As String, ByVal ParamArray typed() As String) As String
        ' Starts from the fields of a fresh GET, as the browser would post them.
        Dim form As New Specialized.NameValueCollection
        For Each input As Match In Regex.Matches(GetPage(query), "<input [^>]*>")
            ' Disabled inputs and plain buttons are skipped, because a browser does not post them.
            If Not input.Value.Contains("disabled") AndAlso Not input.Value.Contains("type=""button""") Then
                ' Attribute values are HTML-decoded before posting. A tag with no value attribute
                ' posts "".
                form(Regex.Match(input.Value, "name=""([^""]*)""").Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
            End If
        Next
        ' Typed values come as name, value pairs, so an odd count fails at typed(i + 1).
        For i As Integer = 0 To typed.Length - 1 Step 2
            form(typed(i)) = typed(i + 1)
        Next
        ' These fields, with the Delta header, make the server treat the request as a partial
        ' postback of btSave in UpdatePanel1.
        form("ScriptManager1") = "UpdatePanel1|btSave"
        form("__EVENTTARGET") = "btSave"
        form("__ASYNCPOST") = "true"
        Dim client As New WebClient()
        client.Headers("X-MicrosoftAjax") = "Delta=true"
        Return Text.Encoding.UTF8.GetString(client.UploadValues(PageUrl & query, form))
    End Function

    ''' <summary>
    ''' Page methods take a JSON body with a single paramData member and answer JSON wrapped in "d".
    ''' </summary>
    Private Shared Function CallPageMethod(ByVal name As String, ByVal paramData As String) As String
        Dim client As New WebClient()
        client.Headers(HttpRequestHeader.ContentType) = "application/json; charset=utf-8"
        Return client.UploadString(PageUrl & "/" & name, "{""paramData"":" & paramData & "}")
    End Function

    <Fact>
    Public Sub OpeningThePageShowsTheInPatient()
        ' Admitted 01/12/2026 10:00 AM and discharged 04/12/2026 1:30 PM, with no release date.
        AddInPatient(New Date(2026, 12, 4, 13, 30, 0), DBNull.Value)
        Dim page As String = GetPage(Query)
        Assert.Contains(">P100</div>", page)
        Assert.Contains(">" & IpNo & "</div>", page)
        Assert.Contains("divLbl_DocName"" class=""bedshift_popup_txt2"">Dr Sen<", page)
        Assert.Contains(">Anna Marie-jones</div>", page)
        Assert.Contains(">Ravi &lt;Kumar&gt;,    <span>Male /45Y 2M </span></div>", page)
        Assert.Contains(">01/12/2026 10:00:00 AM</div>", page)
        Assert.Contains(">North Wing</div>", page)
        Assert.Contains(">Room 204</div>", page)
        Assert.Contains(">B7</div>", page)
        Assert.Contains("value=""04/12/2026 01:30:00 PM""", page)
        ' From 1 December 10:00 to 4 December 13:30 is 3 days, 3 hours and 30 minutes.
        Assert.Contains("<b>3</b>Days, <b>3</b>Hours, <b>30</b>Minutes", page)
        Assert.Matches("id=""txtReleasedate""[^>]*disabled", page)
        Assert.Contains("value=""Sent home""", page)
        Assert.Contains("value=""" & IpNo & " Cured""", page)
    End Sub

    <Fact>
    Public Sub BeforeDischargeThePageAsksForTheDischarge()
        ' With no discharge date the page warns, disables the analysis type and shows no
        ' discharging doctor.
        AddInPatient(DBNull.Value, DBNull.Value)
        Dim page As String = GetPage(Query)
        Assert.Contains("ShowError('Warning','Please do discharge entry');", page)
        Assert.Matches("id=""txt_disAnlysType""[^>]*disabled", page)
        Assert.DoesNotContain("Dr Sen", page)
        ' Saving without a discharge is refused with the same warning.
        Assert.Contains("ShowError('Warning','Please do discharge entry');", Save(Query))
    End Sub

    <Fact>
    Public Sub TheOpenedPageHoldsItsScriptAndCaptions()
        ' No inpatient is written here, yet the page still serves its script functions and
        ' captions.
        Dim page As String = GetPage(Query)
        Assert.Contains("function ShowError(type, message)", page)
        Assert.Contains("function DrawDatePicker()", page)
        Assert.Matches("Patient Id\s*</div>\s*<div id=""divLbl_pId""", page)
        Assert.Matches("Discharge Analysis\s*</div>\s*<div id=""divMessage""", page)
    End Sub

    <Fact>
    Public Sub PageMethodsAnswerAsThePageScriptCallsThem()
        Dim dates As String = "{""start"":""04/12/2026 01:30:00 PM"",""end"":""15/12/2026 09:00:00 AM"",""mid"":""MID""}"
        ' A mid equal to start gives "". One second before start, on the next line, gives "False".
        Assert.Equal("{""d"":""""}", CallPageMethod("checkdate", dates.Replace("MID", "04/12/2026 01:30:00 PM")))
        Assert.Equal("{""d"":""False""}", CallPageMethod("checkdate", dates.Replace("MID", "04/12/2026 01:29:59 PM")))
        ' An empty DiscDate gives "1" and a given date gives "0".
        Assert.Equal("{""d"":""1""}", CallPageMethod("CheckDischargeExist", "{""DiscDate"":""""}"))
        Assert.Equal("{""d"":""0""}", CallPageMethod("CheckDischargeExist", "{""DiscDate"":""04/12/2026""}"))
    End Sub

    <Fact>
    Public Sub AnalysisTypesMatchTheTypedText()
        AddInPatient(DBNull.Value, DBNull.Value)
        ' ILIKE ignores case, so the lowercased text still matches "Cured" but not "Referred". The
        ' dictionary comes back as a JSON object of code to description.
        Assert.Equal("{""d"":{""" & IpNo & "1"":""" & IpNo & " Cured""}}", CallPageMethod("GetDiscAnalysisTypes", "{""text"":""" & IpNo.ToLower() & " cur""}"))
        Assert.Equal("{""d"":{}}", CallPageMethod("GetDiscAnalysisTypes", "{""text"":""" & IpNo & " Unknown""}"))
    End Sub

    <Fact>
    Public Sub SavingStoresTheChosenTypeAndReleaseDate()
        AddInPatient(New Date(2026, 12, 4, 13, 30, 0), New Date(2026, 12, 4, 15, 0, 0))
        ' The typed text is only partial; the hidden code decides the stored type, and the answer
        ' shows its full description.
        Dim answer As String = Save(Query, "txt_disAnlysType", IpNo & " Ref", "hdnDiscAnlysCode", IpNo & "2", "txtReleasedate", "05/12/2026 09:00:00 AM")
        Assert.Contains("ShowError('Info','Data Saved');", answer)
        Assert.Contains("value=""" & IpNo & " Referred""", answer)
        Dim page As String = GetPage(Query)
        Assert.Contains("value=""" & IpNo & " Referred""", page)
        Assert.Contains("value=""05/12/2026 09:00:00 AM""", page)
    End Sub

    <Fact>
    Public Sub SavingChecksItsInput()
        AddInPatient(New Date(2026, 12, 4, 13, 30, 0), New Date(2026, 12, 4, 15, 0, 0))
        ' Empty text and code ask for a type. Text without a code is called invalid.
        Assert.Contains("'Select discharge analysis type'", Save(Query, "txt_disAnlysType", "", "hdnDiscAnlysCode", ""))
        Assert.Contains("'Invalid discharge analysis type'", Save(Query, "txt_disAnlysType", "Cur", "hdnDiscAnlysCode", ""))
        ' A release one second before the 1:30 PM discharge is rejected.
        Assert.Contains("'Actual release date must be greater than discharge date'", Save(Query, "txtReleasedate", "04/12/2026 01:29:59 PM"))
        ' No inpatient has this IpNo, so the fields are filled by hand. The UPDATE changes no row,
        ' Execute returns 0, SaveDischargeAnalysisType returns False, and the page reports the
        ' failure.
        Assert.Contains("'Data Saving Failed'", Save(Query.Replace(IpNo, "Unknown" & IpNo), "txt_DischargeDate", "04/12/2026 01:30:00 PM", "txt_discType", "Sent home", "txt_disAnlysType", "Cured", "hdnDiscAnlysCode", IpNo & "1"))
    End Sub

    <Fact>
    Public Sub AFailureToLoadThePageIsLogged()
        ' No row exists for this IpNo, and loading is expected to append a LoadPageContent entry
        ' naming the request path to App_Data/ErrorLog.txt.
        GetPage(Query)
        Assert.Matches("Method : LoadPageContent , Exception: .* Exception Path : /MRD/MRDDischargeAnalysisType.aspx\?IpNo=" & IpNo & "&", IO.File.ReadAllText(SiteDir & "/App_Data/ErrorLog.txt"))
    End Sub
End Class
