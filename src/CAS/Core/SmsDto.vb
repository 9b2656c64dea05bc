Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' GenFunction.SendSMS inserts it into sms_queue; MultiHospitalCode fills mh_code and
    ''' ModuleCode fills module_code.
    ''' </summary>
    Public Class SmsDto
        Public Property Message As String
        Public Property MobileNo As String
        Public Property MessageType As String
        Public Property MultiHospitalCode As String
        Public Property ModuleCode As String
    End Class

End Namespace
