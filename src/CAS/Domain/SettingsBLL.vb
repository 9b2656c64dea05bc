Namespace Cylaza.Mediware.CAS.Domain

    Public Class SettingsBLL

        ''' <summary>
        ''' Selects smstemplate and moc_desc of the service_param row for this module and parameter
        ''' name; no match gives an empty table.
        ''' </summary>
        Public Function GetServiceParam(ByVal ModuleCode As String, ByVal ParamName As String) As DataTable
            Return DataAccess.GetDataTable("SELECT smstemplate, moc_desc FROM service_param WHERE module_code = @p0 AND param_name = @p1", ModuleCode, ParamName)
        End Function

    End Class

End Namespace
