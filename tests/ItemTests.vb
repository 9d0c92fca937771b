''' <summary>
''' Checks that the saleable, consultation and account item views return the right items for an
''' account, joined with that account's details. Each test saves an account and its items in one
''' unit of work and commits. It then queries the views from outside that unit of work and compares
''' item keys read through GuidOf. Account names carry a random suffix, so this test's rows can be
''' picked out from a database shared with other tests.
''' </summary>
Public Class ItemTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    ''' <summary>
    ''' Parses a view cell's text into a Guid. Both Nothing and DBNull become Guid.Empty, so a
    ''' missing key compares unequal to every saved key instead of throwing.
    ''' </summary>
    Private Shared Function GuidOf(value As Object) As Guid
        Return If(value Is Nothing OrElse IsDBNull(value), Guid.Empty, New Guid(value.ToString()))
    End Function

    <Fact>
    Public Sub SaleableAndConsultationItemListsShowTheirItemsWithTheAccount()
        Dim account, consultation, product, retired As Guid
        Using uow As New UnitOfWork()
            Dim acc As New Account(uow) With {.AccountName = "Dietetics " & Guid.NewGuid().ToString("N").Substring(0, 8), .AccountColour = 7}
            ' The account gets its own commit ahead of the items that point at it through
            ' AccountGUID.
            uow.CommitChanges()
            account = acc.AccountGUID
            ' The consultation item leaves IsSaleable and IsConsultationType at their defaults,
            ' and the assertions below expect it both saleable and listed as a consultation.
            consultation = New Items(uow) With {.ItemCode = "C1", .ItemDescription = "Consult", .AccountGUID = account, .DefaultConsultationDuration = 45}.ItemGUID
            product = New Items(uow) With {.ItemCode = "P1", .ItemDescription = "Shake", .AccountGUID = account, .IsConsultationType = False}.ItemGUID
            retired = New Items(uow) With {.ItemCode = "R1", .ItemDescription = "Retired", .AccountGUID = account, .IsSaleable = False}.ItemGUID
            uow.CommitChanges()
        End Using

        ' The filter is built by concatenating the GUID text. The expected order, "Consult" then
        ' "Shake", follows ItemDescription ascending, and "Retired" drops out through IsSaleable =
        ' 1.
        Dim saleable = vwSaleableItems.GetData("WHERE TM1.[AccountGUID] = '" & account.ToString() & "' AND TM1.[IsSaleable] = 1", "ORDER BY TM1.[ItemDescription]")
        Assert.Equal({consultation, product}, saleable.Select(Function(r) GuidOf(r("ItemGUID"))))

        ' Exactly one consultation row is expected for this account: the product
        ' (IsConsultationType False) and the unsaleable item must both be left out.
        Dim row = Assert.Single(vwConsultationItems.GetData().Where(Function(r) GuidOf(r("AccountGUID")) = account))
        Assert.Equal(consultation, GuidOf(row("ItemGUID")))
        Assert.Equal(45, CInt(row("DefaultConsultationDuration")))
        Assert.Equal(7, CInt(row("AccountColour")))
    End Sub

    <Fact>
    Public Sub AccountItemsListOnlySaleableItemsWithTheirAccountName()
        Dim name = "Physio " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim sold, notSold As Guid
        Using uow As New UnitOfWork()
            Dim acc As New Account(uow) With {.AccountName = name}
            uow.CommitChanges()
            sold = New Items(uow) With {.ItemCode = "S1", .ItemDescription = "Sold", .AccountGUID = acc.AccountGUID}.ItemGUID
            notSold = New Items(uow) With {.ItemCode = "N1", .ItemDescription = "Not sold", .AccountGUID = acc.AccountGUID, .IsSaleable = False}.ItemGUID
            uow.CommitChanges()
        End Using

        ' Matching on AccountName is enough here because the name carries a random suffix; only
        ' the saleable item is expected.
        Dim row = Assert.Single(vwAccountItems.GetData().Where(Function(r) name.Equals(r("AccountName"))))
        Assert.Equal(sold, GuidOf(row("ItemGUID")))
    End Sub
End Class
