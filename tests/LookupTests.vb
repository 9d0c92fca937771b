''' <summary>
''' Checks that each lookup type lists its saved text in ascending order, that a client's benefit
''' type reads back as text, and that each gender code has a description. Listed saves two rows per
''' type tagged with a shared random marker. It reads the sorted collection back and keeps only the
''' rows with that marker, so rows left by other tests or runs cannot change the result. The first
''' test builds one letter sequence per lookup type and then checks all of them together.
''' </summary>
Public Class LookupTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    ''' <summary>Saves "B …" then "A …" and lists the type sorted by its text, as a picker does; returns this call's rows.</summary>
    Private Shared Function Listed(Of T As PersistentBase)(textProperty As String, make As Func(Of UnitOfWork, String, T)) As String()
        ' The marker is a space plus eight hex characters. Only rows saved by this call end with
        ' it, which is what the EndsWith filter below relies on.
        Dim marker = " " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using uow As New UnitOfWork()
            ' "B" is saved and committed before "A", so storage order is the reverse of text
            ' order. An A,B result can then come only from the sort, not from insertion order.
            For Each first In {"B", "A"}
                make(uow, first & marker)
                uow.CommitChanges()
            Next
        End Using
        ' A fresh Session reads the rows back from the database rather than from objects held by
        ' the unit of work above.
        Using session As New Session()
            ' The XPCollection sorts on textProperty. Null texts are skipped, and each marked text
            ' is cut to its first letter; for example, "A 1a2b3c4d" becomes "A".
            Return New XPCollection(Of T)(session, Nothing, New SortProperty(textProperty, DB.SortingDirection.Ascending)) _
                .Select(Function(o) CStr(o.GetMemberValue(textProperty))).Where(Function(s) s IsNot Nothing AndAlso s.EndsWith(marker)) _
                .Select(Function(s) s.Substring(0, 1)).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub EachLookupListsItsSavedRowsInTextOrder()
        ' Each entry pairs the member that holds the type's text, spelled exactly as the class
        ' declares it, with a builder that sets that member. Some names end in an underscore, and
        ' Holiday reuses "Title".
        Dim lists = New Dictionary(Of String, String()) From {
            {"Titles", Listed("Title", Function(u, t) New Titles(u) With {.Title = t})},
            {"MaritalStatus", Listed("MaritalStatus_", Function(u, t) New MaritalStatus(u) With {.MaritalStatus_ = t})},
            {"Occupations", Listed("Occupation", Function(u, t) New Occupations(u) With {.Occupation = t})},
            {"PractitionerTypes", Listed("PractitionerType", Function(u, t) New PractitionerTypes(u) With {.PractitionerType = t})},
            {"Ethnicity", Listed("Ethnicity_", Function(u, t) New Ethnicity(u) With {.Ethnicity_ = t})},
            {"BenefitType", Listed("BenefitType_", Function(u, t) New BenefitType(u) With {.BenefitType_ = t})},
            {"InsuranceType", Listed("InsuranceType_", Function(u, t) New InsuranceType(u) With {.InsuranceType_ = t})},
            {"Countries", Listed("Country", Function(u, t) New Countries(u) With {.Country = t})},
            {"StateRegion", Listed("StateRegion_", Function(u, t) New StateRegion(u) With {.StateRegion_ = t})},
            {"Postcode", Listed("Suburb", Function(u, t) New Postcode(u) With {.Suburb = t})},
            {"PhoneType", Listed("PhoneType_", Function(u, t) New PhoneType(u) With {.PhoneType_ = t})},
            {"AddressType", Listed("AddressType_", Function(u, t) New AddressType(u) With {.AddressType_ = t})},
            {"ReferralSource", Listed("ReferralSource", Function(u, t) New ReferralSource(u) With {.ReferralSource = t})},
            {"ReferralReason", Listed("ReferralReason_", Function(u, t) New ReferralReason(u) With {.ReferralReason_ = t})},
            {"CancellationReason", Listed("CancellationReason_", Function(u, t) New CancellationReason(u) With {.CancellationReason_ = t})},
            {"InvoiceStatus", Listed("Status", Function(u, t) New InvoiceStatus(u) With {.Status = t})},
            {"PaymentTypes", Listed("PaymentType", Function(u, t) New PaymentTypes(u) With {.PaymentType = t})},
            {"MedicalConditions", Listed("MedicalConditionDescription", Function(u, t) New MedicalConditions(u) With {.MedicalConditionDescription = t})},
            {"Medications", Listed("Medication", Function(u, t) New Medications(u) With {.Medication = t})},
            {"Supplements", Listed("SupplementDescription", Function(u, t) New Supplements(u) With {.SupplementDescription = t})},
            {"ContactTypes", Listed("ContactType", Function(u, t) New ContactTypes(u) With {.ContactType = t})},
            {"SMSCreditCodes", Listed("CreditCode", Function(u, t) New SMSCreditCodes(u) With {.CreditCode = t})},
            {"Holiday", Listed("Title", Function(u, t) New Holiday(u) With {.Title = t})},
            {"ConsultationPermission", Listed("ConsultationPermission", Function(u, t) New ConsultationPermission(u) With {.ConsultationPermission = t})},
            {"DocumentPermission", Listed("DocumentPermission", Function(u, t) New DocumentPermission(u) With {.DocumentPermission = t})},
            {"HistoryPermission", Listed("HistoryPermission", Function(u, t) New HistoryPermission(u) With {.HistoryPermission = t})}}
        ' The failure message names the lookup and the letters it got, for example "Titles: B,A",
        ' so a failure shows which type sorted wrongly.
        Assert.All(lists, Sub(l) Assert.True(l.Value.SequenceEqual({"A", "B"}), l.Key & ": " & String.Join(",", l.Value)))
    End Sub

    <Fact>
    Public Sub AClientsBenefitTypeReadsAsItsTextOrEmpty()
        Dim withType, without As Guid
        Using uow As New UnitOfWork()
            ' The benefit type is committed before the client stores its BenefitTypeGUID.
            Dim pension As New BenefitType(uow) With {.BenefitType_ = "Pension"}
            uow.CommitChanges()
            Dim pensioner As New Client(uow) With {.FirstName = "Pen", .LastName = "Sioner", .BenefitTypeGUID = pension.BenefitTypeGUID}
            Dim other As New Client(uow) With {.FirstName = "No", .LastName = "Benefit"}
            uow.CommitChanges()
            withType = pensioner.ClientGUID
            without = other.ClientGUID
        End Using
        ' A linked client reads "Pension". A client with no benefit type and a GUID that matches
        ' no client both read as an empty string, not Nothing and not an exception.
        Assert.Equal({"Pension", "", ""}, {vwClientBenefitType.GetBT(withType), vwClientBenefitType.GetBT(without), vwClientBenefitType.GetBT(Guid.NewGuid())})
    End Sub

    <Fact>
    Public Sub EachGenderHasItsDescriptionAndAnUnknownCodeThrows()
        ' Each of the four listed members maps to its own description text.
        Assert.Equal({"Male", "Female", "Indeterminate", "Unknown or inadequately described"},
                     {GenderEnumeration.Male, GenderEnumeration.Female, GenderEnumeration.Indeterminate, GenderEnumeration.Unknown}.Select(AddressOf GenderMetaData.GetDescription))
        ' A code outside the four listed ones is expected to raise IndexOutOfRangeException rather
        ' than return a fallback text.
        Assert.Throws(Of IndexOutOfRangeException)(Function() GenderMetaData.GetDescription(CType(4, GenderEnumeration)))
    End Sub
End Class
