''' <summary>
''' Check the HTML of the invitation screen: the labels it shows for an appointment and whether the
''' Send button is disabled. A token appointment and a time appointment open with Send enabled. A
''' missing, non-teleconsultation or past appointment shows a warning and disables Send. A request
''' without a session is redirected to sign-in.
''' </summary>
Public Class ScreenTests

    Private Shared Function SendDisabled(ByVal html As String) As Boolean
        ' Matches only when disabled follows the name inside the same input tag, so the check
        ' depends on that attribute order.
        Return Regex.IsMatch(html, "<input name=""btnSendNow""[^>]*disabled=""disabled""")
    End Function

    <Fact>
    Public Sub ShowsTheAppointmentWithSendEnabled()
        Dim appDate As Date = Date.Today.AddDays(1)
        Dim tokenSlno As String = AddAppointment(appDate, Nothing)
        ' Same date, with 14.5 hours added for 02:30 PM, while tokenSlno has no time.
        Dim timeSlno As String = AddAppointment(appDate, appDate.AddHours(14.5))
        Dim client As HttpClient = SignedIn()

        Dim html As String = OpenScreen(client, tokenSlno)
        Assert.Contains("id=""lblPatientID"" class=""row data"">" & tokenSlno & "<", html)
        Assert.Contains("id=""lblPatientName"" class=""row data"">Ms. Asha " & tokenSlno & "<", html)
        Assert.Contains("id=""lblDoctor"" class=""row data"">Dr. Varma " & tokenSlno & "<", html)
        Assert.Contains("id=""lblAppDate"" class=""row data"">" & appDate.ToString("dd/MM/yyyy") & "<", html)
        ' With a NULL apptime the screen shows the Token caption and the don_token value 12 that
        ' AddAppointment stores.
        Assert.Contains("id=""lblTokenCaption"" class=""row"">Token<", html)
        Assert.Contains("id=""lblToken"" class=""row data"">12<", html)
        Assert.Contains("paramData.BkSlno = '" & tokenSlno & "'", html)
        Assert.False(SendDisabled(html))

        html = OpenScreen(client, timeSlno)
        ' With an apptime the caption becomes Time, and the consult time box starts at the same
        ' 02:30 PM.
        Assert.Contains("id=""lblTokenCaption"" class=""row"">Time<", html)
        Assert.Contains("id=""lblToken"" class=""row data"">02:30 PM<", html)
        Assert.Matches("id=""txtConsultTime""[^>]*value=""02:30 PM""", html)
        Assert.False(SendDisabled(html))
    End Sub

    <Fact>
    Public Sub ShowsWhyAnAppointmentCannotBeOpened()
        Dim client As HttpClient = SignedIn()
        ' Each URL maps to the warning it must produce. The first has no parameters, the third
        ' appointment stores adc_teleconsult N, and the fourth is dated yesterday.
        Dim cases As New Dictionary(Of String, String) From {
            {"EMR/TeleConsultInvitation.aspx", "Invalid Appointment"},
            {"EMR/TeleConsultInvitation.aspx?BkSlno=NOSUCH&LhCode=TL", "Invalid Appointment"},
            {"EMR/TeleConsultInvitation.aspx?BkSlno=" & AddAppointment(Date.Today.AddDays(1), Nothing, "N") & "&LhCode=TL", "Appointment is not a teleconsultation"},
            {"EMR/TeleConsultInvitation.aspx?BkSlno=" & AddAppointment(Date.Today.AddDays(-1), Nothing) & "&LhCode=TL", "You cannot send invitation for past appointments"}}
        For Each item As KeyValuePair(Of String, String) In cases
            Dim html As String = client.GetStringAsync(item.Key).Result
            Assert.Contains("ShowError('Warning','" & item.Value & "');", html)
            Assert.True(SendDisabled(html), item.Key)
        Next
    End Sub

    <Fact>
    Public Sub SendsAUserWithoutSessionToSignIn()
        ' Redirects are not followed, so the 302 status and its Location header can be read.
        Using client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}) With {.BaseAddress = SiteUrl}
            Dim response As HttpResponseMessage = client.GetAsync("EMR/TeleConsultInvitation.aspx?BkSlno=1&LhCode=TL").Result
            Assert.Equal(Net.HttpStatusCode.Found, response.StatusCode)
            ' The Location is unescaped before the comparison, so the check holds whether or not
            ' ReturnUrl is percent-encoded.
            Assert.Equal("/Login.ashx?ReturnUrl=/EMR/TeleConsultInvitation.aspx?BkSlno=1&LhCode=TL", Uri.UnescapeDataString(response.Headers.Location.OriginalString))
        End Using
    End Sub

End Class
