''' <summary>
''' Send SMS invitations through the page and read what lands in sms_queue, under three states of
''' the MSS service_param row. SendSms makes a new time appointment and returns the queued row as
''' its columns joined by |. The test expects the default text while the row's template is empty,
''' the custom template with its placeholders filled, and the default text again once the row is
''' deleted. The row is put back after each case.
''' </summary>
Public Class SmsTests

    Private Const ServiceParam As String = " WHERE module_code = 'MSS' AND param_name = 'TELECONSULT INVITATION SMS'"

    ''' <summary>Sends an SMS invitation for a new time appointment (09:15 AM tomorrow); returns its BkSlno, meeting and queued row.</summary>
    Private Shared Function SendSms() As (BkSlno As String, MeetingId As String, Row As String)
        Dim appDate As Date = Date.Today.AddDays(1)
        Dim bkSlno As String = AddAppointment(appDate, appDate.AddHours(9.25))
        Assert.Equal("True", SendInvitation(SignedIn(), bkSlno, "09:15 AM", "S", "98" & bkSlno))
        Return (bkSlno, MeetingIdOf(bkSlno),
                CStr(Query("SELECT concat_ws('|', mobile_no, message, message_type, mh_code, module_code) FROM sms_queue WHERE mobile_no = @p0", "98" & bkSlno)))
    End Function

    <Fact>
    Public Sub QueuesTheHospitalsTemplateOrElseTheDefaultText()
        Dim sms = SendSms()
        ' The queued message_type is the row's moc_desc, mh_code is TH and module_code is WE.
        Assert.Equal(String.Join("|", "98" & sms.BkSlno,
            "Hi Ms. Asha " & sms.BkSlno & ", Your teleconsultation with Dr. Varma " & sms.BkSlno & " is scheduled on " & Date.Today.AddDays(1).ToString("dd/MM/yyyy") &
            " Time:09:15 AM. Please follow the link on time " & MeetingUrl & "/" & sms.MeetingId,
            Query("SELECT moc_desc FROM service_param" & ServiceParam), "TH", "WE"), sms.Row)

        ' <TELECONSULTLINK>, <MEETINGID> and <PATIENTID> must become the join URL, the meeting id
        ' and the BkSlno.
        Query("UPDATE service_param SET smstemplate = 'Join <TELECONSULTLINK> (<MEETINGID>) for <PATIENTID>'" & ServiceParam)
        Try
            sms = SendSms()
            Assert.Contains("|Join " & MeetingUrl & "/" & sms.MeetingId & " (" & sms.MeetingId & ") for " & sms.BkSlno & "|", sms.Row)
        Finally
            Query("UPDATE service_param SET smstemplate = ''" & ServiceParam)
        End Try

        Query("DELETE FROM service_param" & ServiceParam)
        Try
            sms = SendSms()
            Assert.Contains("|Hi Ms. Asha " & sms.BkSlno & ", Your teleconsultation with Dr. Varma " & sms.BkSlno & " is scheduled on ", sms.Row)
        Finally
            ' Reinserts the row without a smstemplate, so later runs fall back to the default text
            ' again.
            Query("INSERT INTO service_param (module_code, param_name, moc_desc) VALUES ('MSS', 'TELECONSULT INVITATION SMS', 'TELECONSULT')")
        End Try
    End Sub

End Class
