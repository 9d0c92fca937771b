''' <summary>
''' Tests the Client persistent class's derived values: child collections, lookup names resolved
''' from stored GUIDs, formatted phone and address texts, and code-to-text properties whose setters
''' write codes back. The first test builds a client with every kind of child in one commit and
''' reads it back in a fresh Session; the others check defaults and setters on objects in a
''' UnitOfWork that is never committed.
''' </summary>
Public Class ClientRecordTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    <Fact>
    Public Sub ClientWithItsChildrenReadsBackThroughItsHelpers()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim state As New StateRegion(uow) With {.StateRegion_ = "VIC"}
            Dim postcode As New Postcode(uow) With {.Suburb = "Carlton", .Postcode_ = "3053", .StateRegion = state}
            Dim homeType As New AddressType(uow) With {.AddressType_ = "Home"}
            Dim postalType As New AddressType(uow) With {.AddressType_ = "Postal"}
            Dim mobileType As New PhoneType(uow) With {.PhoneType_ = "Mobile", .IsMobilePhoneType = True}
            Dim workType As New PhoneType(uow) With {.PhoneType_ = "Work"}
            Dim marital As New MaritalStatus(uow) With {.MaritalStatus_ = "Married"}
            Dim occupation As New Occupations(uow) With {.Occupation = "Baker"}
            Dim title As New Titles(uow) With {.Title = "Dr"}
            Dim payment As New PaymentTypes(uow) With {.PaymentType = "Cash"}
            Dim ethnicity As New Ethnicity(uow) With {.Ethnicity_ = "Other"}
            Dim benefit As New BenefitType(uow) With {.BenefitType_ = "Pension"}
            Dim fund As New HealthFund(uow) With {.HealthFund_ = "Fund One", .HFDigits = "8"}
            ' A fresh GUID in the segment name keeps it different from any segment other tests
            ' create.
            Dim segment As New Segment(uow) With {.SegmentName = "Seg " & Guid.NewGuid().ToString()}
            ' Lookups are linked by assigning their GUIDs rather than the objects; their texts are
            ' expected back through properties such as MaritalStatus after the reload.
            Dim client As New Client(uow) With {.FirstName = "Ann", .LastName = "Record", .PreferredName = "Annie",
                .Gender = "F", .DVACardType = "G", .MaritalStatusGUID = marital.MaritalStatusGUID,
                .OccupationGUID = occupation.OccupationGUID, .ClientTitleGUID = title.TitleGUID,
                .PreferredPaymentTypeGUID = payment.PaymentTypeGUID, .EthnicityGUID = ethnicity.EthnicityGUID,
                .BenefitTypeGUID = benefit.BenefitTypeGUID, .HealthFundGUID = fund.HealthFundGUID}
            ' Postal is added before home, and the non-primary phone and email before the primary
            ' ones, so the asserted orders show primary entries listed first.
            Dim postal As New Address(uow) With {.Client = client, .AddressLine1 = "PO Box 9", .AddressType = postalType, .Postcode = postcode}
            Dim home As New Address(uow) With {.Client = client, .AddressLine1 = "1 High St", .AddressType = homeType, .Postcode = postcode}
            Dim work As New Phone(uow) With {.Client = client, .PhoneNo = "0390001111", .PhoneType = workType}
            Dim mobile As New Phone(uow) With {.Client = client, .PhoneNo = "0400111222", .PhoneType = mobileType, .PrimaryPhone = True}
            Dim other As New Email(uow) With {.Client = client, .EmailAddress = "other@example.com"}
            Dim main As New Email(uow) With {.Client = client, .EmailAddress = "main@example.com", .PrimaryEmail = True}
            Dim membership As New ClientSegment(uow) With {.Client = client, .Segment = segment}
            Dim older As New Referral(uow) With {.Client = client, .ReferralDate = New Date(2020, 1, 1)}
            Dim newer As New Referral(uow) With {.Client = client, .ReferralDate = New Date(2022, 1, 1)}
            Dim contact As New Contacts(uow) With {.Client = client}
            Dim history As New ClientHistory(uow) With {.Client = client, .HText1 = "history"}
            uow.CommitChanges()
            key = client.ClientGUID
        End Using
        Using session As New Session()
            Dim client = session.GetObjectByKey(Of Client)(key)
            ' Asking twice for the same key in one Session returns the same instance.
            Assert.Same(client, session.GetObjectByKey(Of Client)(key))
            Assert.Equal({"main@example.com", "other@example.com"}, client.Emails.Select(Function(e) e.EmailAddress))
            Assert.Equal({"0400111222", "0390001111"}, client.Phones.Select(Function(p) p.PhoneNo))
            ' The default indexer with False formats each phone as type, number, a star for the
            ' primary phone, then a space.
            Assert.Equal("Mobile 0400111222* Work 0390001111 ", client(False))
            Assert.Equal("0400111222", client.MobilePhoneNumbers)
            Assert.Equal(2, client.Addresses.Count)
            ' The home address is the one typed Home, split into street, then suburb, state and
            ' postcode joined by spaces.
            Assert.Equal({"1 High St", "Carlton VIC 3053"}, client.GetHomeAddress().Cast(Of String)())
            Assert.Equal("1 High St" & vbNewLine & "Carlton VIC 3053", client.GetHomeAddress_SingleLine())
            ' Referrals come back newest first.
            Assert.Equal({New Date(2022, 1, 1), New Date(2020, 1, 1)}, client.Referrals.Select(Function(r) r.ReferralDate))
            Assert.Equal(key, Assert.Single(client.Segments).Client.ClientGUID)
            Assert.Single(client.Contacts)
            Assert.Equal("history", Assert.Single(client.ClientHistory).HText1)
            Assert.Equal({"Married", "Baker", "Dr", "Cash", "Other", "Pension"},
                         {client.MaritalStatus, client.Occupation, client.ClientTitle, client.PreferredPaymentType, client.Ethnicity, client.BenefitType})
            Assert.Equal("Fund One", client.GetHealthFundName())
            Assert.Equal("8", client.GetHealthFundDigits())
            ' Code F reads as Female and DVA code G as Gold Card.
            Assert.Equal("Female", client.GenderExpanded)
            Assert.Equal("Gold Card", client.DVACardTypeExpanded)
            Assert.Equal("Ann (Annie) Record", client.ClientFirstPreferredLastName)
            Assert.Equal("Record, Ann", client.ClientLastFirstName)
        End Using
    End Sub

    <Fact>
    Public Sub NewClientStartsWithDefaultsAndEmptyLookupTexts()
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Blank"}
            Assert.NotEqual(Guid.Empty, client.ClientGUID)
            ' A new client already has a non-empty GUID and starts with these flags False.
            Assert.False(client.MailingList Or client.Deceased Or client.PrivacyFormSigned)
            Assert.Equal("", client.MaritalStatus & client.Occupation & client.ClientTitle & client.PreferredPaymentType &
                         client.Ethnicity & client.BenefitType & client.GetHealthFundName())
            ' With no phones, MobilePhoneNumbers reads (None), unlike the empty strings the other
            ' lookups give.
            Assert.Equal("(None)", client.MobilePhoneNumbers)
            Assert.Equal({"", ""}, client.GetHomeAddress().Cast(Of String)())
            ' Without a birth date the age and each date part read zero.
            Assert.Equal({0L, 0, 0, 0}, {client.ClientAge, client.DOBYear, client.DOBMonth, client.DOBDay})
            Dim address As New Address(uow) With {.Client = client, .AddressLine1 = "No postcode"}
            ' An address with no type or postcode gives empty strings for its derived parts.
            Assert.Equal("", address.TypeOfAddress & address.PostalCode & address.Suburb & address.StateRegion)
        End Using
    End Sub

    <Fact>
    Public Sub GenderAndCardTextsWriteBackTheirCodes()
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.Gender = "M"}
            ' Assigning the text of M back stores code 1, not M, so a read-then-write round trip
            ' changes the stored code.
            client.GenderExpanded = client.GenderExpanded
            Assert.Equal("1", client.Gender)
            client.GenderExpanded = "Unknown"
            ' Unknown clears the code to Nothing yet still reads back as Unknown.
            Assert.Null(client.Gender)
            Assert.Equal("Unknown", client.GenderExpanded)
            client.DVACardTypeExpanded = "Orange Card"
            Assert.Equal("O", client.DVACardType)
            client.DVACardTypeExpanded = "Platinum"
            ' A card name the setter does not recognise stores an empty string.
            Assert.Equal("", client.DVACardType)
        End Using
    End Sub

    <Fact>
    Public Sub AppointmentsListLeavesOutCancelledNewestFirst()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Appt", .LastName = "List"}
            ' Days are created out of order and day 2 is cancelled, so the asserted 3 then 1 shows
            ' both the newest-first sort and the cancelled filter.
            For Each d In {3, 1, 2}
                Dim appointment As New Appointments(uow) With {.Client = client, .AppointmentStartTime = New Date(2021, 5, d, 9, 0, 0),
                    .AppointmentCancelled = (d = 2)}
            Next
            uow.CommitChanges()
            key = client.ClientGUID
        End Using
        Using session As New Session()
            Dim client = session.GetObjectByKey(Of Client)(key)
            Assert.Equal({3, 1}, client.Appointments.Select(Function(a) a.AppointmentStartTime.Day))
        End Using
    End Sub
End Class
