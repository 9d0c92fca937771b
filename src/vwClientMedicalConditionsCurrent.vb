' Builds an XPView of one client's current medical conditions, showing each condition's
' description and notes.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwClientMedicalConditionsCurrent

  Public Shared Function GetList(ClientGUID As System.Guid) As XPView

    Dim uow As New Session(XpoDefault.DataLayer)
    Dim view As XPView
    view = New XPView(uow, GetType(ClientMedicalConditions))
    ' Compares the client reference with the GUID text and keeps only rows whose
    ' MedicalConditionCurrent flag equals 1.
    view.CriteriaString = "Client = '" & ClientGUID.ToString & "' AND MedicalConditionCurrent = 1"

    ' The description is read through the MedicalCondition reference; both columns are fetched
    ' without grouping or sorting.
    view.Properties.AddRange(New ViewProperty() {New ViewProperty("Medical Condition", DevExpress.Xpo.SortDirection.None, "[MedicalCondition].[MedicalConditionDescription]", False, True), _
                                                 New ViewProperty("Notes", DevExpress.Xpo.SortDirection.None, "[MedicalConditionNotes]", False, True)})

    Return view

  End Function

End Class
