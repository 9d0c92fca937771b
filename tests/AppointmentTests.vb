''' <summary>
''' Tests appointment behaviour against the shared test database. Each test books through Book,
''' commits a UnitOfWork, then reads the data back through a fresh UnitOfWork or Session, or through
''' the vwUserAppointments and vwAppointmentInvoiced helpers. xUnit builds a new instance for each
''' test, so the constructor runs TestDatabase.EnsureReady before every test body. The window test
''' books for a user from TestDatabase.NewUser, while the other tests use practitioner 1 and fixed
''' dates in 2031.
''' </summary>
Public Class AppointmentTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    ''' <summary>
    ''' Gives each appointment a one-hour slot that starts at start. Nothing is saved until the
    ''' caller commits the unit of work.
    ''' </summary>
    Private Shared Function Book(uow As UnitOfWork, client As Client, practitionerID As Integer, start As Date) As Appointments
        Return New Appointments(uow) With {.Client = client, .PractitionerID = practitionerID,
                                           .AppointmentStartTime = start, .AppointmentEndTime = start.AddHours(1)}
    End Function

    <Fact>
    Public Sub PractitionersAppointmentsInAWindowOfDaysComeWithTheClientsName()
        Dim practitioner = TestDatabase.NewUser(2, "Window", "Practitioner")
        Dim inWindow As New List(Of Guid)
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Wendy", .LastName = "Window"}
            ' GetList(..., 2, 3) is expected to cover two days back and three days ahead, judged
            ' by whole days. The edge bookings inside the window are early on Today-2 and late on
            ' Today+3. The two outside ones are late on Today-3 and early on Today+4, one day
            ' beyond each edge.
            Dim firstDay = Book(uow, client, practitioner.UserID, Today.AddDays(-2).AddHours(8))
            Dim lastDay = Book(uow, client, practitioner.UserID, Today.AddDays(3).AddHours(16))
            Book(uow, client, practitioner.UserID, Today.AddDays(-3).AddHours(16))
            Book(uow, client, practitioner.UserID, Today.AddDays(4).AddHours(8))
            uow.CommitChanges()
            inWindow.AddRange({firstDay.AppointmentGUID, lastDay.AppointmentGUID})
        End Using

        Dim rows = vwUserAppointments.GetList(practitioner.UserID, 2, 3).Cast(Of ViewRecord)().ToList()

        ' Both sides are sorted, so the order of the rows doesn't matter. Matching the exact set
        ' also shows that both outside bookings were left out.
        Assert.Equal(inWindow.OrderBy(Function(g) g), rows.Select(Function(r) CType(r("AppointmentGUID"), Guid)).OrderBy(Function(g) g))
        ' Each row's ClientFirstLastName is expected to be the first and last name joined by one
        ' space.
        Assert.All(rows, Sub(r) Assert.Equal("Wendy Window", r("ClientFirstLastName")))
    End Sub

    <Fact>
    Public Sub AppointmentMovedToAnotherDayKeepsItsDateInStep()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim appointment = Book(uow, New Client(uow) With {.FirstName = "Moving", .LastName = "Day"}, 1, New Date(2031, 3, 4, 9, 30, 0))
            ' AppointmentDate follows the date part of the start time before anything is
            ' committed.
            Assert.Equal(New Date(2031, 3, 4), appointment.AppointmentDate)
            uow.CommitChanges()
            key = appointment.AppointmentGUID
        End Using
        Using uow As New UnitOfWork()
            uow.GetObjectByKey(Of Appointments)(key).AppointmentStartTime = New Date(2031, 3, 11, 14, 0, 0)
            uow.CommitChanges()
        End Using
        Using session As New Session()
            ' A new Session reads from the database instead of the objects held by the earlier
            ' units of work. This shows that the date moved to the later day was saved.
            Assert.Equal(New Date(2031, 3, 11), session.GetObjectByKey(Of Appointments)(key).AppointmentDate)
        End Using
    End Sub

    <Fact>
    Public Sub AppointmentBecomesInvoicedWithItsLedgerGuidOnceAnInvoiceLineReferencesIt()
        Dim appointmentKey, invoiceKey As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Invoiced", .LastName = "Appointment"}
            Dim appointment = Book(uow, client, 1, New Date(2031, 5, 6, 10, 0, 0))
            uow.CommitChanges()
            appointmentKey = appointment.AppointmentGUID
            ' The lookup takes the GUID as text. A lower-case string is used here and an
            ' upper-case one after invoicing, so a match must not depend on case.
            Assert.False(vwAppointmentInvoiced.GetIsInvoiced(appointmentKey.ToString()))

            ' By their assertions, the tests treat GLTransactionTypeID 2 as an invoice and 5 as a
            ' quote.
            Dim invoice As New GeneralLedger(uow) With {.Client = client, .GLTransactionTypeID = 2, .GLTransactionDateTime = New Date(2031, 5, 6)}
            Dim line As New InvoicesItems(uow) With {.GeneralLedger = invoice, .Appointment = appointment, .InvoiceItemSellPrice = 80D, .ItemQuantity = 1D}
            uow.CommitChanges()
            invoiceKey = invoice.GLGUID
        End Using

        Assert.True(vwAppointmentInvoiced.GetIsInvoiced(appointmentKey.ToString().ToUpperInvariant()))
        ' GetGLGUID takes the Guid itself and is expected to return the key of the invoice that
        ' holds the line.
        Assert.Equal(invoiceKey, vwAppointmentInvoiced.GetGLGUID(appointmentKey))
        Assert.False(vwAppointmentInvoiced.GetIsLinkedToQuote(appointmentKey.ToString()))
    End Sub

    <Fact>
    Public Sub AQuoteLineLinksTheAppointmentToTheQuote()
        Dim appointmentKey As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Quoted", .LastName = "Appointment"}
            Dim appointment = Book(uow, client, 1, New Date(2031, 5, 7, 10, 0, 0))
            Dim quote As New GeneralLedger(uow) With {.Client = client, .GLTransactionTypeID = 5}
            Dim line As New InvoicesItems(uow) With {.GeneralLedger = quote, .Appointment = appointment, .ItemQuantity = 1D}
            uow.CommitChanges()
            appointmentKey = appointment.AppointmentGUID
        End Using

        Assert.True(vwAppointmentInvoiced.GetIsLinkedToQuote(appointmentKey.ToString()))
        ' A quote line on its own does not make the appointment count as invoiced.
        Assert.False(vwAppointmentInvoiced.GetIsInvoiced(appointmentKey.ToString()))
    End Sub

    <Fact>
    Public Sub SubjectAndConsultationTypeComeFromTheClientAndTheItem()
        Using uow As New UnitOfWork()
            Dim appointment = Book(uow, New Client(uow) With {.FirstName = "Sub", .LastName = "Ject", .PreferredName = "Subby"}, 1, New Date(2031, 7, 1, 9, 0, 0))
            ' Before any item is set, ConsultationType is an empty string, not Nothing.
            Assert.Equal("", appointment.ConsultationType)
            appointment.AppointmentItemGUID = New Items(uow) With {.ItemDescription = "Initial consult"}
            Assert.Equal("Initial consult", appointment.ConsultationType)
            ' Subject is expected as first name, preferred name in parentheses, then last name.
            ' The unit of work is never committed, so only the in-memory properties are tested.
            Assert.Equal("Sub (Subby) Ject", appointment.Subject)
        End Using
    End Sub

    <Fact>
    Public Sub AppointmentHoldsItsReminderAndDeletesItWithItself()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim appointment = Book(uow, New Client(uow) With {.FirstName = "Remind", .LastName = "Me"}, 1, New Date(2031, 7, 2, 9, 0, 0))
            uow.CommitChanges()
            Dim reminder As New AppointmentReminder(uow) With {.Appointment = appointment, .AppointmentSMSReminder = True}
            uow.CommitChanges()
            key = appointment.AppointmentGUID
        End Using
        Using uow As New UnitOfWork()
            Dim appointment = uow.GetObjectByKey(Of Appointments)(key)
            ' Assert.Single fails unless there is exactly one reminder, and it returns that
            ' reminder for the flag check.
            Assert.True(Assert.Single(appointment.AppointmentReminder).AppointmentSMSReminder)
            appointment.Delete()
            uow.CommitChanges()
        End Using
        Using session As New Session()
            ' The reminder is fetched by the appointment's key. A null result in a fresh Session
            ' is what the test takes as the reminder having been deleted together with the
            ' appointment.
            Assert.Null(session.GetObjectByKey(Of AppointmentReminder)(key))
        End Using
    End Sub
End Class
