Option Strict On
Option Explicit On

Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwClientEmailExport

    ''' <summary>
    ''' {0} takes the caller's where text and {1} the order text. The inner join lists a client once
    ''' per Email row and drops clients with no email, and the subquery gives each client's latest
    ''' past appointment that is not cancelled, or NULL when there is none.
    ''' </summary>
    Private Shared strSQL As String = "SELECT " + _
                "T4.[ClientGUID], " + _
                "T4.[FirstName], " + _
                "T4.[LastName], " + _
                "TM1.[EmailAddress], " + _
                "TM1.[PrimaryEmail], " + _
                "(SELECT MAX(T5.[AppointmentStartTime]) FROM [Appointments] T5 WHERE T5.[ClientGUID] = T4.[ClientGUID] AND T5.[AppointmentStartTime] < GETDATE() AND T5.[AppointmentCancelled] <> 1), " + _
                "T4.[MailingList], " + _
                "T4.[FriendlyClientID], " + _
                "T4.[PreferredName] " + _
          "FROM ([Email] TM1 INNER JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID]) {0} {1}"


    Private Shared whereString As String = ""
    Private Shared orderBy As String = ""

    Private Shared uow As New UnitOfWork(XpoDefault.DataLayer)


    ''' <summary>
    ''' Get data from view vwClientEmailExport
    ''' </summary>
    Public Shared Function GetData(ByVal WhereClause As String) As XPDataView

        ' Kept in a shared field that each call overwrites; the text is inserted verbatim, so it
        ' must carry its own WHERE keyword, or be empty to return all rows.
        whereString = WhereClause

        Dim rdr As SelectedData = uow.ExecuteQuery(String.Format(strSQL, whereString, orderBy))

        Dim view As New XPDataView()
        view.Properties.Add(New DataViewProperty("ClientGUID"))
        view.Properties.Add(New DataViewProperty("FirstName"))
        view.Properties.Add(New DataViewProperty("LastName"))
        view.Properties.Add(New DataViewProperty("EmailAddress"))
        view.Properties.Add(New DataViewProperty("PrimaryEmail"))
        ' The subquery column has no name in the SQL and reaches this property only by its
        ' position.
        view.Properties.Add(New DataViewProperty("LastAppointmentDate"))
        view.Properties.Add(New DataViewProperty("MailingList"))
        view.Properties.Add(New DataViewProperty("FriendlyClientID"))
        view.Properties.Add(New DataViewProperty("PreferredName"))

        view.LoadData(rdr)
        Return view
    End Function

End Class
