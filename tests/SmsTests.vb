Public Class SmsTests

    Private Const ServiceParam As String = " FROM service_param WHERE module_code = 'MSS' AND param_name = 'TELECONSULT INVITATION SMS'"

    ''' <summary>Sends an SMS invitation for a new time appointment (09:15 AM tomorrow); returns its queued row and what it was expected to say.</summary>
    Private Shared Function SendSms(ByRef bkSlno As String) As String
        Dim appDate As Date = Date.Today.AddDays(1)
        bkSlno = AddAppointment(appDate, appDate.AddHours(9.25))
        Dim mobile As String = "98" & bkSlno
        Assert.Equal("True", SendInvitation(SignedIn(), bkSlno, "09:15 AM", "S", mobile))
        Return Query("SELECT concat_ws('|', mobile_no, message, message_type, mh_code, module_code) FROM sms_queue WHERE mobile_no = @p0", mobile)
    End Function

    <Fact>
    Public Sub QueuesTheDefaultTextAndThenTheHospitalsTemplate()
        Dim bkSlno As String = Nothing
        Dim row As String = SendSms(bkSlno)
        Dim meetingId As String = Query("SELECT adc_teleconsultid FROM appointment WHERE bk_slno = @p0", bkSlno)
        Dim appDate As String = Date.Today.AddDays(1).ToString("dd/MM/yyyy")
        Assert.Equal(String.Join("|", "98" & bkSlno,
            "Hi Ms. Asha " & bkSlno & ", Your teleconsultation with Dr. Varma " & bkSlno & " is scheduled on " & appDate & " Time:09:15 AM. Please follow the link on time " & MeetingUrl & "/" & meetingId,
            Query("SELECT moc_desc" & ServiceParam), "TH", "WE"), row)

        Query("UPDATE service_param SET smstemplate = 'Join <TELECONSULTLINK> (<MEETINGID>) for <PATIENTID>'" & ServiceParam.Replace(" FROM service_param", ""))
        Try
            row = SendSms(bkSlno)
            meetingId = Query("SELECT adc_teleconsultid FROM appointment WHERE bk_slno = @p0", bkSlno)
            Assert.Contains("|Join " & MeetingUrl & "/" & meetingId & " (" & meetingId & ") for " & bkSlno & "|", row)
        Finally
            Query("UPDATE service_param SET smstemplate = ''" & ServiceParam.Replace(" FROM service_param", ""))
        End Try
    End Sub

End Class
