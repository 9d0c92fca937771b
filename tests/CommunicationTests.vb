''' <summary>
''' Checks what a saved contact records about who made it and on which machine, how the phone print
''' view lists a client's contacts, and how the two reminder history types number their rows. The
''' first test signs a user in before creating rows, and the contact's AddedByUserID is then
''' expected to match that user.
''' </summary>
Public Class CommunicationTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    <Fact>
    Public Sub AContactCarriesTheSignedInUserAndMachineAndPrintsNewestFirst()
        Dim sender = TestDatabase.NewUser(2, "Sam", "Sender")
        TestDatabase.SignIn(sender)
        Dim clientKey As Guid
        Dim contactKey As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Phil", .LastName = "Phoned"}
            Dim phoneCall As New ContactTypes(uow) With {.ContactType = "Phone call"}
            ' The earlier-dated contact is created first, so the newest-first order in the print
            ' view comes from the dates and not from creation order.
            Dim older As New Contacts(uow) With {.Client = client, .ContactTypes = phoneCall, .ContactDate = New Date(2026, 2, 1), .MessageDetail = "Left message"}
            Dim newer As New Contacts(uow) With {.Client = client, .ContactTypes = phoneCall, .ContactDate = New Date(2026, 2, 9), .MessageDetail = "Booked in"}
            Dim access As New DocumentAccess(uow) With {.Contact = newer, .User = sender}
            uow.CommitChanges()
            clientKey = client.ClientGUID
            contactKey = newer.ContactGUID
        End Using
        Using session As New Session()
            Dim contact = session.GetObjectByKey(Of Contacts)(contactKey)
            Assert.Equal(sender.UserID, contact.AddedByUserID)
            Assert.Equal(My.Computer.Name, contact.CreatedOnComputerName)
            Dim access = session.FindObject(Of DocumentAccess)(CriteriaOperator.Parse("Contact = ?", contact))
            Assert.Equal(sender.UserID, access.User.UserID)
            ' A DocumentAccess created without setting IsReadOnly reads back as not read-only.
            Assert.False(access.IsReadOnly)
        End Using
        Dim rows = vwClientPhonePrint.GetByClientGUID(clientKey).Cast(Of Object)().ToList()
        ' Rows come back newest first: the 9 February contact comes before the 1 February one.
        Assert.Equal({"Booked in", "Left message"}, rows.Select(Function(r) CStr(r("MessageDetail"))))
        ' The print rows also carry the contact type's name and the client's first name.
        Assert.Equal({"Phone call", "Phil"}, {rows(0)("ContactType"), rows(0)("ClientFirstName")})
        Assert.Equal("Booked in", Assert.Single(vwClientPhonePrint.GetByContactGUID(contactKey).Cast(Of Object)())("MessageDetail"))
    End Sub

    <Fact>
    Public Sub ReminderHistoriesNumberOnFromTheHighestSaved()
        Using uow As New UnitOfWork()
            Dim first As New AutoReminderHistory(uow) With {.SentTo = "0400000001"}
            Dim firstNotice As New AutoReminderNotificationHistory(uow) With {.SentTo = "a@example.com"}
            uow.CommitChanges()
            ' Each new history takes the highest saved ID plus one, which here is one more than
            ' the committed first row.
            Dim second As New AutoReminderHistory(uow)
            Dim secondNotice As New AutoReminderNotificationHistory(uow)
            Assert.Equal({first.ARHID + 1, firstNotice.ARNHID + 1}, {second.ARHID, secondNotice.ARNHID})
            ' Two unsaved in one unit of work take one number each.
            Dim third As New AutoReminderHistory(uow)
            Dim thirdNotice As New AutoReminderNotificationHistory(uow)
            Assert.Equal({second.ARHID + 1, secondNotice.ARNHID + 1}, {third.ARHID, thirdNotice.ARNHID})
            ' Committing saves second and third with the distinct numbers they were given.
            uow.CommitChanges()
        End Using
    End Sub
End Class
