Public Class CriteriaTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    ''' <summary>The keys of the clients of <paramref name="mine"/> that the criteria text selects.</summary>
    Private Shared Function Selects(mine As Guid(), criteria As String, ParamArray values As Object()) As Guid()
        Using session As New Session()
            Return New XPCollection(Of Client)(session, CriteriaOperator.Parse(criteria, values)).
                Select(Function(c) c.ClientGUID).Where(Function(k) mine.Contains(k)).ToArray()
        End Using
    End Function

    Private Shared Function SaveClients(ParamArray clients As Func(Of UnitOfWork, Client)()) As Guid()
        Using uow As New UnitOfWork()
            Dim made = clients.Select(Function(f) f(uow)).ToList()
            uow.CommitChanges()
            Return made.Select(Function(c) c.ClientGUID).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub AppointmentsAttendedAndFirstAppointmentDateLeaveOutCancelled()
        Dim first = New Date(2019, 3, 4, 9, 30, 0)
        Dim keys = SaveClients(
            Function(uow)
                Dim client As New Client(uow) With {.FirstName = "Aggregate", .LastName = "Booked"}
                Dim cancelled As New Appointments(uow) With {.Client = client, .AppointmentStartTime = first.AddDays(-7), .AppointmentCancelled = True}
                Dim attended As New Appointments(uow) With {.Client = client, .AppointmentStartTime = first}
                Dim future As New Appointments(uow) With {.Client = client, .AppointmentStartTime = Today.AddYears(1)}
                Return client
            End Function,
            Function(uow) New Client(uow) With {.FirstName = "Aggregate", .LastName = "Empty"})
        Using session As New Session()
            Dim booked = session.GetObjectByKey(Of Client)(keys(0))
            Assert.Equal(2, booked.AppointmentsAttended)
            Assert.Equal(first, booked.FirstAppointmentDate)
            Dim empty = session.GetObjectByKey(Of Client)(keys(1))
            Assert.Equal(0, empty.AppointmentsAttended)
            Assert.Equal(Date.MinValue, empty.FirstAppointmentDate)
        End Using
    End Sub

    <Fact>
    Public Sub MeetingListHoldsMeetingEntriesInNameOrder()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim keys = SaveClients(
            Function(uow) New Client(uow) With {.FirstName = "Zed" & tag, .LastName = "Meeting", .ClientEntryTypeID = 2},
            Function(uow) New Client(uow) With {.FirstName = "Abe" & tag, .LastName = "Meeting", .ClientEntryTypeID = 2},
            Function(uow) New Client(uow) With {.FirstName = "Cal" & tag, .LastName = "Person", .ClientEntryTypeID = 1})
        Dim rows = vwClientList.GetMeetingList().Cast(Of ViewRecord)().Where(Function(r) keys.Contains(CType(r("ClientGUID"), Guid))).ToList()
        Assert.Equal({"Abe" & tag & " Meeting", "Zed" & tag & " Meeting"}, rows.Select(Function(r) CStr(r("ClientFirstLastName"))))
    End Sub

    <Fact>
    Public Sub NamesPathsParametersAndLiteralsSelectRows()
        Dim tag = Guid.NewGuid().ToString()
        Dim keys = SaveClients(
            Function(uow)
                Dim client As New Client(uow) With {.FirstName = "Path", .LastName = tag, .MailingList = True, .ClientEntryTypeID = 1, .DateOfBirth = New Date(1980, 3, 15)}
                Dim mail As New Email(uow) With {.Client = client, .EmailAddress = "path@example.com", .PrimaryEmail = True}
                Return client
            End Function,
            Function(uow) New Client(uow) With {.FirstName = "Other", .LastName = tag, .Deceased = True, .ClientEntryTypeID = 100, .DateOfBirth = New Date(1990, 7, 2)})
        Dim path = {keys(0)}
        Assert.Equal(path, Selects(keys, "[LastName] = ? and (MailingList = 1 OR [Deceased] = 1) AND ClientEntryTypeID = 1", tag))
        Assert.Equal(keys, Selects(keys, "LastName = '" & tag & "' And ([ClientEntryTypeID] = 1 or ClientEntryTypeID = 100)"))
        Assert.Equal(path, Selects(keys, "ClientGUID = '" & keys(0).ToString() & "'"))
        Assert.Equal(path, Selects(keys, "[DateOfBirth] < '1985-01-01' AND DateOfBirth >= ?", New Date(1980, 3, 15)))
        Assert.Equal(path, Selects(keys, "GetMonth([DateOfBirth]) = 3 AND GetDay([DateOfBirth]) <= 15 AND [FirstName] + ' ' + [LastName] = ?", "Path " & tag))
        Using session As New Session()
            Dim mail = New XPCollection(Of Email)(session, CriteriaOperator.Parse("[Client].[LastName] = ? AND Client = ? AND Client.MailingList = 1 AND PrimaryEmail = 1", tag, keys(0)))
            Assert.Equal("path@example.com", Assert.Single(mail).EmailAddress)
        End Using
    End Sub

    <Fact>
    Public Sub CollectionAggregatesCountAndTestChildren()
        Dim tag = Guid.NewGuid().ToString()
        Dim keys = SaveClients(
            Function(uow)
                Dim client As New Client(uow) With {.FirstName = "Two", .LastName = tag}
                Dim main As New Phone(uow) With {.Client = client, .PhoneNo = "1", .PrimaryPhone = True}
                Dim other As New Phone(uow) With {.Client = client, .PhoneNo = "2"}
                Return client
            End Function,
            Function(uow) New Client(uow) With {.FirstName = "None", .LastName = tag})
        Dim two = {keys(0)}, none = {keys(1)}
        Assert.Equal(two, Selects(keys, "Phones.Count = 2"))
        Assert.Equal(none, Selects(keys, "Phones.Count() = 0"))
        Assert.Equal(two, Selects(keys, "Phones[PrimaryPhone = 1]"))
        Assert.Equal(two, Selects(keys, "Phones[PhoneNo = '2' OR PhoneNo = '3'].Count() = 1"))
        Assert.Equal(none, Selects(keys, "(Segments.Count() = 0) AND Phones[PrimaryPhone = 0].Count() = 0"))
    End Sub

    <Fact>
    Public Sub TextThatIsNotCriteriaRaises()
        For Each bad In {"FirstName = ", "(FirstName = 'a'", "FirstName = 'a' Name", "FirstName = 'open", "Phones[PrimaryPhone = 1"}
            Assert.ThrowsAny(Of Exception)(Function() CriteriaOperator.Parse(bad))
        Next
    End Sub
End Class
