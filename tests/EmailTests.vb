''' <summary>
''' Drive the invitation page's SendInvitation method over HTTP with invitation type E, then read
''' the mails written to the pickup folder. One test checks the first send: it saves a meeting and
''' the consult time, and the mail carries names, date, time and join link. A second send must reuse
''' the saved meeting and its first time. The other test checks the error answers, and checks that
''' no meeting is saved after them.
''' </summary>
Public Class EmailTests

    <Fact>
    Public Sub MailsTheJoinLinkAndReusesTheMeeting()
        Dim appDate As Date = Date.Today.AddDays(1)
        Dim bkSlno As String = AddAppointment(appDate, Nothing)
        Dim client As HttpClient = SignedIn()
        Dim invTo As String = bkSlno.ToLower() & ".first@example.com"

        Assert.Equal("True", SendInvitation(client, bkSlno, "10:30 AM", "E", invTo))
        Dim meetingId As String = MeetingIdOf(bkSlno)
        Assert.False(String.IsNullOrEmpty(meetingId))
        ' 10:30 AM on appDate is appDate plus 10.5 hours, so the entered time is stored on the
        ' appointment's own date.
        Assert.Equal(appDate.AddHours(10.5), Query("SELECT adc_teleconsulttime FROM appointment WHERE bk_slno = @p0", bkSlno))
        Dim mail As String = MailsTo(invTo).Single()
        For Each text As String In {"Ms. Asha " & bkSlno, "Dr. Varma " & bkSlno, appDate.ToString("dd/MM/yyyy"), "10:30 AM", MeetingUrl & "/" & meetingId}
            Assert.Contains(text, mail)
        Next

        ' Sent again, the invitation is for the saved meeting and its time.
        invTo = bkSlno.ToLower() & ".again@example.com"
        Assert.Equal("True", SendInvitation(client, bkSlno, "11:45 AM", "E", invTo))
        Assert.Equal(meetingId, CStr(MeetingIdOf(bkSlno)))
        mail = MailsTo(invTo).Single()
        Assert.Contains(MeetingUrl & "/" & meetingId, mail)
        ' The mail still shows the saved 10:30 AM, not the 11:45 AM sent this time.
        Assert.Contains("10:30 AM", mail)
    End Sub

    <Fact>
    Public Sub AnswersWhyNothingWasSent()
        Dim bkSlno As String = AddAppointment(Date.Today.AddDays(1), Nothing)
        Dim client As HttpClient = SignedIn()
        Assert.Equal("Invalid consultation time", SendInvitation(client, bkSlno, "", "E", "nobody@example.com"))
        Assert.Equal("Failed to find appointment", SendInvitation(client, "NOSUCH", "10:30 AM", "E", "nobody@example.com"))
        Assert.Equal("Invalid parameters", SendInvitation(client, "", "10:30 AM", "E", "nobody@example.com"))
        Assert.IsType(Of DBNull)(MeetingIdOf(bkSlno))
    End Sub

End Class
