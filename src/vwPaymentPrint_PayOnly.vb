Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Public Class vwPaymentPrint_PayOnly
    ''' <summary>
    ''' General ledger rows drive the query, and the inner join keeps only entries whose client
    ''' exists. UserFirstName and UserLastName come from the user recorded in the client's
    ''' ClientLastUpdatedBy, not from GLEntryCreatedBy, and are null when no user matches.
    ''' PaymentType is null when the entry's payment type has no match.
    ''' </summary>
    Private Shared strSQL As String = "SELECT TM1.[GLGUID], TM1.[ClientGUID], TM1.[GLAmount], TM1.[GLTransactionDateTime], TM1.[GLPaymentTypeGUID], T4.[PaymentType], TM1.[GLTransactionNotes], TM1.[GLEntryCreatedBy], T3.[UserFirstName], T3.[UserLastName], TM1.[GLLocationID], TM1.[GLID], T2.[FriendlyClientID], T2.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, T2.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID, T2.[LastName], T2.[FirstName] FROM ((([GeneralLedger] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = T2.[ClientLastUpdatedBy]) LEFT JOIN [PaymentTypes] T4 ON T4.[PaymentTypeGUID] = TM1.[GLPaymentTypeGUID]) {0} {1} "
    Private Shared whereString As String = ""
    ''' <summary>
    ''' Nothing in this class assigns orderBy, so {1} stays empty and no ordering is applied.
    ''' </summary>
    Private Shared orderBy As String = ""

    Private Shared uow As UnitOfWork

    Public Shared Function GetData(ByVal WhereClause As String) As XPDataView
        ' WhereClause replaces {0} as given, so it must include the WHERE keyword. Where names
        ' appear in more than one table, columns need alias qualification, for example
        ' TM1.[ClientGUID].
        whereString = WhereClause
        Dim _SelectedData As SelectedData = uow.ExecuteQuery(String.Format(strSQL, whereString, orderBy))

        Dim _result As New XPDataView

        ' These properties are filled from the result columns by position, so their order must
        ' match the SELECT list exactly.
        _result.Properties.Add(New DataViewProperty("GLGUID"))
        _result.Properties.Add(New DataViewProperty("ClientGUID"))
        _result.Properties.Add(New DataViewProperty("GLAmount"))
        _result.Properties.Add(New DataViewProperty("GLTransactionDateTime"))
        _result.Properties.Add(New DataViewProperty("GLPaymentTypeGUID"))
        _result.Properties.Add(New DataViewProperty("PaymentType"))
        _result.Properties.Add(New DataViewProperty("GLTransactionNotes"))
        _result.Properties.Add(New DataViewProperty("GLEntryCreatedBy"))
        _result.Properties.Add(New DataViewProperty("UserFirstName"))
        _result.Properties.Add(New DataViewProperty("UserLastName"))
        _result.Properties.Add(New DataViewProperty("GLLocationID"))
        _result.Properties.Add(New DataViewProperty("GLID"))
        _result.Properties.Add(New DataViewProperty("FriendlyClientID"))
        _result.Properties.Add(New DataViewProperty("ClientLastUpdatedBy"))
        _result.Properties.Add(New DataViewProperty("PreferredPaymentTypeGUID"))
        _result.Properties.Add(New DataViewProperty("LastName"))
        _result.Properties.Add(New DataViewProperty("FirstName"))

        _result.LoadData(_SelectedData)

        Return _result
    End Function

    Shared Sub New()
        ' Created when the class is first used, so XpoDefault.DataLayer must be set up before the
        ' first GetData call.
        uow = New UnitOfWork(XpoDefault.DataLayer)

    End Sub
End Class
