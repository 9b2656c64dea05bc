Imports System.Web
Imports System.Web.Services
Imports System.IO

Partial Class EMR_TeleConsultInvitation
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page method called from client script to send a teleconsultation invitation by email or SMS.
    ''' It needs the keys BkSlno, LhCode, ConsultTime, invType and invTo in paramData. It returns
    ''' Boolean bSent converted to text ("True" or "False") when sending is attempted. Any
    ''' exception, including a KeyNotFoundException for a missing key, is logged and its message is
    ''' returned instead, so callers must compare the result text rather than test for success.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function SendInvitation(ByVal paramData As Dictionary(Of String, String)) As String
        Dim g As New GenFunction
        Dim result As String
        Dim bSent As Boolean
        ' Every failure path below throws so that the single Catch can log it and turn the message
        ' into the return value.
        Try
            Dim objBLL As New Cylaza.Mediware.CAS.Domain.OpConsultBLL
            bSent = False
            Dim ConsultTime As DateTime
            Dim MeetingUrl As String = g.GetConfiguration("TeleConsultUrl")
            Dim MeetingApp As String = g.GetConfiguration("TeleConsultApp")
            If String.IsNullOrEmpty(MeetingUrl) Then
                Throw New Exception("Meeting Url not configured")
            End If
            ' Len returns 0 for Nothing as well as for an empty string, so both count as an
            ' invalid booking number.
            If Len(paramData("BkSlno")) > 0 Then
                Dim dt As New DataTable
                Dim meetingId As String
                Dim teleConsultId As String = Nothing
                dt = objBLL.GetAppointmentInfoByBkSlno(paramData("BkSlno"), paramData("LhCode"))
                If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
                    ' Appending "" turns a DBNull MeetingId into an empty string instead of
                    ' raising an invalid cast.
                    meetingId = dt(0)("MeetingId") & ""
                    If Not IsDBNull(dt(0)("ADC_TELECONSULTID")) Then
                        teleConsultId = dt(0)("ADC_TELECONSULTID")
                    End If
                    ' A time already saved with an earlier invitation takes precedence over the
                    ' time posted by the client. This keeps the meeting start consistent once it
                    ' has been created.
                    If Not IsDBNull(dt(0)("ADC_TELECONSULTTIME")) Then
                        ConsultTime = CDate(dt(0)("ADC_TELECONSULTTIME"))
                    Else
                        ' The appointment date and the posted time are combined into one string
                        ' such as "<date> 10:30 AM" and parsed with the 12-hour pattern. A posted
                        ' time in another format (for example "10:30" without AM/PM) makes
                        ' ConvertToDate fail, and the request ends with "Invalid consultation
                        ' time".
                        If Not g.ConvertToDate(g.GetDateString(CDate(dt(0)("AppDate") & ""), "dd/MM/yyyy") & " " & paramData("ConsultTime"), ConsultTime, "dd/MM/yyyy hh:mm tt") Then
                            Throw New Exception("Invalid consultation time")
                        End If

                    End If
                    Dim dt2 As New DataTable
                    Dim Doctor As String
                    ' The settings are looked up by the appointment's doctor and hospital codes
                    ' and hold the doctor's meeting-account credentials used below.
                    dt2 = objBLL.GetTeleConsultSettings(dt(0)("do_code"), dt(0)("MH_CODE"))
                    If Not IsNothing(dt2) AndAlso dt2.Rows.Count > 0 Then
                    Else
                        Throw New Exception("Failed to get teleconsultation settings")
                    End If
                    ' Dots are stripped from the salutation before ". " is appended, so "Dr." and
                    ' "Dr" both become "Dr. <name>" rather than "Dr.. <name>".
                    Doctor = dt2(0)("SAC_ALIAS").Replace(".", "") & ". " & dt2(0)("DOC_NAME")
                    Dim TeleApp As New Cylaza.Mediware.TeleConsultation.TeleConsultation
                    Dim TeleConsultInfo As New Cylaza.Mediware.TeleConsultation.TeleConsultInfo
                    Dim tcmeet As New Cylaza.Mediware.TeleConsultation.TeleConsultMeeting
                    TeleConsultInfo.OwnerId = dt2(0)("DOC_TELECONSULTAPPID") & ""
                    TeleConsultInfo.OwnerKey = dt2(0)("DOC_TELECONSULTAPPKEY") & ""
                    TeleConsultInfo.OwnerSecret = dt2(0)("DOC_TELECONSULTAPPSECRET") & ""
                    TeleConsultInfo.TeleConsultApp = MeetingApp
                    TeleConsultInfo.TeleConsultAppUrl = MeetingUrl
                    tcmeet.PatientID = dt(0)("PT_NO") & ""
                    tcmeet.PatientName = dt(0)("SAC_ALIAS").ToString.Replace(".", "") & ". " & dt(0)("PTC_NAME")
                    tcmeet.DoctorName = Doctor
                    ' When no meeting ID has been stored, a new meeting is created and saved.
                    ' Otherwise the existing meeting is only looked up, so resending never creates
                    ' a second meeting.
                    If String.IsNullOrEmpty(teleConsultId) Then
                        tcmeet.MeetingSubject = "Teleconsultation with " & Doctor
                        tcmeet.StartTime = ConsultTime
                        tcmeet.Duration = 60
                        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider
                            Dim randomBytes(3) As Byte
                            rng.GetBytes(randomBytes)
                            ' Mod binds tighter than +, so the password is 100000 plus a remainder
                            ' in 0..899998, always a six-digit number from 100000 to 999998. For
                            ' example, a random value of 900000 gives 900000 Mod 899999 = 1, so
                            ' the password is 100001.
                            tcmeet.Password = CStr(100000 + BitConverter.ToUInt32(randomBytes, 0) Mod 899999UI)
                        End Using
                        tcmeet.MeetingId = meetingId
                        ' GenerateInvitation returns the meeting object that is used from here on,
                        ' so its MeetingId and MeetingJoinUrl replace what was set above.
                        tcmeet = TeleApp.GenerateInvitation(TeleConsultInfo, tcmeet)
                        If tcmeet.Success = False Then
                            Throw New Exception(tcmeet.ResponseMessage)
                        End If
                        If String.IsNullOrEmpty(tcmeet.MeetingId) Then
                            Throw New Exception("Failed to create meeting")
                        End If
                        ' The new meeting ID and time are stored against the booking. This is what
                        ' makes a later call take the Else branch and what makes the page lock the
                        ' time field.
                        If objBLL.SaveTeleConsultInvitation(dt(0)("bk_slno"), dt(0)("MH_CODE"), tcmeet.MeetingId, ConsultTime, "", "") = False Then
                            Throw New Exception("Failed to save invitation")
                        End If
                    Else
                        tcmeet.MeetingId = teleConsultId
                        ' The lookup result replaces tcmeet and supplies the join URL used in the
                        ' message below.
                        tcmeet = TeleApp.GetMeetingInfo(TeleConsultInfo, tcmeet)
                    End If
                    ' Only "E" selects email. Any other invType value, including an empty one,
                    ' falls through to SMS, and invTo is then treated as a mobile number.
                    If paramData("invType") = "E" Then
                        ' The email body comes from a template file in the html folder under the
                        ' application root. A missing file throws and is reported through the
                        ' Catch.
                        Dim htmlDir As String = System.Web.HttpContext.Current.Server.MapPath("~") & "\html\"
                        Dim htmlFile As New FileInfo(htmlDir & "TeleConsultInvitation.html")
                        Dim HtmlReader As StreamReader = htmlFile.OpenText
                        Dim BodyText As String = System.Web.HttpContext.Current.Server.HtmlDecode(HtmlReader.ReadToEnd)
                        HtmlReader.Close()
                        BodyText = BodyText.Replace("[PatientID]", tcmeet.PatientID)
                        BodyText = BodyText.Replace("[PatientName]", tcmeet.PatientName)
                        BodyText = BodyText.Replace("[Doctor]", Doctor)
                        BodyText = BodyText.Replace("[TeleConsultUrl]", tcmeet.MeetingJoinUrl)
                        ' The template's [Token] placeholder is filled with the meeting ID, the
                        ' same value as [MeetingId].
                        BodyText = BodyText.Replace("[Token]", tcmeet.MeetingId)
                        BodyText = BodyText.Replace("[MeetingId]", tcmeet.MeetingId)
                        BodyText = BodyText.Replace("[ConsultDate]", g.GetDateString(ConsultTime, "dd/MM/yyyy"))
                        BodyText = BodyText.Replace("[ConsultTime]", g.GetDateString(ConsultTime, "hh:mm tt"))
                        Dim Subj As String
                        Subj = "Teleconsultation with " & Doctor
                        bSent = g.SendMail(paramData("invTo"), Subj, BodyText, "", "")
                    Else
                        Dim objSettingsBLL As New Cylaza.Mediware.CAS.Domain.SettingsBLL
                        Dim smsDto As New Cylaza.Mediware.CAS.Core.SmsDto
                        ' The SMS text comes from the configured service parameter. The built-in
                        ' message is used only when no row exists or its template is empty.
                        dt = objSettingsBLL.GetServiceParam("MSS", "TELECONSULT INVITATION SMS")
                        If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
                            smsDto.Message = dt(0)("SMSTemplate") & ""
                        End If
                        If String.IsNullOrEmpty(smsDto.Message) Then
                            smsDto.Message = "Hi <PATIENT>, Your teleconsultation with <DOCTOR> is scheduled on <DATE> Time:<TIME>. Please follow the link on time <TELECONSULTLINK>"
                        End If
                        ' Each placeholder is replaced independently; one not present in the
                        ' template is left unchanged. "<PATIENT>" is not a substring of
                        ' "<PATIENTID>", so their order does not matter.
                        smsDto.Message = smsDto.Message.Replace("<PATIENTID>", tcmeet.PatientID)
                        smsDto.Message = smsDto.Message.Replace("<PATIENT>", tcmeet.PatientName)
                        smsDto.Message = smsDto.Message.Replace("<DOCTOR>", Doctor)
                        smsDto.Message = smsDto.Message.Replace("<MEETINGID>", tcmeet.MeetingId)
                        smsDto.Message = smsDto.Message.Replace("<DATE>", g.GetDateString(ConsultTime, "dd/MM/yyyy"))
                        smsDto.Message = smsDto.Message.Replace("<TIME>", g.GetDateString(ConsultTime, "hh:mm tt"))
                        smsDto.Message = smsDto.Message.Replace("<TELECONSULTLINK>", tcmeet.MeetingJoinUrl)
                        smsDto.MobileNo = paramData("invTo")
                        ' The message type is taken from the same service-parameter row, or left
                        ' empty when there is none.
                        smsDto.MessageType = If(Not IsNothing(dt) AndAlso dt.Rows.Count > 0, dt(0)("MOC_DESC") & "", "")
                        smsDto.MultiHospitalCode = HttpContext.Current.Session("HoCode")
                        smsDto.ModuleCode = "WE"
                        bSent = g.SendSMS(smsDto)
                    End If
                Else
                    Throw New Exception("Failed to find appointment")
                End If
            Else
                Throw New Exception("Invalid parameters")
            End If
            ' Implicit Boolean-to-String conversion yields "True" or "False".
            result = bSent
        Catch ex As Exception
            g.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            result = ex.Message
        End Try
        Return result
    End Function

    ''' <summary>
    ''' The session is checked on every request. The appointment is loaded only on the first
    ''' request, with the send button disabled until loading succeeds.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim g As New GenFunction
        g.CheckSession()
        If Not IsPostBack Then
            Me.btnSendNow.Disabled = True
            ' Both query values must be non-empty. Using And rather than AndAlso means both Len
            ' calls always run, which is harmless here because Len accepts Nothing.
            If Len(Request("BkSlno")) > 0 And Len(Request("LhCode")) > 0 Then
                LoadAppointmentInfo(Request("BkSlno"), Request("LhCode"))
            Else
                g.RunScript(Me, "ShowError('Warning','Invalid Appointment')", False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the page labels and hidden fields for one booking and enables sending only when every
    ''' check passes. Any failure is shown as a client-side warning and leaves the button disabled.
    ''' </summary>
    Private Sub LoadAppointmentInfo(ByVal BkSlno As String, ByVal LhCode As String)
        Dim g As New GenFunction
        Try
            Dim MeetingUrl As String = g.GetConfiguration("TeleConsultUrl")
            Dim MeetingApp As String = g.GetConfiguration("TeleConsultApp")
            If String.IsNullOrEmpty(MeetingUrl) Then
                Throw New Exception("Meeting Url not configured")
            End If
            If String.IsNullOrEmpty(BkSlno) Then
                Throw New Exception("Invalid Appointment")
            End If
            If String.IsNullOrEmpty(LhCode) Then
                Throw New Exception("Invalid Appointment")
            End If
            If String.IsNullOrEmpty(MeetingApp) Then
                MeetingApp = "JITSI"
            End If
            If Len(BkSlno) > 0 Then
                Dim objBLL As New Cylaza.Mediware.CAS.Domain.OpConsultBLL
                Dim dt As New DataTable
                dt = objBLL.GetAppointmentInfoByBkSlno(BkSlno, LhCode)
                If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
                    ' Only bookings flagged "Y" as teleconsultations can be invited; any other
                    ' value ends in the error branch.
                    If dt(0)("ADC_TELECONSULT") = "Y" Then
                        lblPatientID.InnerText = dt(0)("pt_no") & ""
                        lblPatientName.InnerText = dt(0)("SAC_ALIAS").ToString.Replace(".", "") & ". " & dt(0)("PTC_NAME") & ""
                        hdnPatEmail.Value = (dt(0)("PTC_EMAIL") & "").ToString.ToLower
                        hdnPatMobile.Value = dt(0)("PTC_MOBILE") & ""
                        lblAppDate.InnerText = g.GetDateString(CDate(dt(0)("AppDate") & ""), "dd/MM/yyyy")
                        ' This check runs after the labels are filled, so a past appointment still
                        ' displays its details while the Catch keeps sending disabled.
                        If dt(0)("AppDate") < Date.Today Then
                            Throw New Exception("You cannot send invitation for past appointments")
                        End If
                        ' The recipient box defaults to the patient's lower-cased email.
                        txtInvText.Value = hdnPatEmail.Value
                        Dim ConsultTime As DateTime
                        ' A booking with no AppTime is token-based and shows its token number. Its
                        ' consultation time comes only from a previously saved teleconsultation
                        ' time, if there is one.
                        If IsDBNull(dt(0)("AppTime")) Then
                            lblToken.InnerText = dt(0)("DON_TOKEN") & ""
                            lblTokenCaption.InnerText = "Token"
                            hdnAppType.Value = "TOKEN"
                            If Not IsDBNull(dt(0)("ADC_TELECONSULTTIME")) Then
                                ConsultTime = CDate(dt(0)("ADC_TELECONSULTTIME"))
                            End If
                        Else
                            hdnAppType.Value = "TIME"
                            lblTokenCaption.InnerText = "Time"
                            lblToken.InnerText = g.GetDateString(CDate(dt(0)("AppTime") & ""), "hh:mm tt")
                            ConsultTime = CDate(dt(0)("AppTime"))
                        End If
                        ' An unassigned DateTime has zero ticks, so the time box stays empty when
                        ' neither source supplied a time.
                        If ConsultTime.Ticks > 0 Then
                            txtConsultTime.Value = g.GetDateString(ConsultTime, "hh:mm tt")
                        End If
                        ' Once a meeting exists, the time box is locked because SendInvitation
                        ' reuses the saved time for existing meetings.
                        If Not IsDBNull(dt(0)("ADC_TELECONSULTID")) Then
                            lblMeetingId.InnerText = dt(0)("ADC_TELECONSULTID")
                            txtConsultTime.Disabled = True
                        End If

                        Dim crit As New Cylaza.Mediware.CAS.Core.Criteria
                        Dim ObjBal As New Cylaza.Mediware.CAS.Domain.DoctorBLL
                        Dim Provider As New Cylaza.Mediware.CAS.Core.DoctorDto

                        crit.Clear()
                        crit.Add("DoCode", "=", dt(0)("DO_CODE"), "")
                        ' The first doctor matching the appointment's code supplies the displayed
                        ' name. If none matches, indexing throws and the Catch reports the error.
                        Provider = ObjBal.Retrieve(crit)(0)

                        lblDoctor.InnerText = Provider.Salutation.Replace(".", "") & ". " & Provider.DocName
                        Me.btnSendNow.Disabled = False
                    Else
                        Throw New Exception("Appointment is not a teleconsultation")
                    End If
                Else
                    Throw New Exception("Invalid Appointment")
                End If
            End If
        Catch ex As Exception
            g.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' The message is JavaScript-encoded because it is placed inside a quoted script
            ' string, where a quote in the text would otherwise break the call.
            g.RunScript(Me, "ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');", True)
            Me.btnSendNow.Disabled = True
        End Try
    End Sub

End Class
