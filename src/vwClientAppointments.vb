Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Public Class vwClientAppointments
    ''' <summary>
    ''' Both inner joins mean an appointment appears only when its client and its practitioner user
    ''' both exist. Practitioner is built from the user's first name, a space and the last name. The
    ''' caller supplies the whole WHERE and ORDER BY text for {0} and {1}, keywords included.
    ''' </summary>
    Private Const strSQL As String = "
SELECT TM1.[ClientGUID], TM1.[AppointmentGUID], TM1.[AppointmentStartTime], TM1.[AppointmentCancelled], TM1.[AppointmentGLGUID], T2.[FriendlyClientID], T2.[PreferredName], T3.[UserFirstname] + ' ' + T3.[UserLastname] AS [Practitioner]
FROM [Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID] INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]
{0} {1}
"
    Private Shared whereString As String = ""
    Private Shared orderBy As String = ""
    Private Shared uow As UnitOfWork

    ''' <summary>
    ''' Returns the rows wrapped in an XPDataView whose property names follow the SELECT list in
    ''' order. GetSelectedData runs the same query but hands back the raw result.
    ''' </summary>
    Public Shared Function GetData(WhereClause As String, OrderByClause As String) As XPDataView
        whereString = WhereClause
        ' Both shared fields keep the last clauses passed in, and each call replaces them before
        ' building the query.
        orderBy = OrderByClause
        Dim _SelectedData As SelectedData = uow.ExecuteQuery(String.Format(strSQL, whereString, orderBy))

        Dim _result As New XPDataView

        _result.Properties.Add(New DataViewProperty("ClientGUID"))
        _result.Properties.Add(New DataViewProperty("AppointmentGUID"))
        _result.Properties.Add(New DataViewProperty("AppointmentStartTime"))
        _result.Properties.Add(New DataViewProperty("AppointmentCancelled"))
        _result.Properties.Add(New DataViewProperty("AppointmentGLGUID"))
        _result.Properties.Add(New DataViewProperty("FriendlyClientID"))
        _result.Properties.Add(New DataViewProperty("PreferredName"))
        _result.Properties.Add(New DataViewProperty("Practitioner"))

        _result.LoadData(_SelectedData)

        Return _result
    End Function

    Public Shared Function GetSelectedData(WhereClause As String, OrderByClause As String) As SelectedData
        whereString = WhereClause
        orderBy = OrderByClause
        ' VB names are case-insensitive, so the local strSql hides the strSQL constant. The
        ' class-qualified name is what reaches the template here.
        Dim strSql As String = String.Format(vwClientAppointments.strSQL, whereString, orderBy)
        Return uow.ExecuteQuery(strSql)
    End Function

    Shared Sub New()
        ' Created once, when the class is first used, and shared by both query methods.
        uow = New UnitOfWork(XpoDefault.DataLayer)

    End Sub
End Class
