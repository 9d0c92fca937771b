' Builds an XPView over InvoicesItems for one general ledger GUID, returning the distinct pairs of
' referenced client GUID and ledger GUID on a new session.
Imports MPLicense.Config
Imports DevExpress.Xpo

Public Class vwThirdPartyInvoiceClients
    Public Shared Function GetList(ByVal InvoiceGUID As Guid) As XPView

        Dim x As New Session(XpoDefault.DataLayer)
        Dim vw As New XPView(x, GetType(InvoicesItems))
        vw.CriteriaString = "[GeneralLedger].[GLGUID] = '" & InvoiceGUID.ToString & "'"
        ' specify only the minimum columns needed
        With vw
            ' Both columns are grouped as well as fetched, so each referenced client appears once
            ' per matching ledger GUID.
            .Properties.AddRange(New ViewProperty() {New ViewProperty("InvoiceItemReferencedClientGUID", SortDirection.None, "[InvoiceItemReferencedClientGUID]", True, True) _
                                                     , New ViewProperty("GLGUID", SortDirection.None, "[GeneralLedger].[GLGUID]", True, True) _
                                                     })
        End With
        Return vw

    End Function
End Class
