Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Public Class vwDASS21ChartData
    ''' <summary>
    ''' The inner join keeps only consultations that are linked to an appointment. COALESCE turns a
    ''' missing score into 0. Those three columns have no alias, so their names come only from the
    ''' properties added in GetData.
    ''' </summary>
    Private Shared strSQL As String = "SELECT TM1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], COALESCE(TM1.[CNumeric64], 0), COALESCE(TM1.[CNumeric65], 0), COALESCE(TM1.[CNumeric66], 0), TM1.[AppointmentGUID] FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID]) {0} {1} "
    ''' <summary>
    ''' The client GUID fills this {0} first, and the finished filter then fills strSQL's {0}. A
    ''' consultation qualifies when at least one of the three columns is above zero. For example, 5,
    ''' NULL, 0 is kept and charted as 5, 0, 0, while NULL, 0, 0 is dropped.
    ''' </summary>
    Private Shared whereString As String = " WHERE ((CNumeric64 IS NOT NULL AND CNumeric64 > 0) OR (CNumeric65 IS NOT NULL AND CNumeric65 > 0) OR (CNumeric66 IS NOT NULL AND CNumeric66 > 0)) AND T2.ClientGUID = '{0}' "
    Private Shared orderBy As String = " ORDER BY AppointmentDate"

    Private Shared uow As UnitOfWork

    Public Shared Function GetData(ByVal ClientGUID As Guid) As XPDataView

        ' Formats in two stages: the GUID goes into whereString, then the completed filter and the
        ' fixed date ordering go into strSQL.
        Dim _SelectedData As SelectedData = uow.ExecuteQuery(String.Format(strSQL, String.Format(whereString, ClientGUID.ToString), orderBy))

        Dim _result As New XPDataView

        _result.Properties.Add(New DataViewProperty("ConsultationGUID"))
        _result.Properties.Add(New DataViewProperty("ClientGUID"))
        ' Explicit Date and Decimal types give consumers typed values rather than untyped ones.
        _result.Properties.Add(New DataViewProperty("AppointmentDate", GetType(Date)))
        _result.Properties.Add(New DataViewProperty("CNumeric64", GetType(Decimal)))
        _result.Properties.Add(New DataViewProperty("CNumeric65", GetType(Decimal)))
        _result.Properties.Add(New DataViewProperty("CNumeric66", GetType(Decimal)))
        _result.Properties.Add(New DataViewProperty("AppointmentGUID"))
        _result.LoadData(_SelectedData)

        Return _result
    End Function

    Shared Sub New()
        uow = New UnitOfWork(XpoDefault.DataLayer)

    End Sub
End Class
