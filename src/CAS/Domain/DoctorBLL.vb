Namespace Cylaza.Mediware.CAS.Domain

    Public Class DoctorBLL

        ''' <summary>The doctors that fit the criteria, whose fields are the names of DoctorDto's properties.</summary>
        Public Function Retrieve(ByVal crit As Cylaza.Mediware.CAS.Core.Criteria) As List(Of Cylaza.Mediware.CAS.Core.DoctorDto)
            Dim doctors As New List(Of Cylaza.Mediware.CAS.Core.DoctorDto)
            ' Wrapping the join in the derived table doctors lets Criteria name the aliased
            ' columns. With Add("DocName", "=", x, "") the SQL ends in " WHERE DocName = @p0" and
            ' crit.Values supplies x as p0. Empty criteria return every doctor that has a
            ' salutation row.
            Dim dt As DataTable = DataAccess.GetDataTable("SELECT * FROM (SELECT d.do_code AS DoCode, s.sac_alias AS Salutation, d.doc_name AS DocName" &
                " FROM doctor d JOIN salutation s ON s.sac_code = d.sac_code) doctors" & crit.WhereClause, crit.Values)
            For Each row As DataRow In dt.Rows
                doctors.Add(New Cylaza.Mediware.CAS.Core.DoctorDto With {.DoCode = row("DoCode"), .Salutation = row("Salutation"), .DocName = row("DocName")})
            Next
            Return doctors
        End Function

    End Class

End Namespace
