Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Doctor row from DoctorBLL.Retrieve; Criteria fields name these properties.
    ''' </summary>
    Public Class DoctorDto
        Public Property DoCode As String
        Public Property Salutation As String
        Public Property DocName As String
    End Class

End Namespace
