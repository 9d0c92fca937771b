''' <summary>
''' Checks that a client's medical conditions, medications and supplements, stored as link rows to
''' shared lookup objects, come back through the vwClientMedicalConditionsCurrent,
''' vwClientMedicationsCurrent, vwClientMedications and vwClientSupplements queries and through the
''' Client's own collections. Each test commits through a UnitOfWork and then queries by client key,
''' so rows belonging to other clients must be filtered out.
''' </summary>
Public Class ClientClinicalTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    ''' <summary>
    ''' Reads one display column from every view record as text; the names used are the views'
    ''' column captions, such as Medical Condition or Quantity, not property names.
    ''' </summary>
    Private Shared Function Column(view As XPView, name As String) As String()
        Return view.Cast(Of ViewRecord)().Select(Function(r) CStr(r(name))).ToArray()
    End Function

    <Fact>
    Public Sub CurrentConditionsAndMedicationsListThroughTheViews()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Clin", .LastName = "Ical"}
            ' A second client with current entries for the same lookups checks that each list
            ' filters by client key and not by lookup.
            Dim stranger As New Client(uow) With {.FirstName = "Other", .LastName = "Client"}
            Dim asthma As New MedicalConditions(uow) With {.MedicalConditionDescription = "Asthma"}
            Dim gout As New MedicalConditions(uow) With {.MedicalConditionDescription = "Gout"}
            Dim ventolin As New Medications(uow) With {.Medication = "Ventolin"}
            Dim aspirin As New Medications(uow) With {.Medication = "Aspirin"}
            Dim zinc As New Supplements(uow) With {.SupplementDescription = "Zinc"}
            Dim c1 As New ClientMedicalConditions(uow) With {.Client = client, .MedicalCondition = asthma, .MedicalConditionCurrent = True, .MedicalConditionNotes = "mild"}
            Dim c2 As New ClientMedicalConditions(uow) With {.Client = client, .MedicalCondition = gout, .MedicalConditionPast = True}
            Dim c3 As New ClientMedicalConditions(uow) With {.Client = stranger, .MedicalCondition = gout, .MedicalConditionCurrent = True}
            Dim m1 As New ClientMedications(uow) With {.Client = client, .Medications = ventolin, .MedicationCurrent = True, .MedicationNotes = "as needed"}
            Dim m2 As New ClientMedications(uow) With {.Client = client, .Medications = aspirin, .MedicationPast = True}
            Dim m3 As New ClientMedications(uow) With {.Client = stranger, .Medications = aspirin, .MedicationCurrent = True}
            Dim s1 As New ClientSupplements(uow) With {.Client = client, .Supplements = zinc, .SupplementQty = "1 daily"}
            uow.CommitChanges()
            key = client.ClientGUID
        End Using
        ' Only rows flagged current appear in the current views, so this client's past gout and
        ' aspirin entries are left out.
        Dim conditions = vwClientMedicalConditionsCurrent.GetList(key)
        Assert.Equal({"Asthma"}, Column(conditions, "Medical Condition"))
        Assert.Equal({"mild"}, Column(conditions, "Notes"))
        Dim current = vwClientMedicationsCurrent.GetList(key)
        Assert.Equal({"Ventolin"}, Column(current, "Medication"))
        Assert.Equal({"as needed"}, Column(current, "Notes"))
        Dim all = vwClientMedications.GetList(key)
        ' The full medication list holds both current and past rows; it is sorted here because the
        ' view's row order is not part of the assertion.
        Assert.Equal({"Aspirin", "Ventolin"}, Column(all, "Medication").OrderBy(Function(m) m))
        Assert.Equal({"1 daily"}, Column(vwClientSupplements.GetList(key), "Quantity"))
        Using session As New Session()
            Dim client = session.GetObjectByKey(Of Client)(key)
            ' The navigation collection counts current and past conditions alike, and excludes the
            ' other client's row.
            Assert.Equal(2, client.ClientMedicalConditions.Count)
            Assert.Equal("Zinc", Assert.Single(client.ClientSupplements).Supplements.SupplementDescription)
        End Using
    End Sub

    <Fact>
    Public Sub MedicationMarkedPastLeavesTheCurrentList()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Stops", .LastName = "Medication"}
            Dim medication As New ClientMedications(uow) With {.Client = client, .Medications = New Medications(uow) With {.Medication = "Statin"}, .MedicationCurrent = True}
            uow.CommitChanges()
            key = client.ClientGUID
        End Using
        Using uow As New UnitOfWork()
            ' Index 0 is safe here because exactly one medication row was created for this client
            ' above.
            Dim medication = uow.GetObjectByKey(Of Client)(key).ClientMedications(0)
            medication.MedicationCurrent = False
            medication.MedicationPast = True
            uow.CommitChanges()
        End Using
        ' Clearing MedicationCurrent empties the current view, while the full view still returns
        ' the row with its Past column True.
        Assert.Equal(0, vwClientMedicationsCurrent.GetList(key).Count)
        Dim row = vwClientMedications.GetList(key)(0)
        Assert.Equal(True, row("Past"))
    End Sub
End Class
