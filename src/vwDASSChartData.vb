Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Public Class vwDASSChartData
    ''' <summary>
    ''' Consultations without an appointment are dropped by the inner join. The three score columns
    ''' are unaliased and null-coalesced to 0, so the properties in GetData supply their names by
    ''' position.
    ''' </summary>
    Private Shared strSQL As String = "SELECT TM1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], COALESCE(TM1.[CNumeric61], 0), COALESCE(TM1.[CNumeric62], 0), COALESCE(TM1.[CNumeric63], 0), TM1.[AppointmentGUID] FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID]) {0} {1} "
    ''' <summary>
    ''' This filter is itself a template: the client GUID fills {0} before the text is placed into
    ''' strSQL. A row needs at least one of the three columns above zero. Values 0, 3 and NULL are
    ''' returned as 0, 3, 0.
    ''' </summary>
    Private Shared whereString As String = " WHERE ((CNumeric61 IS NOT NULL AND CNumeric61 > 0) OR (CNumeric62 IS NOT NULL AND CNumeric62 > 0) OR (CNumeric63 IS NOT NULL AND CNumeric63 > 0)) AND T2.ClientGUID = '{0}'"
    Private Shared orderBy As String = " ORDER BY AppointmentDate"

    Private Shared uow As UnitOfWork

    Public Shared Function GetData(ByVal ClientGuid As Guid) As XPDataView

        ' whereString is never reassigned, so every call starts from the same template and filters
        ' only the client passed in.
        Dim _SelectedData As SelectedData = uow.ExecuteQuery(String.Format(strSQL, String.Format(whereString, ClientGuid.ToString), orderBy))

        Dim _result As New XPDataView

        _result.Properties.Add(New DataViewProperty("ConsultationGUID"))
        _result.Properties.Add(New DataViewProperty("ClientGUID"))
        ' The date and the three score columns are typed explicitly so charts receive Date and
        ' Decimal values.
        _result.Properties.Add(New DataViewProperty("AppointmentDate", GetType(Date)))
        _result.Properties.Add(New DataViewProperty("CNumeric61", GetType(Decimal)))
        _result.Properties.Add(New DataViewProperty("CNumeric62", GetType(Decimal)))
        _result.Properties.Add(New DataViewProperty("CNumeric63", GetType(Decimal)))
        _result.Properties.Add(New DataViewProperty("AppointmentGUID"))
        _result.LoadData(_SelectedData)

        Return _result
    End Function

    Shared Sub New()
        uow = New UnitOfWork(XpoDefault.DataLayer)

    End Sub
End Class
