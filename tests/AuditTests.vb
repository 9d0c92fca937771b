''' <summary>
''' Checks that committing, editing and deleting persisted objects writes Audit rows tagged with the
''' audited table, the record key, the acting user and per-property changes. Each test commits
''' through a UnitOfWork and then reads the audits back in a fresh Session through AuditsOf, so the
''' assertions see only what reached the database. The constructor prepares the test database before
''' every test.
''' </summary>
Public Class AuditTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    ''' <summary>
    ''' Matches the table name and the key's string form, so a Guid key must match the stored text;
    ''' the asserts below rely on the Action sort giving Insert, then Update, then Delete.
    ''' </summary>
    Private Shared Function AuditsOf(session As Session, table As String, key As Object) As List(Of Audit)
        Return New XPCollection(Of Audit)(session, CriteriaOperator.Parse("AuditedRecord = ? AND RecordKey = ?", table, key.ToString()),
                                          New SortProperty("Action", DB.SortingDirection.Ascending)).ToList()
    End Function

    <Fact>
    Public Sub SaveEditAndDeleteOfAClientWriteInsertUpdateAndDeleteAudits()
        Dim clerk = TestDatabase.NewUser(2, "Audit", "Clerk")
        TestDatabase.SignIn(clerk)
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Audit", .LastName = "Subject"}
            ' The first commit yields the Insert audit; both FirstName edits then land in one
            ' commit and so in a single Update audit holding two modification rows, old-to-new in
            ' edit order.
            uow.CommitChanges()
            key = client.ClientGUID
            client.FirstName = "Audited"
            client.FirstName = "Audited again"
            uow.CommitChanges()
        End Using
        Using session As New Session()
            Dim audits = AuditsOf(session, "Client", key)
            Assert.Equal(New Action() {Action.Insert, Action.Update}, audits.Select(Function(a) a.Action).ToArray())
            Assert.All(audits, Sub(a) Assert.Equal(key, a.Client.ClientGUID))
            Assert.All(audits, Sub(a) Assert.Equal(clerk.UserID, a.UserID))
            Assert.Contains(audits(0).Modifications, Function(m) m.PropertyName = "FirstName" AndAlso m.NewValue = "Audit")
            Assert.Equal({"Audit>Audited", "Audited>Audited again"}, audits(1).Modifications.Select(Function(m) m.OldValue & ">" & m.NewValue))
        End Using
        Using uow As New UnitOfWork()
            uow.GetObjectByKey(Of Client)(key).Delete()
            uow.CommitChanges()
            Assert.Null(uow.GetObjectByKey(Of Client)(key))
        End Using
        Using session As New Session()
            ' Last() relies on the Action sort in AuditsOf placing the Delete audit after the
            ' Insert and Update audits.
            Dim deleted = AuditsOf(session, "Client", key).Last()
            Assert.Equal(Action.Delete, deleted.Action)
            Dim row = Assert.Single(deleted.Modifications)
            ' A delete is recorded as one modification naming the key column, with the key text as
            ' old value and a marker as new value.
            Assert.Equal({"fClientGUID", key.ToString(), "<DELETED>"}, {row.PropertyName, row.OldValue, row.NewValue})
        End Using
    End Sub

    <Fact>
    Public Sub AConsultationAuditNamesTheClientOfItsAppointment()
        Dim consultationKey As Guid
        Dim clientKey As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Consulted", .LastName = "Client"}
            Dim appointment As New Appointments(uow) With {.Client = client, .AppointmentStartTime = New Date(2026, 3, 4, 9, 0, 0)}
            uow.CommitChanges()
            ' The consultation refers to its appointment only by key, yet its single audit is
            ' expected to name the appointment's client.
            Dim consultation As New Consultation(uow) With {.AppointmentGUID = appointment.AppointmentGUID}
            uow.CommitChanges()
            consultationKey = consultation.ConsultationGUID
            clientKey = client.ClientGUID
        End Using
        Using session As New Session()
            Assert.Equal(clientKey, Assert.Single(AuditsOf(session, "Consultation", consultationKey)).Client.ClientGUID)
        End Using
    End Sub
End Class
