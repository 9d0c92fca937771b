''' <summary>
''' Saves rows of the integration tables and reads them back through a fresh Session to check that
''' values and links survive. These tables are endpoints with their service categories and
''' practitioners, online bookings, expenses, health identifiers, audit logs, events and sync
''' tables. Some rows link to others through object properties; others hold another row's key as a
''' plain value.
''' </summary>
Public Class IntegrationRecordTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    <Fact>
    Public Sub AnArgusEndpointKeepsItsCategoriesAndTheirPractitioners()
        Dim key As Integer
        Dim addresses As ArgusServiceAddress()
        Using uow As New UnitOfWork()
            Dim endpoint As New ArgusEndpoint(uow) With {.ArgusServerHostnameIP = "argus.local", .ArgusServerPort = 8443, .SiteName = "Main"}
            Dim category As New ArgusServiceCategory(uow) With {.ArgusEndpoint = endpoint, .ServiceCategory = "Psychology"}
            ' The practitioner is linked to the category and the category to the endpoint, which
            ' gives the chain checked at the end.
            Dim practitioner As New ArgusServicePractitioner(uow) With {.ArgusServiceCategory = category}
            ' Two addresses with no fields set are saved only to check that each one gets its own
            ' ID.
            addresses = {New ArgusServiceAddress(uow), New ArgusServiceAddress(uow)}
            uow.CommitChanges()
            key = endpoint.ArgusEndpointID
        End Using
        Using session As New Session()
            ' Loading each address by its ID and taking the distinct IDs gives 2 only if the two
            ' addresses received different keys.
            Dim ids = addresses.Select(Function(a) session.GetObjectByKey(Of ArgusServiceAddress)(a.ArgusServiceAddressID).ArgusServiceAddressID).Distinct()
            Assert.Equal(2, ids.Count())
            Dim endpoint = session.GetObjectByKey(Of ArgusEndpoint)(key)
            ' DefaultEndpoint was never set and reads back as False.
            Assert.False(endpoint.DefaultEndpoint)
            Assert.Equal(8443, endpoint.ArgusServerPort)
            Dim category = Assert.Single(endpoint.ArgusServiceCategory)
            Assert.Equal("Psychology", category.ServiceCategory)
            ' Assert.Same holds because the session returns one instance for the category, whether
            ' it is reached from the endpoint or back from its practitioner.
            Assert.Same(category, Assert.Single(category.ArgusServicePractitioner).ArgusServiceCategory)
        End Using
    End Sub

    <Fact>
    Public Sub AnOnlineBookingAndAnExpenseAreSavedAndReadBack()
        Dim bookingKey As Integer
        Dim expenseKey As Guid
        ' The booking stores this GUID as a plain value; no appointment row with it exists.
        Dim appointmentKey = Guid.NewGuid()
        Using uow As New UnitOfWork()
            Dim booking As New OnlineBooking(uow) With {.AppointmentGUID = appointmentKey, .AppointmentTime = New Date(2026, 8, 3, 14, 0, 0),
                .AppointmentEndTime = New Date(2026, 8, 3, 14, 50, 0), .Description = "Web booking", .OnlineBookingStatusID = 1}
            Dim category As New CategoryExpenses(uow) With {.CategoryExpense = "Rent", .IsCapital = False}
            ' CategoryExpenseGUID takes the category object itself, and reading it back gives the
            ' category's name.
            Dim expense As New Expenses(uow) With {.ExpenseDate = New Date(2026, 8, 1), .CategoryExpenseGUID = category,
                .TotalAmount = 1100D, .IsGSTIncluded = True, .GSTAmount = 100D, .Description = "August rent"}
            uow.CommitChanges()
            bookingKey = booking.OnlineBookingID
            expenseKey = expense.ExpenseGUID
        End Using
        Using session As New Session()
            Dim booking = session.GetObjectByKey(Of OnlineBooking)(bookingKey)
            Assert.Equal(appointmentKey, booking.AppointmentGUID)
            Assert.Equal(New Date(2026, 8, 3, 14, 50, 0), booking.AppointmentEndTime)
            Dim expense = session.GetObjectByKey(Of Expenses)(expenseKey)
            Assert.Equal("Rent", expense.CategoryExpenseGUID.CategoryExpense)
            Assert.Equal({1100D, 100D}, {expense.TotalAmount, expense.GSTAmount})
        End Using
    End Sub

    <Fact>
    Public Sub AnExpenseWhoseGSTAloneIsCorrectedIsSaved()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim expense As New Expenses(uow) With {.ExpenseDate = New Date(2026, 9, 1), .TotalAmount = 1100D, .GSTAmount = 100D}
            uow.CommitChanges()
            key = expense.ExpenseGUID
        End Using
        Using uow As New UnitOfWork()
            ' Only GSTAmount changes in the second unit of work, so the test checks that a change
            ' to this one field alone is written.
            uow.GetObjectByKey(Of Expenses)(key).GSTAmount = 90D
            uow.CommitChanges()
        End Using
        ' The fresh Session reads the stored row, so 90 shows that the update reached the
        ' database.
        Assert.Equal(90D, New Session().GetObjectByKey(Of Expenses)(key).GSTAmount)
    End Sub

    <Fact>
    Public Sub HealthIdentifiersLogsAndSyncRowsAreSavedAndReadBack()
        Dim clientKey As Guid
        Dim logKey As Guid
        Dim appointmentKey As Guid
        Dim groupKey As Integer
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Ida", .LastName = "Identified"}
            Dim identifier As New ClientHealthIdentifier(uow) With {.Client = client, .HealthIdentifier = "8003608166690503", .IsCurrent = True}
            ' The log holds the client's GUID as a value rather than a link to the Client row.
            Dim log As New HIServiceAuditLog(uow) With {.ClientGUID = client.ClientGUID, .Operator_ = "reception", .Operation = "SearchIHI"}
            Dim group As New SyncGroup(uow) With {.SyncGroup_ = "Clients"}
            Dim appointment As New Appointments(uow) With {.Client = client, .AppointmentStartTime = New Date(2026, 8, 4, 9, 0, 0)}
            ' GEvent and SyncTable copy the appointment's key and the group's key as plain values,
            ' so they are created after this commit has saved both rows.
            uow.CommitChanges()
            appointmentKey = appointment.AppointmentGUID
            Dim gEvent As New GEvent(uow) With {.AppointmentGUID = appointmentKey, .GEventID = "g-123"}
            Dim table As New SyncTable(uow) With {.SyncGroupID = group.SyncGroupID, .SyncTable_ = "Client"}
            uow.CommitChanges()
            clientKey = client.ClientGUID
            logKey = log.HIServiceAuditGUID
            groupKey = group.SyncGroupID
        End Using
        Using session As New Session()
            Assert.Equal("8003608166690503", Assert.Single(session.GetObjectByKey(Of Client)(clientKey).ClientHealthIdentifier).HealthIdentifier)
            Dim log = session.GetObjectByKey(Of HIServiceAuditLog)(logKey)
            Assert.Equal({clientKey.ToString(), "reception"}, {log.ClientGUID.ToString(), log.Operator_})
            ' The GEvent is fetched with the appointment's key, which it shares.
            Assert.Equal("g-123", session.GetObjectByKey(Of GEvent)(appointmentKey).GEventID)
            ' The sync table is found by criteria on the group ID it stored.
            Assert.Equal("Client", session.FindObject(Of SyncTable)(CriteriaOperator.Parse("SyncGroupID = ?", groupKey)).SyncTable_)
        End Using
    End Sub
End Class
