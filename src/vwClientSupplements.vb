' Builds an XPView of one client's supplements, showing each supplement's description, read
' through the Supplements reference, and its quantity.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwClientSupplements

  Public Shared Function GetList(ClientGUID As System.Guid) As XPView

    Dim uow As New Session(XpoDefault.DataLayer)
    Dim view As XPView
    view = New XPView(uow, GetType(ClientSupplements))
    ' The GUID is written as text inside the criteria string and compared with the Client
    ' reference.
    view.CriteriaString = "Client = '" & ClientGUID.ToString & "'"

    view.Properties.AddRange(New ViewProperty() {New ViewProperty("Supplement", DevExpress.Xpo.SortDirection.None, "[Supplements].[SupplementDescription]", False, True), _
                                                 New ViewProperty("Quantity", DevExpress.Xpo.SortDirection.None, "[SupplementQty]", False, True)})

    Return view

  End Function

End Class
