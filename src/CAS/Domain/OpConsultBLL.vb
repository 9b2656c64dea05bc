Namespace Cylaza.Mediware.CAS.Domain

    Public Class OpConsultBLL

        ''' <summary>The appointment with its patient; MeetingId is the meeting room of the appointment.</summary>
        Public Function GetAppointmentInfoByBkSlno(ByVal BkSlno As String, ByVal LhCode As String) As DataTable
            ' MeetingId is built from lh_code and bk_slno: lh_code TL with bk_slno 42 gives
            ' TeleConsult-TL-42, so one appointment always maps to the same room name. The inner
            ' joins mean an appointment whose patient or salutation row is absent returns no rows.
            Return DataAccess.GetDataTable("SELECT 'TeleConsult-' || a.lh_code || '-' || a.bk_slno AS MeetingId, a.adc_teleconsultid, a.adc_teleconsulttime, a.appdate," &
                " a.do_code, a.mh_code, a.pt_no, s.sac_alias, p.ptc_name, a.bk_slno, a.adc_teleconsult, p.ptc_email, p.ptc_mobile, a.apptime, a.don_token" &
                " FROM appointment a JOIN patient p ON p.pt_no = a.pt_no JOIN salutation s ON s.sac_code = p.sac_code" &
                " WHERE a.bk_slno = @p0 AND a.lh_code = @p1", BkSlno, LhCode)
        End Function

        ''' <summary>
        ''' Finds the doctor by do_code and mh_code, returning the salutation, the name and the
        ''' doc_teleconsultapp id, key and secret columns. An empty table means there is no such
        ''' doctor for that mh_code.
        ''' </summary>
        Public Function GetTeleConsultSettings(ByVal DoCode As String, ByVal MhCode As String) As DataTable
            Return DataAccess.GetDataTable("SELECT s.sac_alias, d.doc_name, d.doc_teleconsultappid, d.doc_teleconsultappkey, d.doc_teleconsultappsecret" &
                " FROM doctor d JOIN salutation s ON s.sac_code = d.sac_code WHERE d.do_code = @p0 AND d.mh_code = @p1", DoCode, MhCode)
        End Function

        ''' <summary>Stores the meeting and its time on the appointment; True when the appointment was updated.</summary>
        Public Function SaveTeleConsultInvitation(ByVal BkSlno As String, ByVal MhCode As String, ByVal MeetingId As String, ByVal ConsultTime As DateTime, ByVal UserCode As String, ByVal Remarks As String) As Boolean
            ' Values bind by position: BkSlno and MhCode go to the WHERE as @p0 and @p1, and
            ' MeetingId and ConsultTime go to @p2 and @p3.
            Return DataAccess.Execute("UPDATE appointment SET adc_teleconsultid = @p2, adc_teleconsulttime = @p3 WHERE bk_slno = @p0 AND mh_code = @p1",
                BkSlno, MhCode, MeetingId, ConsultTime) > 0
        End Function

    End Class

End Namespace
