Public Class GenFunction

    Public Function GetConfiguration(ByVal key As String) As String
        Return System.Configuration.ConfigurationManager.AppSettings(key)
    End Function

    Public Function ConvertToDate(ByVal text As String, ByRef value As DateTime, ByVal format As String) As Boolean
        Return DateTime.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
    End Function

    Public Function GetDateString(ByVal value As DateTime, ByVal format As String) As String
        Return value.ToString(format, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Sends an HTML mail as Web.config's system.net/mailSettings say; a failure is logged and gives False.</summary>
    Public Function SendMail(ByVal toAddress As String, ByVal subject As String, ByVal body As String, ByVal cc As String, ByVal bcc As String) As Boolean
        Try
            Using message As New System.Net.Mail.MailMessage(), client As New System.Net.Mail.SmtpClient()
                message.To.Add(toAddress)
                If cc <> "" Then message.CC.Add(cc)
                If bcc <> "" Then message.Bcc.Add(bcc)
                message.Subject = subject
                message.Body = body
                message.IsBodyHtml = True
                ' Mono's SmtpClient takes the host and the sender from mailSettings, but not how the mail is delivered.
                Dim settings As System.Net.Configuration.SmtpSection = System.Configuration.ConfigurationManager.GetSection("system.net/mailSettings/smtp")
                client.DeliveryMethod = settings.DeliveryMethod
                If client.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.SpecifiedPickupDirectory Then
                    client.PickupDirectoryLocation = IO.Path.Combine(HttpRuntime.AppDomainAppPath, settings.SpecifiedPickupDirectory.PickupDirectoryLocation)
                End If
                client.Send(message)
            End Using
            Return True
        Catch ex As Exception
            AddToLogFile("Method : SendMail , Exception: " & ex.Message, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>Queues the SMS in sms_queue, from which the hospital's SMS gateway service sends it.</summary>
    Public Function SendSMS(ByVal sms As Cylaza.Mediware.CAS.Core.SmsDto) As Boolean
        Return Cylaza.Mediware.CAS.Domain.DataAccess.Execute("INSERT INTO sms_queue (mobile_no, message, message_type, mh_code, module_code) VALUES (@p0, @p1, @p2, @p3, @p4)",
            sms.MobileNo, sms.Message, sms.MessageType, sms.MultiHospitalCode, sms.ModuleCode) = 1
    End Function

    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal moduleCode As String)
        IO.File.AppendAllText(HttpContext.Current.Server.MapPath("~/App_Data/ErrorLog.txt"),
            String.Join(" | ", Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), userCode, moduleCode, message, ex.ToString) & Environment.NewLine)
    End Sub

    ''' <summary>Sends a user whose session holds no HoCode to the sign-in page (appSettings LoginUrl), which returns to this page.</summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session("HoCode") Is Nothing Then
            context.Response.Redirect(GetConfiguration("LoginUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
        End If
    End Sub

    ''' <summary>Runs the script when the page loads, registered through the page's ScriptManager or through ClientScript.</summary>
    Public Sub RunScript(ByVal page As System.Web.UI.Page, ByVal script As String, ByVal useScriptManager As Boolean)
        ' The startup scripts are written one after another into one block, so each must end its statement.
        script &= ";"
        If useScriptManager Then
            System.Web.UI.ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
        Else
            page.ClientScript.RegisterStartupScript(page.GetType(), script, script, True)
        End If
    End Sub

End Class
