' Reads a client's ClientAccess rows with CanAccess = 1 through one shared unit of work, returned
' as an XPDataView or as raw SelectedData.
Imports DevExpress.Data.Filtering

Public Class vwClientAccess

    Private Shared uow As DevExpress.Xpo.UnitOfWork = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)

    ''' <summary>
    ''' The single placeholder receives the client GUID text inside quotes.
    ''' </summary>
    Private Shared strPermittedSQL As String = "SELECT [ClientAccessGUID],[ClientGUID],[UserID],[PrimaryPractitioner] FROM [ClientAccess] WHERE ClientGUID = '{0}' AND CanAccess = 1"


    Private Shared whereString As String = ""
    Private Shared orderBy As String = ""

    Public Shared Function GetPermittedData(ClientGUID As Guid) As DevExpress.Xpo.XPDataView

        ' Guid.ToString gives the hyphenated form, which fits the quoted placeholder.
        Dim sd As DevExpress.Xpo.DB.SelectedData = uow.ExecuteQuery(String.Format(strPermittedSQL, ClientGUID.ToString))

        Dim view As New DevExpress.Xpo.XPDataView

        ' Columns follow the order of the SELECT list, so each loaded value lands under its own
        ' name.
        view.Properties.Add(New DevExpress.Xpo.DataViewProperty("ClientAccessGUID"))
        view.Properties.Add(New DevExpress.Xpo.DataViewProperty("ClientGUID"))
        view.Properties.Add(New DevExpress.Xpo.DataViewProperty("UserID"))
        view.Properties.Add(New DevExpress.Xpo.DataViewProperty("PrimaryPractitioner"))

        view.LoadData(sd)

        Return view

    End Function

    Public Shared Function GetSelectedData(ByVal WhereClause As String, ByVal OrderByClause As String) As DevExpress.Xpo.DB.SelectedData

        ' WhereClause is kept in a shared field and placed into the same GUID placeholder, so it
        ' is expected to be client GUID text.
        whereString = WhereClause
        orderBy = OrderByClause

        Dim sql As String = String.Format(strPermittedSQL, whereString)

        Return uow.ExecuteQuery(sql)

    End Function

End Class
