' Shows one inpatient's admission and discharge details, read from the IpNo, Pt_No and AdmitDate
' query-string values, and lets staff record a discharge analysis type and an actual release date.
' On the first request the page fills its controls from the in-patient table. A save validates the
' posted fields, writes them through MRDBLL and reloads the same content. The shared web methods
' answer client script directly, without a postback: a date-order check, a discharge-present flag
' and a type lookup. The _Disdate field is set during loading and is read again later in the same
' load.
Imports System.Text.RegularExpressions

Partial Class MRD_MRDDischargeAnalysisType
    Inherits System.Web.UI.Page
    Dim _genFun As New GenFunction
    Dim _mrdbll As New Cylaza.Mediware.CAS.Domain.MRDBLL
    ''' <summary>
    ''' Parsed discharge date and time, filled only by LoadPageContent when the patient has a
    ''' DischargeDate; the method exits before reading it when there is none.
    ''' </summary>
    Dim _Disdate As Date
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return Context.Profile
        End Get
    End Property
    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return Context.ApplicationInstance
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsPostBack = False Then
            LoadPageContent()
        End If
        ' Registered on every request, postbacks included, so the client date picker is redrawn on
        ' each response.
        _genFun.RunScript(Me, "DrawDatePicker();", False)
    End Sub
    Protected Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSave.Click
        If SaveAnalysisType() = True Then
            Dim sScript As String = " $('#SaveButton').attr('disabled', 'disabled');"
            ' The key joins a timestamp with a random number so each save registers a new block;
            ' RegisterClientScriptBlock ignores a second block under a key it has already seen.
            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(500), sScript, True)
            ' Reloads the page from the database so it shows the saved values.
            LoadPageContent()
        End If
    End Sub
    <System.Web.Services.WebMethodAttribute()> _
    Public Shared Function checkdate(ByVal paramData As Dictionary(Of String, String)) As String
        Dim _genFun As New GenFunction
        Dim strret As String
        Dim Stdate As New DateTime
        Dim Endate As New DateTime
        Dim Middate As New DateTime
        Try
            If paramData("start") <> "" Then
                _genFun.ConvertToDate(paramData("start"), Stdate, "dd/MM/yyyy hh:mm:ss tt")
            End If

            If paramData("end") <> "" Then
                _genFun.ConvertToDate(paramData("end"), Endate, "dd/MM/yyyy hh:mm:ss tt")
            End If
            If paramData("mid") <> "" Then
                _genFun.ConvertToDate(paramData("mid"), Middate, "dd/MM/yyyy hh:mm:ss tt")
            End If

            If Stdate <= Middate Then
                If Middate <= Endate Then
                    strret = ""
                Else
                    strret = "False"
                End If
            Else
                strret = "False"
            End If
        Catch ex As Exception
            strret = ""
        End Try
        Return strret
    End Function
    Private Sub LoadPageContent()
        Try
            ' Today's server date in a fixed invariant format, for client-side date checks.
            hdnServerDate.Value = DateTime.Now.ToString("yyyy/M/dd", System.Globalization.CultureInfo.InvariantCulture)
            Dim inPatientBll As New Cylaza.Mediware.CAS.Domain.InPatientBLL
            Dim careDeskBll As New Cylaza.Mediware.CAS.Domain.CareDeskBLL
            Dim inPatient As DataTable
            Dim doctorTable As DataTable
            ' Only the first row of the result is used throughout.
            inPatient = inPatientBll.GetInPatientInfo(Request.QueryString("IpNo").ToString())
            divLbl_pId.InnerText = Request.QueryString("Pt_No").ToString()
            divLbl_IpNo.InnerText = Request.QueryString("IpNo").ToString()

            divLbl_AdmitDate.InnerText = _genFun.GetDateString(inPatient.Rows(0).Item("AdmitDate"), "dd/MM/yyyy hh:mm:ss tt")

            ' Builds the gender/age suffix and skips null age parts. For example, Sex "F", YearAge
            ' 34, MonthAge null and DayAge 2 give "<span>Female /34Y 2D</span>".
            Dim genderAge As String = "<span>"
            genderAge = genderAge + GetGender(inPatient.Rows(0).Item("Sex")) + " /"
            If IsDBNull(inPatient.Rows(0).Item("YearAge")) = False Then
                genderAge = genderAge + inPatient.Rows(0).Item("YearAge").ToString() & "Y" & " "
            End If

            If IsDBNull(inPatient.Rows(0).Item("MonthAge")) = False Then
                genderAge = genderAge + inPatient.Rows(0).Item("MonthAge").ToString() & "M" & " "
            End If
            If IsDBNull(inPatient.Rows(0).Item("DayAge")) = False Then
                genderAge = genderAge + inPatient.Rows(0).Item("DayAge").ToString() & "D"
            End If
            genderAge += "</span>"
            ' The name is HTML-encoded because it goes into InnerHtml next to the span markup.
            divLbl_PatientName.InnerHtml = Server.HtmlEncode(Convert.ToString(inPatient.Rows(0).Item("PatientName"))) & ",    " & genderAge
            ' The doctor name is shown only once a discharge date exists.
            If IsDBNull(inPatient.Rows(0).Item("DischargeDate")) = False Then
                divLbl_DocName.InnerText = inPatient.Rows(0).Item("DoctorName")
            End If

            divLbl_NursingStation.InnerText = inPatient.Rows(0).Item("NursingStation")
            divLbl_RoomType.InnerText = inPatient.Rows(0).Item("RoomType")

            If IsDBNull(inPatient.Rows(0).Item("RMC_DESC")) = False Then
                Div_Room.InnerText = inPatient.Rows(0).Item("RMC_DESC")
            Else
                Div_Room.InnerText = ""
            End If

            If IsDBNull(inPatient.Rows(0).Item("AdmitDoCode")) = False Then
                doctorTable = careDeskBll.GetDoctorName(inPatient.Rows(0).Item("AdmitDoCode"))
                If (doctorTable.Rows.Count > 0) Then
                    If (IsDBNull(doctorTable.Rows(0).Item("DOC_NAME")) = False) Then
                        Dim admitDoctorName As String = doctorTable.Rows(0).Item("DOC_NAME").ToString()
                        ' Matches runs of word characters, apostrophes and hyphens, and passes
                        ' each run to Capitalise. For example, "ab-CD" is one match and becomes
                        ' "Ab-cd".
                        Dim pattern As String = "\b(\w|['-])+\b"
                        divLbl_AdmitDoctor.InnerText = System.Text.RegularExpressions.Regex.Replace(admitDoctorName, pattern, New System.Text.RegularExpressions.MatchEvaluator(AddressOf Capitalise))
                    End If
                End If
            End If

            Dim admitDate As DateTime
            divLbl_BedNo.InnerText = inPatient.Rows(0).Item("BedNo")
            ' The release-date box is enabled only when a release date is already recorded. The
            ' hidden copy keeps the loaded value for the client.
            If IsDBNull(inPatient.Rows(0).Item("ActualReleaseDate")) = False Then
                txtReleasedate.Value = _genFun.GetDateString(inPatient.Rows(0).Item("ActualReleaseDate"), "dd/MM/yyyy hh:mm:ss tt")
                hidactualreleasedate.Value = txtReleasedate.Value
                txtReleasedate.Disabled = False
            Else
                txtReleasedate.Value = ""
                hidactualreleasedate.Value = ""
                txtReleasedate.Disabled = True
            End If

            If IsDBNull(inPatient.Rows(0).Item("DischargeDate")) = False Then
                txt_DischargeDate.Value = _genFun.GetDateString(inPatient.Rows(0).Item("DischargeDate"), "dd/MM/yyyy hh:mm:ss tt")

                Dim discDesc As String = _mrdbll.GetIPCStatusValue(Request.QueryString("IpNo").ToString())
                ' Comparing a String with Nothing in VB treats Nothing as "", so both a null and
                ' an empty description skip this block.
                If discDesc <> Nothing Then
                    hdnDiscStatus.Value = inPatient.Rows(0).Item("IPC_STATUS")
                    txt_discType.Value = discDesc
                End If

                txt_disAnlysType.Disabled = False
                ' Re-parses the displayed discharge string into _Disdate, then splits it into a
                ' date part and a 12-hour time part for the client.
                _genFun.ConvertToDate(txt_DischargeDate.Value, _Disdate, "dd/MM/yyyy hh:mm:ss tt")
                HidDischargeDate.Value = _Disdate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                HidDischargeTime.Value = _Disdate.ToString("hh:mm tt")

                ' Uses the admit date from the query string, not from the table. Admit 01/03 08:00
                ' AM and discharge 03/03 10:30 AM show 2 Days, 2 Hours, 30 Minutes, because each
                ' part is a TimeSpan component, not a total.
                If _genFun.ConvertToDate(Request.QueryString("AdmitDate").ToString(), admitDate, "dd/MM/yyyy hh:mm:ss tt") Then
                    Dim days As TimeSpan = _Disdate.Subtract(admitDate)
                    lblAdmitedDays.InnerHtml = "<span class='SubText' style='margin-top:0px;'><b>Number of admitted days: </b>" + "<b>" + days.Days.ToString() + "</b>" + "Days, " + "<b>" + days.Hours.ToString() + "</b>" + "Hours, " + "<b>" + days.Minutes.ToString() + "</b>" + "Minutes</span>"
                End If
            Else
                ' With no discharge date, analysis entry is disabled and loading stops here, so
                ' DTCODE and HidMaxTime are left unset.
                txt_disAnlysType.Value = ""
                txt_disAnlysType.Disabled = True
                _genFun.RunScript(Me, "ShowError('Warning','Please do discharge entry');", False)
                Exit Sub
            End If
            If IsDBNull(inPatient.Rows(0).Item("DTCODE")) = False Then
                Dim dischargeAnalysisDesc As String = _mrdbll.GetDiscAnalysisTypeByCode(inPatient.Rows(0).Item("DTCODE"))
                If (dischargeAnalysisDesc <> "") Then
                    hdnDiscAnlysCode.Value = inPatient.Rows(0).Item("DTCODE")
                    txt_disAnlysType.Value = dischargeAnalysisDesc
                End If
            End If
            ' Sets the client's latest allowed time to the discharge time.
            HidMaxTime.Value = _genFun.GetDateString(_Disdate, "hh:mm tt")
        Catch ex As Exception
            ' Errors are only logged, so a failure partway through leaves the page partly filled.
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in this order: a discharge date is present, a discharge type is present, an
    ''' analysis type is chosen, and the release date is not before the discharge date. Only then
    ''' does it save. It returns True only when MRDBLL reports success, and every failure shows a
    ''' warning and redraws the date picker.
    ''' </summary>
    Public Function SaveAnalysisType() As Boolean
        Dim sDate As DateTime
        Dim _dischargeDate As DateTime
        Try
            Dim IpNo As String = Request.QueryString("IpNo").ToString()
            If txt_DischargeDate.Value <> "" Then
                If txt_discType.Value <> "" Then
                    ' The hidden code is what gets saved. Text typed without a code counts as an
                    ' invalid type, and an empty box counts as an unselected type.
                    If hdnDiscAnlysCode.Value.Trim.Length = 0 Or txt_disAnlysType.Value = "" Then
                        If txt_disAnlysType.Value <> "" Then
                            _genFun.RunScript(Me, "ShowError('Warning','Invalid discharge analysis type');", True)
                            txt_disAnlysType.Focus()
                            _genFun.RunScript(Me, "DrawDatePicker();", False)
                            Return False
                        Else
                            _genFun.RunScript(Me, "ShowError('Warning','Select discharge analysis type');", True)
                            txt_disAnlysType.Focus()
                            _genFun.RunScript(Me, "DrawDatePicker();", False)
                            Return False
                        End If
                    End If
                    ' When no release date is entered, sDate stays DateTime.MinValue and is passed
                    ' to the save in that state.
                    If txtReleasedate.Value <> "" Then
                        _genFun.ConvertToDate(txtReleasedate.Value, sDate, "dd/MM/yyyy hh:mm:ss tt")
                        _genFun.ConvertToDate(txt_DischargeDate.Value, _dischargeDate, "dd/MM/yyyy hh:mm:ss tt")
                        ' A release date equal to the discharge date is accepted.
                        If sDate < _dischargeDate Then
                            _genFun.RunScript(Me, "ShowError('Warning','Actual release date must be greater than discharge date');", True)
                            _genFun.RunScript(Me, "DrawDatePicker();", False)
                            Return False
                        End If
                    End If
                    If _mrdbll.SaveDischargeAnalysisType(IpNo, hdnDiscAnlysCode.Value, sDate) = True Then
                        _genFun.RunScript(Me, "ShowError('Info','Data Saved');", True)
                        _genFun.RunScript(Me, "DrawDatePicker();", False)
                        Return True
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Data Saving Failed');", True)
                        _genFun.RunScript(Me, "DrawDatePicker();", False)
                        Return False
                    End If
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','Please do discharge entry');", False)
                    _genFun.RunScript(Me, "DrawDatePicker();", False)
                    Return False
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning','Please do discharge entry');", False)
                _genFun.RunScript(Me, "DrawDatePicker();", False)
                Return False
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try

    End Function
    <System.Web.Services.WebMethod()> _
    Public Shared Function CheckDischargeExist(ByVal paramData As Dictionary(Of String, String)) As String
        Dim Status As String
        If paramData("DiscDate") = "" Then
            Status = "1"
        Else
            Status = "0"
        End If
        Return Status
    End Function
    <System.Web.Services.WebMethod()> _
    Public Shared Function GetDiscAnalysisTypes(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim _mrdbll As New Cylaza.Mediware.CAS.Domain.MRDBLL
        Return _mrdbll.GetDiscAnalysisTypes(paramData("text"))
    End Function
    ''' <summary>
    ''' Any code other than M, F or T, an empty one included, maps to "Other".
    ''' </summary>
    Private Function GetGender(ByVal GenderCode As String) As String
        Dim Gender As String

        Select Case GenderCode
            Case "M"
                Gender = "Male"
            Case "F"
                Gender = "Female"
            Case "T"
                Gender = "Transgender"
            Case "O"
                Gender = "Other"
            Case Else
                Gender = "Other"
        End Select
        Return Gender
    End Function
    ''' <summary>
    ''' Upper-cases the first character and lower-cases the rest. The regex never yields an empty
    ''' match, so m.Value(0) always exists.
    ''' </summary>
    Private Shared Function Capitalise(ByVal m As Match) As String
        Return m.Value(0).ToString().ToUpper() + m.Value.Substring(1).ToLower()
    End Function
End Class
