''' <summary>
''' Checks the referral counts and the referrer name and address texts, both on saved objects and on
''' objects that were never saved. Saved cases are committed in a unit of work and read back by key
''' through a fresh Session. The fallback cases are read straight from new objects inside an open
''' unit of work.
''' </summary>
Public Class ReferralTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    <Fact>
    Public Sub AnEapReferralCountsDownWithItsAttendedAppointments()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Eap", .LastName = "Employee"}
            Dim referrer As New Referrers(uow) With {.ReferrerFirstName = "Rhea", .ReferrerLastName = "Ferris"}
            ' The referral allows 6 visits, the number the remaining count is taken from.
            Dim referral As New Referral(uow) With {.Client = client, .Referrers = referrer, .EAPReferralNumber = "EAP-77", .ReferralDurationNoOfVisits = 6}
            For d = 1 To 2
                Dim appointment As New Appointments(uow) With {.Client = client, .AppointmentStartTime = New Date(2026, 6, d, 9, 0, 0)}
                ' The link is set from the appointment side, and referral.Appointments already
                ' shows both appointments before the commit, so 2 is stored as used.
                appointment.AppointmentReferralGUID = referral
            Next
            referral.EAPReferralQtyUsed = referral.Appointments.Count
            uow.CommitChanges()
            key = referral.ReferralGUID
        End Using
        Using session As New Session()
            Dim referral = session.GetObjectByKey(Of Referral)(key)
            Assert.Equal(2, referral.Appointments.Count)
            ' The remaining count is 6 allowed minus 2 used = 4.
            Assert.Equal(4, referral.EAPReferralQtyRemaining)
            Assert.True(referral.IsCurrentReferral)
            ' ReferralDate is never set here, yet it is expected to read as today.
            Assert.Equal(Date.Today, referral.ReferralDate)
            Assert.Equal("Rhea Ferris", referral.ReferrersReferrerFullName)
        End Using
    End Sub

    <Fact>
    Public Sub AReferrerReadsItsNameTitleAndAddressTexts()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim title As New Titles(uow) With {.Title = "Dr"}
            Dim state As New StateRegion(uow) With {.StateRegion_ = "TAS"}
            Dim postcode As New Postcode(uow) With {.Postcode_ = "7000", .Suburb = "Hobart", .StateRegion = state}
            Dim referrer As New Referrers(uow) With {.ReferrerFirstName = "Ann", .ReferrerLastName = "Lee", .Postcode = postcode}
            ' The title is linked by its GUID rather than through an object property.
            referrer.ReferrerTitleGUID = title.TitleGUID
            uow.CommitChanges()
            key = referrer.ReferrerGUID
        End Using
        Using session As New Session()
            Dim r = session.GetObjectByKey(Of Referrers)(key)
            ' The four forms expected are first-then-last, last-comma-first, first-comma-last, and
            ' the title followed by the full name.
            Assert.Equal({"Ann Lee", "Lee, Ann", "Ann, Lee", "Dr Ann Lee"},
                         {r.ReferrerFullName, r.ReferrerLastFirstName, r.ReferrerFirstLastName, r.ReferrerFullNameAndTitle})
            Assert.Equal({"7000", "Hobart", "TAS"}, {r.ReferrerPostcode, r.ReferrerSuburb, r.ReferrerStateRegion})
        End Using
    End Sub

    <Fact>
    Public Sub MissingReferrerPartsFallBack()
        ' Nothing here is committed; every value is read from unsaved objects.
        Using uow As New UnitOfWork()
            Dim onlyLast As New Referrers(uow) With {.ReferrerLastName = "Lee"}
            ' With only a last name, every form reduces to "Lee", with no stray comma, space or
            ' title.
            Assert.Equal({"Lee", "Lee", "Lee", "Lee"},
                         {onlyLast.ReferrerFullName, onlyLast.ReferrerLastFirstName, onlyLast.ReferrerFirstLastName, onlyLast.ReferrerFullNameAndTitle})
            Assert.Null(onlyLast.ReferrerStateRegion)
            ' A referrer whose postcode has no state reads Nothing, the same as one with no
            ' postcode at all.
            Dim stateless As New Referrers(uow) With {.Postcode = New Postcode(uow) With {.Postcode_ = "0870"}}
            Assert.Null(stateless.ReferrerStateRegion)
            ' A referral with no referrer gives an empty string rather than Nothing.
            Assert.Equal("", New Referral(uow).ReferrersReferrerFullName)
        End Using
    End Sub
End Class
