Namespace Cylaza.Mediware.TeleConsultation

    ''' <summary>
    ''' TeleConsultation.GetMeetingInfo takes this object, sets Success, fills either MeetingJoinUrl
    ''' or ResponseMessage on it, and returns the same instance.
    ''' </summary>
    Public Class TeleConsultMeeting
        Public Property PatientID As String
        Public Property PatientName As String
        Public Property DoctorName As String
        Public Property MeetingSubject As String
        Public Property StartTime As DateTime
        Public Property Duration As Integer
        Public Property Password As String
        ''' <summary>
        ''' Room name appended to the app URL to form MeetingJoinUrl.
        ''' </summary>
        Public Property MeetingId As String
        Public Property MeetingJoinUrl As String
        Public Property Success As Boolean
        Public Property ResponseMessage As String
    End Class

End Namespace
