' Builds an XPView of every medication row for one client, current and past, with the medication
' name, notes, flags and past date.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwClientMedications

  Public Shared Function GetList(ClientGUID As System.Guid) As XPView

    ' The view loads its rows through this session, so the session must stay usable for as long as
    ' the view is read.
    Dim uow As New Session(XpoDefault.DataLayer)
    Dim view As XPView
    view = New XPView(uow, GetType(ClientMedications))
    view.CriteriaString = "Client = '" & ClientGUID.ToString & "'"

    ' The name column follows the Medications reference; all five columns are fetched without
    ' grouping or sorting.
    view.Properties.AddRange(New ViewProperty() {New ViewProperty("Medication", DevExpress.Xpo.SortDirection.None, "[Medications].[Medication]", False, True), _
                                                 New ViewProperty("Notes", DevExpress.Xpo.SortDirection.None, "[MedicationNotes]", False, True), _
                                                 New ViewProperty("Current", DevExpress.Xpo.SortDirection.None, "[MedicationCurrent]", False, True), _
                                                 New ViewProperty("Past", DevExpress.Xpo.SortDirection.None, "[MedicationPast]", False, True), _
                                                 New ViewProperty("Past Date", DevExpress.Xpo.SortDirection.None, "[MedicationPastDate]", False, True)})

    Return view

  End Function

End Class
