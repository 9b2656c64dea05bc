Namespace Cylaza.Mediware.TeleConsultation

    ''' <summary>The doctor's account at the teleconsultation app, and the app's address.</summary>
    Public Class TeleConsultInfo
        Public Property OwnerId As String
        Public Property OwnerKey As String
        Public Property OwnerSecret As String
        Public Property TeleConsultApp As String
        Public Property TeleConsultAppUrl As String
    End Class

End Namespace
