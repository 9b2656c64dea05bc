Namespace Cylaza.Mediware.TeleConsultation

    Public Class TeleConsultation

        ''' <summary>Creates the meeting. A Jitsi meeting is the room named by MeetingId and needs no server call.</summary>
        Public Function GenerateInvitation(ByVal info As TeleConsultInfo, ByVal meeting As TeleConsultMeeting) As TeleConsultMeeting
            Return GetMeetingInfo(info, meeting)
        End Function

        ''' <summary>Fills MeetingJoinUrl for the meeting's MeetingId; Success is False for an app other than JITSI (the default).</summary>
        Public Function GetMeetingInfo(ByVal info As TeleConsultInfo, ByVal meeting As TeleConsultMeeting) As TeleConsultMeeting
            Dim app As String = If(String.IsNullOrEmpty(info.TeleConsultApp), "JITSI", info.TeleConsultApp)
            meeting.Success = app.ToUpper() = "JITSI"
            If meeting.Success Then
                meeting.MeetingJoinUrl = info.TeleConsultAppUrl.TrimEnd("/"c) & "/" & meeting.MeetingId
            Else
                meeting.ResponseMessage = "Teleconsultation app " & app & " is not supported"
            End If
            Return meeting
        End Function

    End Class

End Namespace
