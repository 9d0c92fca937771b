Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwClientBenefitType
  'Retrieving the Benefit type GUID for a client and then return the Benefit Type
  Public Shared Function GetBT(ClientGUID As Guid) As String
    Dim uow As New Session
    Dim ClientView As New XPView(uow, GetType(Client))
    Dim BenefitTypeID As Guid
    'Get the BenefitTypeGUID for the client
    ClientView.CriteriaString = "ClientGUID = '" & ClientGUID.ToString & "'"
    ClientView.Properties.AddRange(
                           New ViewProperty() {
                           New ViewProperty("BenefitTypeGUID", SortDirection.None, "BenefitTypeGUID", False, True)
                           }
                          )
    ' A client GUID with no matching Client row yields an empty string.
    If ClientView.Count = 0 Then
      Return ""
    Else
      ' Reads the first column of the first row, the only column fetched, which is
      ' BenefitTypeGUID.
      BenefitTypeID = ClientView(0)(0)
      ' A client with no benefit type recorded holds Guid.Empty, so the second query is skipped
      ' and an empty string is returned.
      If BenefitTypeID.Equals(Guid.Empty) Then
        Return ""
      Else
        'return the Benefit Type
        Dim View As New XPView(uow, GetType(BenefitType))
        View.CriteriaString = "BenefitTypeGUID = '" & BenefitTypeID.ToString & "'"
        View.Properties.AddRange(
                               New ViewProperty() {
                               New ViewProperty("BenefitType", SortDirection.None, "BenefitType_", False, True)
                               }
                                )
        ' The lookup runs on the same Session as the client query. The result is the BenefitType_
        ' value of the first matching BenefitType row.
        Return View(0)(0)
      End If
    End If
  End Function
End Class
