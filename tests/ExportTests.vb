''' <summary>
''' Checks the client export views behind the address, email and phone lists: which clients and rows
''' they include, and which value appears under each column name. Each test saves a subscribed and
''' an unsubscribed client with their related rows, then queries the views directly. The queries are
''' narrowed to the test's own clients by last name or client key, so other rows in the shared test
''' database do not affect the counts.
''' </summary>
Public Class ExportTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    <Fact>
    Public Sub AddressAndEmailExportsGiveEachColumnOfMailingListClientsUnderItsOwnName()
        Dim lastName = Unique("Mailed")
        Dim subscribed, unsubscribed As Client
        Dim address As Address
        Dim state As StateRegion
        Using uow As New UnitOfWork()
            state = New StateRegion(uow) With {.StateRegion_ = "NSW"}
            Dim postcode As New Postcode(uow) With {.Postcode_ = "2000", .Suburb = "Sydney", .StateRegion = state}
            ' Ann is on the mailing list and Bob is not; both share the last name used to filter
            ' the views.
            subscribed = New Client(uow) With {.FirstName = "Ann", .LastName = lastName, .PreferredName = "Annie", .FriendlyClientID = "F-1",
                                               .Gender = "F", .MailingList = True}
            unsubscribed = New Client(uow) With {.FirstName = "Bob", .LastName = lastName, .MailingList = False}
            address = New Address(uow) With {.Client = subscribed, .AddressLine1 = "1 First St", .Postcode = postcode}
            Dim other As New Address(uow) With {.Client = unsubscribed, .AddressLine1 = "2 Second St", .Postcode = postcode}
            Dim mail As New Email(uow) With {.Client = subscribed, .EmailAddress = "ann@example.org", .PrimaryEmail = True}
            Dim otherMail As New Email(uow) With {.Client = unsubscribed, .EmailAddress = "bob@example.org"}
            Dim seen As New Appointments(uow) With {.Client = subscribed, .AppointmentStartTime = Today.AddDays(-20).AddHours(9)}
            Dim cancelled As New Appointments(uow) With {.Client = subscribed, .AppointmentStartTime = Today.AddDays(-10), .AppointmentCancelled = True}
            Dim booked As New Appointments(uow) With {.Client = subscribed, .AppointmentStartTime = Today.AddDays(10)}
            uow.CommitChanges()
        End Using

        ' The filter keeps mailing-list clients with this last name, so Bob is excluded and only
        ' Ann's row can match.
        Dim where = String.Format("WHERE T4.[MailingList] = 1 AND T4.[LastName] = '{0}'", lastName)
        Dim row = Assert.Single(vwClientAddressExport.GetData(where))
        ' Every expected value is compared as text through Convert.ToString, so the GUIDs, the
        ' postcode and the state's ID are given as strings. A column whose value came under
        ' another column's name would fail here.
        Assert.Equal({address.AddressGUID.ToString(), subscribed.ClientGUID.ToString(), "F-1", "Ann", lastName, "F", "1 First St", "2000", "Sydney",
                      "NSW", "Annie", address.Postcode.PostcodeGUID.ToString(), state.StateID.ToString()},
                     {"AddressGUID", "ClientGUID", "FriendlyClientID", "FirstName", "LastName", "Gender", "AddressLine1", "Postcode", "Suburb",
                      "StateRegion", "PreferredName", "PostcodeGUID", "StateID"}.Select(Function(name) Convert.ToString(row(name))))
        Assert.True(CBool(row("MailingList")))
        row = Assert.Single(vwClientEmailExport.GetData(where))
        Assert.Equal({subscribed.ClientGUID.ToString(), "Ann", lastName, "ann@example.org", "F-1", "Annie"},
                     {"ClientGUID", "FirstName", "LastName", "EmailAddress", "FriendlyClientID", "PreferredName"}.Select(Function(name) Convert.ToString(row(name))))
        ' The email row reports both the primary-email flag and the mailing-list flag as set.
        Assert.True(CBool(row("PrimaryEmail")) And CBool(row("MailingList")))
        ' Of Ann's appointments, the one cancelled 10 days ago and the one booked 10 days ahead do
        ' not count as the last appointment. The one 20 days ago does, and its 9:00 time of day is
        ' kept.
        Assert.Equal(Today.AddDays(-20).AddHours(9), CDate(row("LastAppointmentDate")))
    End Sub

    <Fact>
    Public Sub EmailPhoneAndContactListsGiveOwnRowsAndTheUnsubscribedList()
        Dim subscribedKey, unsubscribedKey As Guid
        Dim phoneType = Unique("Mobile ")
        Using uow As New UnitOfWork()
            Dim subscribed As New Client(uow) With {.FirstName = "Sue", .LastName = Unique("Sub"), .FriendlyClientID = "S-1", .MailingList = True}
            Dim unsubscribed As New Client(uow) With {.FirstName = "Una", .LastName = Unique("Unsub"), .MailingList = False}
            Dim primary As New Email(uow) With {.Client = subscribed, .EmailAddress = "sue@example.org", .PrimaryEmail = True}
            ' Sue's second address is not primary, and the email list below shows only her primary
            ' one.
            Dim secondary As New Email(uow) With {.Client = subscribed, .EmailAddress = "sue2@example.org", .PrimaryEmail = False}
            Dim gone As New Email(uow) With {.Client = unsubscribed, .EmailAddress = "una@example.org", .PrimaryEmail = True}
            ' The PhoneType is built inline and saved along with the phone.
            Dim phone As New Phone(uow) With {.Client = subscribed, .PhoneNo = "0400 000 001", .PrimaryPhone = True,
                                              .PhoneType = New PhoneType(uow) With {.PhoneType_ = phoneType}}
            Dim call1 As New Contacts(uow) With {.Client = subscribed, .ContactDate = New Date(2036, 1, 5), .MessageDetail = "older"}
            Dim call2 As New Contacts(uow) With {.Client = subscribed, .ContactDate = New Date(2036, 2, 5), .MessageDetail = "newer"}
            uow.CommitChanges()
            subscribedKey = subscribed.ClientGUID
            unsubscribedKey = unsubscribed.ClientGUID
        End Using

        ' In this view the ID column holds the client's GUID and ClientID holds the
        ' FriendlyClientID.
        Dim emails = vwClientEmails.GetClientEmails().Cast(Of ViewRecord)().Where(Function(r) subscribedKey.Equals(r("ID"))).ToList()
        Assert.Equal({"sue@example.org", "Sue", "S-1"}, {CStr(Assert.Single(emails)("Email")), CStr(emails(0)("FirstName")), CStr(emails(0)("ClientID"))})
        Dim unsubscribedRows = vwClientEmails.GetClientUnSubscribed().Cast(Of ViewRecord)()
        ' Una, who is off the mailing list, appears in the unsubscribed list with her email, and
        ' Sue does not.
        Assert.Equal("una@example.org", CStr(Assert.Single(unsubscribedRows, Function(r) unsubscribedKey.Equals(r("ID")))("Email")))
        Assert.DoesNotContain(unsubscribedRows, Function(r) subscribedKey.Equals(r("ID")))

        Dim phones = vwClientPhoneExport.GetList().Cast(Of ViewRecord)().Where(Function(r) subscribedKey.Equals(r("ClientGUID"))).ToList()
        ' The phone type appears as the related PhoneType's own text.
        Assert.Equal({"0400 000 001", phoneType, "Sue"}, {CStr(Assert.Single(phones)("PhoneNo")), CStr(phones(0)("PhoneType")), CStr(phones(0)("FirstName"))})

        ' The contacts come back newest first, with February before January.
        Assert.Equal({"newer", "older"}, vwClientPhonePrint.GetByClientGUID(subscribedKey).Cast(Of ViewRecord)().Select(Function(r) CStr(r("MessageDetail"))))
    End Sub
End Class
