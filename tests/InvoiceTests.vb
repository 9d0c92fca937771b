''' <summary>
''' Checks how ledger entries act as invoices, payments, refunds and credits: their totals,
''' balances, rebate and gap figures, and the lookups from an invoice to its referral, practitioner
''' and provider. It also checks the views that list invoices, credits, third-party lines and
''' payment prints. Entry, Line and Pay build the rows: each entry gets a transaction type and the
''' same date, lines and payments join the session of the entry they belong to, and Pay links a
''' paying entry to the entry it pays. In these tests type 2 is used as invoice, 1 as payment, 3 as
''' refund and 4 as credit.
''' </summary>
Public Class InvoiceTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    Private Shared Function Entry(uow As UnitOfWork, client As Client, typeID As Integer) As GeneralLedger
        Return New GeneralLedger(uow) With {.Client = client, .GLTransactionTypeID = typeID, .GLTransactionDateTime = New Date(2031, 8, 1)}
    End Function

    ''' <summary>
    ''' Discount and GST are per unit: the totals below multiply them by the quantity.
    ''' </summary>
    Private Shared Function Line(invoice As GeneralLedger, price As Decimal, quantity As Decimal, Optional discount As Decimal = 0D, Optional gst As Decimal = 0D) As InvoicesItems
        Return New InvoicesItems(invoice.Session) With {.GeneralLedger = invoice, .InvoiceItemSellPrice = price, .ItemQuantity = quantity,
                                                        .ItemDiscount = discount, .ItemGSTAmount = gst}
    End Function

    ''' <summary>
    ''' GLGUID takes the paying entry and GLPaymentForGLGUID the entry it pays, both as ledger entry
    ''' objects.
    ''' </summary>
    Private Shared Function Pay(payment As GeneralLedger, invoice As GeneralLedger, amount As Decimal) As GeneralLedgerPayment
        Return New GeneralLedgerPayment(payment.Session) With {.GLGUID = payment, .GLPaymentForGLGUID = invoice, .AmountPaid = amount}
    End Function

    <Fact>
    Public Sub InvoiceWithTwoLinesADiscountAndAPartPaymentGivesItsTotalsAndBalanceOwing()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Ivy", .LastName = "Invoice"}
            Dim invoice = Entry(uow, client, 2)
            Line(invoice, 100D, 2D, discount:=10D, gst:=9D)
            Line(invoice, 50D, 1D, gst:=5D)
            Pay(Entry(uow, client, 1), invoice, 100D)
            uow.CommitChanges()
            key = invoice.GLGUID
        End Using

        Using session As New Session()
            Dim invoice = session.GetObjectByKey(Of GeneralLedger)(key)
            ' The sell price of 250 is 100 × 2 + 50, the discount of 20 is 10 × 2, and the GST of
            ' 23 is 9 × 2 + 5.
            Assert.Equal(250D, invoice.InvoiceSellPriceTotal)
            Assert.Equal(20D, invoice.InvoiceDiscountTotal)
            Assert.Equal(23D, invoice.InvoiceGSTTotal)
            ' The grand total of 253 is 250 − 20 + 23, and with 100 paid the balance owing is 153.
            Assert.Equal(253D, invoice.InvoiceGrandTotal)
            Assert.Equal(100D, invoice.InvoiceTotalPaid)
            Assert.Equal(153D, invoice.InvoiceBalanceOwing)
            ' The line totals are (100 − 10 + 9) × 2 = 198 and 50 + 5 = 55; they are sorted so the
            ' check does not depend on collection order.
            Assert.Equal({198D, 55D}, invoice.InvoicesItems.Select(Function(i) i.ItemTotal).OrderByDescending(Function(t) t))
        End Using
        Assert.Contains(vwInvoiceList.GetList().Cast(Of ViewRecord)(), Function(r) CType(r("GLGUID"), Guid) = key)
    End Sub

    <Fact>
    Public Sub GrandTotalAddsEachPartRoundedToCents()
        Using uow As New UnitOfWork()
            Dim invoice = Entry(uow, New Client(uow) With {.FirstName = "Round", .LastName = "Cents"}, 2)
            Line(invoice, 100.004D, 1D, gst:=10.004D)
            ' Each part is rounded to cents before adding, so 100.004 becomes 100.00 and 10.004
            ' becomes 10.00, giving 110. The sell-price-less-discount total keeps the unrounded
            ' 100.004.
            Assert.Equal(110D, invoice.InvoiceGrandTotal)
            Assert.Equal(100.004D, invoice.ItemSellPriceLessDiscountTotal)
        End Using
    End Sub

    <Fact>
    Public Sub LinesAreFoundByTheirRebateAndLoyaltyInCriteria()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim invoice = Entry(uow, New Client(uow) With {.FirstName = "Reba", .LastName = "Loyal"}, 2)
            ' With quantity 1, each amount equals its line's total, so the criteria below look for
            ' 30 and 5.
            Line(invoice, 80D, 1D).InvoiceItemRebateAmount = 30D
            Line(invoice, 80D, 1D).InvoiceItemLoyaltyAmount = 5D
            uow.CommitChanges()
            key = invoice.GLGUID
        End Using
        Using session As New Session()
            ' Each criterion is a field comparison. The matches are narrowed in memory to this
            ' invoice's lines, and exactly one line must meet each criterion.
            For Each f In {InvoicesItems.Fields.InvoiceItemRebateTotal = 30D, InvoicesItems.Fields.InvoiceItemLoyaltyTotal = 5D}
                Assert.Single(New XPCollection(Of InvoicesItems)(session, f).Where(Function(i) i.GeneralLedger.GLGUID = key))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub OnlyInvoicesOweAndRefundsAreCountedApartFromPayments()
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Refund", .LastName = "Owed"}
            Dim invoice = Entry(uow, client, 2)
            Line(invoice, 120D, 1D)
            Dim refund = Entry(uow, client, 3)
            Line(refund, 120D, 1D)
            Dim payment = Entry(uow, client, 1)
            ' The invoice of 120 is overpaid by 30, and the same payment also pays 30 toward the
            ' refund.
            Pay(payment, invoice, 150D)
            Pay(payment, refund, 30D)
            uow.CommitChanges()

            ' 120 − 150 gives −30. The invoice counts no refund total, while the refund counts its
            ' 30 as a refund and is neither paid nor owing as an invoice.
            Assert.Equal(-30D, invoice.InvoiceBalanceOwing)
            Assert.Equal(0D, invoice.RefundTotal)
            Assert.Equal(30D, refund.RefundTotal)
            Assert.Equal(0D, refund.InvoiceTotalPaid)
            Assert.Equal(0D, refund.InvoiceBalanceOwing)
        End Using
    End Sub

    <Fact>
    Public Sub GapIsWhatRebateAndLoyaltyLeaveOfEachLine()
        Using uow As New UnitOfWork()
            Dim invoice = Entry(uow, New Client(uow) With {.FirstName = "Gap", .LastName = "Fund"}, 2)
            ' The first line is 100 × 2 with a discount of 10 and GST of 9 per unit, for a total
            ' of (100 − 10 + 9) × 2 = 198.
            Dim first = Line(invoice, 100D, 2D, discount:=10D, gst:=9D)
            first.InvoiceItemRebateAmount = 80D
            first.InvoiceItemLoyaltyAmount = 20D
            Dim second = Line(invoice, 40D, 1D)
            second.InvoiceItemRebateAmount = 25D

            ' Rebate and loyalty are whole-line amounts: 198 − 80 − 20 = 98. The second line
            ' leaves 40 − 25 = 15, so the invoice gap is 98 + 15 = 113 and the rebate total is 80
            ' + 25 = 105.
            Assert.Equal(98D, first.InvoiceItemGapTotal)
            Assert.Equal(105D, invoice.InvoiceRebateTotal)
            Assert.Equal(20D, invoice.InvoiceLoyaltyTotal)
            Assert.Equal(113D, invoice.InvoiceGapTotal)
        End Using
    End Sub

    <Fact>
    Public Sub InvoiceFindsItsReferralReferrerPractitionerAndProvider()
        Dim practitioner = TestDatabase.NewUser(2, "Penny", "Provider")
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Referred", .LastName = "Client", .HealthFundGUID = Guid.NewGuid()}
            Dim referrer As New Referrers(uow)
            Dim referral As New Referral(uow) With {.Client = client, .Referrers = referrer}
            Dim location As New Locations(uow)
            ' The client, referrer, referral and location are committed before the invoice takes
            ' the location's ID.
            uow.CommitChanges()
            Dim invoice = Entry(uow, client, 2)
            invoice.GLPractitionerID = practitioner.UserID
            invoice.GLLocationID = location.LocationID
            Line(invoice, 10D, 1D)
            ' Only the second line has an appointment, and that appointment's referral is what
            ' GetReferral must find.
            Line(invoice, 10D, 1D).Appointment = New Appointments(uow) With {.Client = client, .AppointmentReferralGUID = referral}
            Dim user = uow.GetObjectByKey(Of Users)(practitioner.UserID)
            Dim provider As New ProviderDetails(uow) With {.User = user, .Location = location}
            uow.CommitChanges()

            Assert.Same(referral, invoice.GetReferral())
            Assert.Same(referrer, invoice.GetReferrer())
            Assert.Equal("Penny Provider", invoice.GetPractionerName())
            Assert.Same(provider, invoice.GetProvider())
            ' No ProviderDetails carries the client's HealthFundGUID yet. Once one is added for
            ' the same user and location, that one is returned.
            Assert.Null(invoice.GetHealthFundProvider())
            Dim fundProvider As New ProviderDetails(uow) With {.User = user, .Location = location, .HealthFundGUID = client.HealthFundGUID}
            uow.CommitChanges()
            Assert.Same(fundProvider, invoice.GetHealthFundProvider())
            ' After GLPractitionerID becomes −1, both the name lookup and the provider lookup give
            ' Nothing.
            invoice.GLPractitionerID = -1
            Assert.Null(invoice.GetPractionerName())
            Assert.Null(invoice.GetProvider())
        End Using
    End Sub

    <Fact>
    Public Sub CreditListsTheInvoicesItPaid()
        Dim creditKey, invoiceKey As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Credit", .LastName = "Note"}
            Dim invoice = Entry(uow, client, 2)
            Line(invoice, 60D, 1D)
            Dim credit = Entry(uow, client, 4)
            ' The credit pays 25 to the invoice and 5 to a refund entry; only the invoice row
            ' appears in the view, with 25.
            Pay(credit, invoice, 25D)
            Pay(credit, Entry(uow, client, 3), 5D)
            uow.CommitChanges()
            creditKey = credit.GLGUID
            invoiceKey = invoice.GLGUID
        End Using

        Dim row = Assert.Single(vwCreditInvoices.GetList(creditKey).Cast(Of ViewRecord)())
        Assert.Equal(invoiceKey, CType(row("InvoiceGUID"), Guid))
        Assert.Equal(25D, CDec(row("PaidAmount")))
    End Sub

    <Fact>
    Public Sub ThirdPartyInvoiceListsEachReferencedClientOnceAndItsLinesPerClient()
        Dim invoiceKey, payerKey, firstKey, secondKey As Guid
        Dim firstLines As New List(Of Guid)
        Using uow As New UnitOfWork()
            ' The payer is a client with ClientEntryTypeID 3, and each line names the covered
            ' client it is for.
            Dim payer As New Client(uow) With {.FirstName = "Third", .LastName = "Party", .ClientEntryTypeID = 3}
            Dim first As New Client(uow) With {.FirstName = "First", .LastName = "Covered"}
            Dim second As New Client(uow) With {.FirstName = "Second", .LastName = "Covered"}
            uow.CommitChanges()
            Dim invoice = Entry(uow, payer, 2)
            Dim a = Line(invoice, 10D, 1D)
            a.InvoiceItemReferencedClientGUID = first.ClientGUID
            Dim b = Line(invoice, 20D, 1D)
            b.InvoiceItemReferencedClientGUID = first.ClientGUID
            ' Two lines reference first and one references second, yet the client view returns
            ' each client once.
            Line(invoice, 30D, 1D).InvoiceItemReferencedClientGUID = second.ClientGUID
            uow.CommitChanges()
            invoiceKey = invoice.GLGUID
            payerKey = payer.ClientGUID
            firstKey = first.ClientGUID
            secondKey = second.ClientGUID
            firstLines.AddRange({a.InvoiceItemGUID, b.InvoiceItemGUID})
        End Using

        Dim clients = vwThirdPartyInvoiceClients.GetList(invoiceKey).Cast(Of ViewRecord)().Select(Function(r) CType(r("InvoiceItemReferencedClientGUID"), Guid))
        Assert.Equal({firstKey, secondKey}.OrderBy(Function(g) g), clients.OrderBy(Function(g) g))
        ' The lines for the first client are fetched by invoice, payer and client keys and must be
        ' exactly a and b.
        Dim lines = vwGLInvoicesItemsByReferencedGLGUID_ClientGUID.GetList(invoiceKey, payerKey, firstKey).Cast(Of ViewRecord)().Select(Function(r) CType(r("InvoiceItemGUID"), Guid))
        Assert.Equal(firstLines.OrderBy(Function(g) g), lines.OrderBy(Function(g) g))
    End Sub

    <Fact>
    Public Sub PaymentPrintShowsThePaymentWithItsClient()
        Dim paymentKey As Guid
        Using uow As New UnitOfWork()
            Dim preferred As New PaymentTypes(uow) With {.PaymentType = "Cheque"}
            Dim used As New PaymentTypes(uow) With {.PaymentType = "Card"}
            ' The client prefers a cheque but the payment is by card, and the print must show the
            ' payment's own type.
            Dim payment = Entry(uow, New Client(uow) With {.FirstName = "Paying", .LastName = "Printer", .PreferredPaymentTypeGUID = preferred.PaymentTypeGUID}, 1)
            payment.GLAmount = 42.5D
            payment.GLPaymentTypeGUID = used.PaymentTypeGUID
            uow.CommitChanges()
            paymentKey = payment.GLGUID
        End Using

        Dim row = Assert.Single(vwPaymentPrint_PayOnly.GetData("WHERE TM1.[GLGUID] = '" & paymentKey.ToString() & "'").Cast(Of ViewRecord)())
        Assert.Equal(42.5D, CDec(row("GLAmount")))
        Assert.Equal("Printer", row("LastName"))
        Assert.Equal("Paying", row("FirstName"))
        Assert.Equal("Card", row("PaymentType"))
    End Sub

    <Fact>
    Public Sub LocationsOfANewDatabaseAreNumberedFromZero()
        ' With the unit of work on TestDatabase.NewDataLayer, the first location gets ID 0 before
        ' any is saved, and once it is committed the next one gets 1.
        Using uow As New UnitOfWork(TestDatabase.NewDataLayer())
            Dim first As New Locations(uow) With {.Location = "First site"}
            Assert.Equal(0, first.LocationID)
            uow.CommitChanges()
            Assert.Equal(1, New Locations(uow) With {.Location = "Second site"}.LocationID)
        End Using
    End Sub

    <Fact>
    Public Sub LocationSuburbComesFromItsPostcode()
        Using uow As New UnitOfWork()
            Dim location As New Locations(uow)
            ' Without a postcode the suburb is an empty string; setting an unsaved postcode fills
            ' it straight away.
            Assert.Equal("", location.SuburbPostcode)
            location.Postcode = New Postcode(uow) With {.Suburb = "Seaside"}
            Assert.Equal("Seaside", location.SuburbPostcode)
        End Using
    End Sub
End Class
