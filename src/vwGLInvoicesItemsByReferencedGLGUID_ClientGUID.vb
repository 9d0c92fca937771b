Imports DevExpress.Xpo

Public Class vwGLInvoicesItemsByReferencedGLGUID_ClientGUID

  ''' <summary>
  ''' Returns the InvoiceItemGUID of each invoice item that meets all three conditions: its ledger
  ''' entry has this GLGUID, that entry's client is ClientGUID, and its referenced client is
  ''' ReferencedClientGUID. Each GUID is quoted into the criteria text.
  ''' </summary>
  Public Shared Function GetList(GLGUID As Guid, ClientGUID As Guid, ReferencedClientGUID As Guid) As XPView
    Dim session As New Session
    Dim listView As New XPView(session, GetType(InvoicesItems))
    listView.CriteriaString = "GeneralLedger.GLGUID = '" & GLGUID.ToString & "' AND " &
      "GeneralLedger.Client.ClientGUID = '" & ClientGUID.ToString & "' AND " &
      "InvoiceItemReferencedClientGUID = '" & ReferencedClientGUID.ToString & "'"
    listView.Properties.AddRange(
     New ViewProperty() {
      New ViewProperty("InvoiceItemGUID", SortDirection.None, "[InvoiceItemGUID]", False, True)
      }
    )

    Return listView

  End Function

End Class
