''' <summary>
''' Exercises Medicare claim records: the vwMedicareClaims period and per-invoice queries, the
''' CannotResubmit rule over claim statuses, and persistence of auth groups, providers, DVA items
''' and import history. Each test writes its objects in one UnitOfWork commit and reads results back
''' through a separate query or a fresh Session.
''' </summary>
Public Class ClaimTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    <Fact>
    Public Sub ClaimsOfAPeriodAreListedWithTheirClientInvoiceAndItem()
        Dim invoiceKey As Guid
        Dim claimKey As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Claire", .LastName = "Claimant"}
            Dim invoice As New GeneralLedger(uow) With {.Client = client, .GLID = 90417}
            Dim item As New InvoicesItems(uow) With {.GeneralLedger = invoice, .InvoiceItemDescription = "Consult 10956"}
            Dim claim As New MedicareClaimHistory(uow) With {.Client = client, .Invoice = invoice, .InvoiceItem = item,
                .ItemCode = "10956", .ClaimStatus = "OK", .RecordDateTime = New Date(2031, 5, 6, 10, 30, 0)}
            uow.CommitChanges()
            invoiceKey = invoice.GLGUID
            claimKey = claim.MedicareClaimHistoryGUID
        End Using
        ' The period is passed as two date strings; the claim recorded inside it comes back as one
        ' row whose Client column reads last name, comma, first name, and whose Invoice column is
        ' the GLID number, not the ledger key.
        Dim row = Assert.Single(vwMedicareClaims.GetMedicareClaims("2031-05-06", "2031-05-07").Cast(Of Object)())
        Assert.Equal(New Object() {claimKey, "Claimant, Claire", 90417, "Consult 10956", "OK"},
                     New Object() {row("MedicareClaimHistoryGUID"), row("Client"), row("Invoice"), row("InvoiceItem"), row("ClaimStatus")})
        ' The same claim is also reached from the invoice side, by the invoice's GLGUID rather
        ' than its GLID.
        Assert.Equal(claimKey, Assert.Single(vwMedicareClaims.GetInvoiceItems(invoiceKey).Cast(Of Object)())("MedicareClaimHistoryGUID"))
    End Sub

    <Fact>
    Public Sub OnlyUnsentAcceptedAndDuplicateClaimsCannotBeResubmitted()
        ' Covers null, empty and each listed status; the expected array below marks only REJECTED
        ' and lowercase ok as resubmittable, so OK in capitals blocks resubmission while ok does
        ' not.
        Dim statuses = {Nothing, "", "NEW", "COMPLETE", "OK", "INVALID", "PROCESSED", "DUPLICATE", "REJECTED", "ok"}
        Dim claims As List(Of MedicareClaimHistory)
        Using uow As New UnitOfWork()
            claims = statuses.Select(Function(s) New MedicareClaimHistory(uow) With {.ClaimStatus = s}).ToList()
            uow.CommitChanges()
        End Using
        Using session As New Session()
            ' Reloading in a new Session makes CannotResubmit read the committed ClaimStatus
            ' values, not the objects built above.
            Dim reloaded = claims.Select(Function(c) session.GetObjectByKey(Of MedicareClaimHistory)(c.MedicareClaimHistoryGUID).CannotResubmit)
            Assert.Equal({True, True, True, True, True, True, True, True, False, False}, reloaded.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AnAuthGroupStartsActiveAndListsItsProvidersBesideTheItemTables()
        Const key = 7101
        Dim importKey As Guid
        Using uow As New UnitOfWork()
            Dim group As New MedicareAuthGroup(uow) With {.AuthGroupId = key, .AuthGroupName = "Clinic group"}
            ' Trailing spaces in the provider number are expected to be gone on read, and neither
            ' Active nor AuthGroupActive is set here yet both read back True.
            Dim provider As New ProviderDetails(uow) With {.MedicareAuthGroup = group, .ProviderNumber = "2447781K  "}
            Dim dvaItem As New DVAAlliedHealthItems(uow) With {.ItemNum = "PS01", .Fee = 150.5, .ItemDescription = "Psychology consult"}
            Dim import As New MBSImportHistory(uow) With {.FileDate = "20260701", .ImportType = "MBS"}
            uow.CommitChanges()
            importKey = import.MBSGUID
        End Using
        Using session As New Session()
            Dim group = session.GetObjectByKey(Of MedicareAuthGroup)(key)
            Assert.True(group.AuthGroupActive)
            Dim provider = Assert.Single(group.Providers)
            Assert.Equal("2447781K", provider.ProviderNumber)
            Assert.True(provider.Active)
            ' DVAAlliedHealthItems is looked up by ItemNum and MedicareAuthGroup by AuthGroupId,
            ' as these GetObjectByKey calls show.
            Assert.Equal(150.5, session.GetObjectByKey(Of DVAAlliedHealthItems)("PS01").Fee)
            Assert.Equal("20260701", session.GetObjectByKey(Of MBSImportHistory)(importKey).FileDate)
        End Using
    End Sub
End Class
