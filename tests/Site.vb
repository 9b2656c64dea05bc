''' <summary>The started site, its database and its mail pickup folder, as the tests reach them.</summary>
Public Module Site
    Public ReadOnly SrcDir As String = IO.Path.GetFullPath(IO.Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src"))
    Private ReadOnly WebConfig As XDocument = XDocument.Load(IO.Path.Combine(SrcDir, "Web.config"))
    Private ReadOnly ConnectionString As String = WebConfig...<connectionStrings>.<add>.First().@connectionString
    Public ReadOnly MeetingUrl As String = WebConfig...<appSettings>.<add>.First(Function(setting) setting.@key = "TeleConsultUrl").@value
    Public ReadOnly SiteUrl As New Uri("http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080") & "/")

    ''' <summary>Runs the SQL with the values as @p0, @p1, ...; returns the first column of the first row.</summary>
    Public Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using connection As New NpgsqlConnection(ConnectionString), command As New NpgsqlCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            connection.Open()
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The meeting saved on the appointment (DBNull while none is).</summary>
    Public Function MeetingIdOf(ByVal bkSlno As String) As Object
        Return Query("SELECT adc_teleconsultid FROM appointment WHERE bk_slno = @p0", bkSlno)
    End Function

    ''' <summary>
    ''' Adds a patient, a doctor of hospital TH and an appointment of theirs at location TL, all named by one new key,
    ''' which is the appointment's BkSlno. A NULL appTime makes it a token appointment.
    ''' </summary>
    Public Function AddAppointment(ByVal appDate As Date, ByVal appTime As Object, Optional ByVal teleConsult As String = "Y") As String
        Dim key As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 10)
        Query("INSERT INTO salutation VALUES ('TMS', 'Ms.'), ('TDR', 'Dr.') ON CONFLICT DO NOTHING")
        Query("INSERT INTO patient VALUES (@p0, 'TMS', 'Asha ' || @p0, @p0 || '@example.com', '98' || @p0)", key)
        Query("INSERT INTO doctor (do_code, mh_code, sac_code, doc_name) VALUES (@p0, 'TH', 'TDR', 'Varma ' || @p0)", key)
        Query("INSERT INTO appointment (bk_slno, lh_code, mh_code, pt_no, do_code, appdate, apptime, don_token, adc_teleconsult)" &
              " VALUES (@p0, 'TL', 'TH', @p0, @p0, @p1, @p2, 12, @p3)", key, appDate, appTime, teleConsult)
        Return key
    End Function

    ''' <summary>A client signed in through the sign-in stand-in with HoCode TH.</summary>
    Public Function SignedIn() As HttpClient
        Dim client As New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer}) With {.BaseAddress = SiteUrl}
        client.GetAsync("Login.ashx?HoCode=TH&ReturnUrl=%2F").Result.Dispose()
        Return client
    End Function

    Public Function OpenScreen(ByVal client As HttpClient, ByVal bkSlno As String) As String
        Return client.GetStringAsync("EMR/TeleConsultInvitation.aspx?BkSlno=" & bkSlno & "&LhCode=TL").Result
    End Function

    ''' <summary>Calls the page method as the Send button does; returns its answer.</summary>
    Public Function SendInvitation(ByVal client As HttpClient, ByVal bkSlno As String, ByVal consultTime As String, ByVal invType As String, ByVal invTo As String) As String
        Dim paramData As New Dictionary(Of String, String) From {{"BkSlno", bkSlno}, {"LhCode", "TL"}, {"ConsultTime", consultTime}, {"invType", invType}, {"invTo", invTo}}
        Dim content As New StringContent(JsonSerializer.Serialize(New With {paramData}), Text.Encoding.UTF8, "application/json")
        Dim answer As String = client.PostAsync("EMR/TeleConsultInvitation.aspx/SendInvitation", content).Result.Content.ReadAsStringAsync().Result
        Return JsonDocument.Parse(answer).RootElement.GetProperty("d").GetString()
    End Function

    ''' <summary>The mails in the pickup folder that are addressed to the address.</summary>
    Public Function MailsTo(ByVal address As String) As List(Of String)
        Return IO.Directory.GetFiles(IO.Path.Combine(SrcDir, "App_Data", "Mail"), "*.eml").Select(AddressOf IO.File.ReadAllText).Where(Function(mail) mail.Contains("To: " & address & vbCrLf)).ToList()
    End Function
End Module
