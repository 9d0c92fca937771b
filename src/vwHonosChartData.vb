Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Public Class vwHonosChartData
    ''' <summary>
    ''' There is a single score column and no COALESCE. The filter already excludes null and zero
    ''' values, so every returned CNumeric20 is positive.
    ''' </summary>
    Private Shared strSQL As String = "SELECT TM1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], TM1.[CNumeric20], TM1.[AppointmentGUID] FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID]) {0} {1} "
    ''' <summary>
    ''' ClientGUID goes into {0} here first, and the completed filter then fills strSQL's {0}.
    ''' </summary>
    Private Shared whereString As String = " WHERE (CNumeric20 IS NOT NULL AND CNumeric20 > 0) AND T2.[ClientGUID] = '{0}' "
    Private Shared orderBy As String = " ORDER BY AppointmentDate"

    Private Shared uow As UnitOfWork

    Public Shared Function GetData(ByVal ClientGUID As Guid) As XPDataView

        ' Results are ordered by appointment date, and only consultations with an appointment
        ' appear because of the inner join.
        Dim _SelectedData As SelectedData = uow.ExecuteQuery(String.Format(strSQL, String.Format(whereString, ClientGUID.ToString), orderBy))

        Dim _result As New XPDataView

        _result.Properties.Add(New DataViewProperty("ConsultationGUID"))
        _result.Properties.Add(New DataViewProperty("ClientGUID"))
        _result.Properties.Add(New DataViewProperty("AppointmentDate", GetType(Date)))
        _result.Properties.Add(New DataViewProperty("CNumeric20", GetType(Decimal)))
        _result.Properties.Add(New DataViewProperty("AppointmentGUID"))
        _result.LoadData(_SelectedData)

        Return _result
    End Function

    Shared Sub New()
        uow = New UnitOfWork(XpoDefault.DataLayer)

    End Sub
End Class
