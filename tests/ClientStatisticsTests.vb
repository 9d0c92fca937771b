''' <summary>
''' Checks the figures a Client derives from its appointments, ledger entries, primary-practitioner
''' access row and tasks, and checks its age calculation. Each test saves rows through a UnitOfWork
''' and reads the client back in a fresh Session, so the asserts see stored data rather than the
''' objects just built. The constructor readies the shared database before every test.
''' </summary>
Public Class ClientStatisticsTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    ''' <summary>
    ''' The appointment joins the unit of work when it is created and is saved by the next
    ''' CommitChanges, so the local needs no further use.
    ''' </summary>
    Private Shared Sub Book(uow As UnitOfWork, client As Client, start As Date, Optional cancelled As Boolean = False)
        Dim appointment As New Appointments(uow) With {.Client = client, .AppointmentStartTime = start, .AppointmentCancelled = cancelled}
    End Sub

    Private Shared Sub Post(uow As UnitOfWork, client As Client, type As Integer, amount As Decimal, Optional status As Integer = 0)
        Dim entry As New GeneralLedger(uow) With {.Client = client, .GLTransactionTypeID = type, .GLAmount = amount, .InvoiceStatus = status}
    End Sub

    <Fact>
    Public Sub StatisticsComeFromTheClientsAppointmentsLedgerAccessAndTasks()
        Dim practitioner = TestDatabase.NewUser(2, "Prime", "Carer")
        Dim key As Guid
        ' June dates a year back and a year ahead stay outside the current calendar year on any
        ' run date, which keeps the this-year counts fixed.
        Dim lastYear = New Date(Today.Year - 1, 6, 1, 10, 0, 0)
        Dim nextYear = New Date(Today.Year + 1, 6, 1, 10, 0, 0)
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Stat", .LastName = "Client", .AppointmentQtyOnLoad = 5}
            Book(uow, client, lastYear)
            Book(uow, client, Today)
            Book(uow, client, nextYear)
            Book(uow, client, Today, cancelled:=True)
            Book(uow, client, lastYear.AddYears(-1), cancelled:=True)
            Post(uow, client, 1, 200D)
            Post(uow, client, 1, 150D)
            Post(uow, client, 2, 120D)
            Post(uow, client, 1, 1000D, status:=5)
            Post(uow, client, 5, 70D)
            Dim access As New ClientAccess(uow) With {.Client = client, .User = uow.GetObjectByKey(Of Users)(practitioner.UserID), .PrimaryPractitioner = True}
            Dim open As New Task(uow) With {.Client = client}
            Dim done As New Task(uow) With {.Client = client, .Completed = True}
            uow.CommitChanges()
            key = client.ClientGUID
        End Using
        Using session As New Session()
            Dim client = session.GetObjectByKey(Of Client)(key)
            ' 8 equals the 5 set as AppointmentQtyOnLoad plus the three bookings that are not
            ' cancelled.
            Assert.Equal(8, client.AppointmentQty)
            Assert.Equal(Today, client.LastAppointmentDate)
            Assert.Equal(nextYear, client.NextAppointmentDate)
            ' Both of today's bookings count as booked this year, but only the uncancelled one
            ' counts as attended.
            Assert.Equal(2, client.AppointmentsBookedThisYear)
            Assert.Equal(1, client.AppointmentsAttendedThisYear)
            Assert.Equal(2, client.CancellationQty)
            ' The cancelled booking two years back is earlier, yet the first date is last year's
            ' uncancelled one.
            Assert.Equal(lastYear, client.FirstAppointmentDate)
            ' 230 is the 200 and 150 of type 1 less the 120 of type 2; the 1000 with status 5 and
            ' the 70 of type 5 change nothing.
            Assert.Equal(230D, client.BalanceOwing)
            Assert.Equal(practitioner.UserID, client.ClientPractitionerID)
            Assert.Equal("Prime Carer", client.ClientPractitionerName)
            Assert.Equal(1, client.IncompleteTaskCount())
        End Using
    End Sub

    <Fact>
    Public Sub ClientWithNoRowsHasEmptyStatistics()
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "No", .LastName = "Rows"}
            uow.CommitChanges()
            Assert.Equal(Date.MinValue, client.LastAppointmentDate)
            Assert.Equal(Date.MinValue, client.NextAppointmentDate)
            Assert.Equal(Date.MinValue, client.FirstAppointmentDate)
            Assert.Equal(0, client.CancellationQty)
            Assert.Equal(0D, client.BalanceOwing)
            Assert.Equal(0, client.ClientPractitionerID)
            Assert.Equal("", client.ClientPractitionerName)
        End Using
    End Sub

    <Fact>
    Public Sub AgeCountsWholeYearsLived()
        Assert.Equal(30L, Client.CalculateAge(Today.AddYears(-30)))
        ' A birthday due tomorrow gives 29, so only birthdays already reached count.
        Assert.Equal(29L, Client.CalculateAge(Today.AddYears(-30).AddDays(1)))
        Using uow As New UnitOfWork()
            Assert.Equal(40L, New Client(uow) With {.DateOfBirth = Today.AddYears(-40).AddDays(-1)}.ClientAge)
        End Using
    End Sub
End Class
