' Builds an XPView of one client's current medications, showing only name and notes. It filters on
' MedicationCurrent = 1 in addition to the client GUID.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwClientMedicationsCurrent

  Public Shared Function GetList(ClientGUID As System.Guid) As XPView

    Dim uow As New Session(XpoDefault.DataLayer)
    Dim view As XPView
    view = New XPView(uow, GetType(ClientMedications))
    view.CriteriaString = "Client = '" & ClientGUID.ToString & "' AND MedicationCurrent = 1"

    ' The name is read through the Medications reference; both columns are fetched without
    ' grouping or sorting.
    view.Properties.AddRange(New ViewProperty() {New ViewProperty("Medication", DevExpress.Xpo.SortDirection.None, "[Medications].[Medication]", False, True), _
                                                 New ViewProperty("Notes", DevExpress.Xpo.SortDirection.None, "[MedicationNotes]", False, True)})

    Return view

  End Function

End Class
