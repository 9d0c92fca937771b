Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Public Class vwClientAddressExport

    ''' <summary>
    ''' Address rows drive the query. The inner joins drop any address whose postcode, or that
    ''' postcode's state region, has no match. The left join keeps addresses that have no client,
    ''' and their client columns come back null. Placeholders {0} and {1} receive the filter and the
    ''' ordering exactly as given, so a filter must bring its own WHERE keyword and reach columns
    ''' through the aliases TM1, T2, T3 and T4.
    ''' </summary>
    Private Shared strSQL As String = "SELECT TM1.[AddressGUID], TM1.[ClientGUID], T4.[FriendlyClientID], T4.[FirstName], T4.[LastName], T4.[DateOfBirth], T4.[Gender], T4.[MailingList], T4.[ClientEntryTypeID], T4.[ThirdPartyBillableGUID], TM1.[AddressLine1], TM1.[AddressLine2], T2.[Postcode], T2.[Suburb], T3.[StateRegion], TM1.[AddressTypeGUID], T4.[PreferredName], TM1.[PostcodeGUID], T2.[StateID] FROM ((([Address] TM1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = TM1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID]) {0} {1}"
    ''' <summary>
    ''' Holds the most recent WhereClause between calls, but GetData overwrites it before every
    ''' query, so no earlier filter carries over.
    ''' </summary>
    Private Shared whereString As String = ""
    ''' <summary>
    ''' Nothing in this class assigns orderBy, so {1} always becomes empty and rows come back in
    ''' whatever order the database returns them.
    ''' </summary>
    Private Shared orderBy As String = ""

    Private Shared uow As UnitOfWork

    Public Shared Function GetData(ByVal WhereClause As String) As XPDataView
        ' An empty WhereClause leaves the query unfiltered, so every address that survives the
        ' joins is returned.
        whereString = WhereClause
        Dim _SelectedData As SelectedData = uow.ExecuteQuery(String.Format(strSQL, whereString, orderBy))

        Dim _result As New XPDataView

        ' LoadData fills these properties from the result columns by position, so this list must
        ' keep the same order as the SELECT list. A new column has to be added at the same index
        ' in both places.
        _result.Properties.Add(New DataViewProperty("AddressGUID"))
        _result.Properties.Add(New DataViewProperty("ClientGUID"))
        _result.Properties.Add(New DataViewProperty("FriendlyClientID"))
        _result.Properties.Add(New DataViewProperty("FirstName"))
        _result.Properties.Add(New DataViewProperty("LastName"))
        _result.Properties.Add(New DataViewProperty("DateOfBirth"))
        _result.Properties.Add(New DataViewProperty("Gender"))
        _result.Properties.Add(New DataViewProperty("MailingList"))
        _result.Properties.Add(New DataViewProperty("ClientEntryTypeID"))
        _result.Properties.Add(New DataViewProperty("ThirdPartyBillableGUID"))
        _result.Properties.Add(New DataViewProperty("AddressLine1"))
        _result.Properties.Add(New DataViewProperty("AddressLine2"))
        _result.Properties.Add(New DataViewProperty("Postcode"))
        _result.Properties.Add(New DataViewProperty("Suburb"))
        _result.Properties.Add(New DataViewProperty("StateRegion"))
        _result.Properties.Add(New DataViewProperty("AddressTypeGUID"))
        _result.Properties.Add(New DataViewProperty("PreferredName"))
        _result.Properties.Add(New DataViewProperty("PostcodeGUID"))
        _result.Properties.Add(New DataViewProperty("StateID"))
        _result.LoadData(_SelectedData)

        Return _result
    End Function

    Shared Sub New()
        ' The shared constructor runs before the first GetData call, so XpoDefault.DataLayer must
        ' already be configured by then. The single unit of work is shared by every later call.
        uow = New UnitOfWork(XpoDefault.DataLayer)

    End Sub
End Class
