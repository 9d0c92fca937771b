Imports DevExpress.Xpo
Public Class vwInvoiceList
    ''' <summary>
    ''' Lists general ledger entries with transaction type 2, returning only GLGUID and GLID, sorted
    ''' ascending by GLID. Each call opens a new Session over the default data layer.
    ''' </summary>
    Public Shared Function GetList() As XPView
        Dim NewSession As New Session(XpoDefault.DataLayer)
        Dim oxpv As New XPView(NewSession, GetType(GeneralLedger))

        oxpv.CriteriaString = "[GLTransactionTypeID] = 2"
        oxpv.Properties.AddRange(New ViewProperty() {New ViewProperty("GLGUID", SortDirection.None, "[GLGUID]", False, True),
                            New ViewProperty("GLID", SortDirection.Ascending, "[GLID]", False, True)})

        Return oxpv
    End Function
End Class
