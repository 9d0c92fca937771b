''' <summary>
''' Checks the EFTPOS, daily summary and health-fund reconciliation views, and the claim status text
''' built for invoice ledger entries. Pay and Claim build ledger rows, terminal records and claims
''' inside a caller's unit of work, and the caller commits them all at once. The views are then
''' queried with text date bounds and a merchant ID from Unique, which keeps each test's rows apart.
''' The date ranges are chosen around each row's time so that some rows fall just outside them.
''' </summary>
Public Class ReconciliationTests
    ''' <summary>
    ''' This is the payment type key that terminal payments are saved with and that the EFTPOS rows
    ''' are expected to report back. No PaymentTypes row is saved for it here.
    ''' </summary>
    Private Shared ReadOnly Eftpos As Guid = Guid.Parse("11111111-1111-1111-1111-111111111111")

    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    ''' <summary>A payment (ledger type 1) of the given type, with its terminal record when a merchant is given.</summary>
    Private Shared Sub Pay(uow As UnitOfWork, client As Client, paymentType As Guid, amount As Decimal, time As Date, merchant As String)
        Dim gl As New GeneralLedger(uow) With {.Client = client, .GLTransactionTypeID = 1, .GLAmount = amount, .GLPaymentTypeGUID = paymentType, .GLTransactionDateTime = time}
        ' Only payments given a merchant get a terminal record. Cash passes Nothing, so it appears
        ' only in the per-payment-type sums.
        If merchant IsNot Nothing Then
            ' The terminal record is tied to the ledger row through GLGUID and stores the amount
            ' as a Double.
            Dim terminal As New EFTPOSData(uow) With {.ID = Guid.NewGuid().ToString(), .GLGUID = gl.GLGUID, .MerchantID = merchant, .TerminalID = "T1",
                                                       .Amount = CDbl(amount), .TransactionDateTime = time, .TransactionType = "P", .CardType = "VISA"}
        End If
    End Sub

    <Fact>
    Public Sub EftposPaymentsInTheRangeReconcilePerMerchantAndSumPerPaymentType()
        Dim day As New Date(2037, 7, 13)
        Dim merchantA = Unique("A"), merchantB = Unique("B")
        Dim cashName = Unique("Cash ")
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Eftpos", .LastName = "Payer"}
            Dim cash As New PaymentTypes(uow) With {.PaymentType = cashName}
            ' Times are offsets from the test day's midnight. The 9h, 15h, 10h and 11h rows fall
            ' inside the queried day. The -1h row falls on the day before, and AddDays(1) lands
            ' exactly on the range's end.
            Pay(uow, client, Eftpos, 10D, day.AddHours(9), merchantA)
            Pay(uow, client, Eftpos, 5.5D, day.AddHours(15), merchantA)
            Pay(uow, client, Eftpos, 7D, day.AddHours(-1), merchantA)
            Pay(uow, client, Eftpos, 20D, day.AddHours(10), merchantB)
            Pay(uow, client, cash.PaymentTypeGUID, 3D, day.AddHours(11), Nothing)
            Pay(uow, client, cash.PaymentTypeGUID, 4D, day.AddDays(1), Nothing)
            uow.CommitChanges()
        End Using

        Dim a = vwEFTPOSReconciliation.GetData("2037.07.13", "2037.07.14", merchantA)
        ' For merchant A, 10 and 5.5 are expected and the 7 from the previous evening is left out.
        ' The amounts are sorted here because the view's row order is not what is being checked.
        Assert.Equal({10D, 5.5D}, a.Cast(Of ViewRecord)().Select(Function(r) CDec(r("GLAmount"))).OrderByDescending(Function(x) x))
        Assert.All(a.Cast(Of ViewRecord)(), Sub(r) Assert.Equal({merchantA, "VISA", Eftpos.ToString()},
                                                                    {CStr(r("MerchantID")), CStr(r("CardType")), r("GLPaymentTypeGUID").ToString()}))
        ' Merchant B has one row, and its Amount comes from the terminal record.
        Assert.Equal(20D, CDec(Assert.Single(vwEFTPOSReconciliation.GetData("2037.07.13", "2037.07.14", merchantB))("Amount")))

        ' The sums are worked out as follows: merchant A is 10 + 5.5 = 15.5, and merchant B is 20.
        ' The cash total is 3 only, so the 4 dated exactly at the end bound is excluded.
        Dim sums = vwDailyTransactionSummary.GetData("2037.07.13", "2037.07.14").Cast(Of ViewRecord)().ToList()
        Assert.Equal(15.5D, CDec(Assert.Single(sums, Function(r) CStr(r("MerchantID")) = merchantA)("Amount")))
        Assert.Equal(20D, CDec(Assert.Single(sums, Function(r) CStr(r("MerchantID")) = merchantB)("Amount")))
        Assert.Equal(3D, CDec(Assert.Single(sums, Function(r) CStr(r("PaymentType")) = cashName)("Amount")))
    End Sub

    ''' <summary>An invoice (ledger type 2) of one item, part paid, with a claim made on the day.</summary>
    Private Shared Function Claim(uow As UnitOfWork, merchant As String, price As Decimal, paid As Decimal, made As Date, reconStatus As String,
                                  transactionID As String) As GeneralLedger
        ' Each claim gets its own client, whose last name is the transaction ID.
        Dim client As New Client(uow) With {.FirstName = "Claiming", .LastName = transactionID}
        Dim invoice As New GeneralLedger(uow) With {.Client = client, .GLTransactionTypeID = 2, .GLAmount = price, .GLTransactionDateTime = made}
        Dim item As New InvoicesItems(uow) With {.GeneralLedger = invoice, .InvoiceItemSellPrice = price, .ItemQuantity = 1}
        ' The payment of the paid amount is linked to the invoice through GeneralLedgerPayment,
        ' leaving a balance of price minus paid.
        Dim payment As New GeneralLedger(uow) With {.Client = client, .GLTransactionTypeID = 1, .GLAmount = paid, .GLTransactionDateTime = made}
        Dim link As New GeneralLedgerPayment(uow) With {.GLGUID = payment, .GLPaymentForGLGUID = invoice, .AmountPaid = paid}
        ' The rebate and the gap are each half the price, and settlement falls one day after the
        ' claim.
        Dim hfc As New HealthFundClaims(uow) With {.GeneralLedger = invoice, .ProviderMID = merchant, .TransactionID = transactionID,
            .TransactionDateTime = made, .SettlementDateTime = made.AddDays(1), .TotalClaimAmount = price, .TotalRebateAmount = price / 2,
            .TotalGapAmount = price / 2, .HealthFundName = "Fund", .ClaimStatus = "Settled", .ReconciliationClaimStatus = reconStatus,
            .ResponseCodeDescription = "APPROVED", .Messages = {"first", "second"}}
        Return invoice
    End Function

    <Fact>
    Public Sub SettledAndUnpaidClaimsGiveTheirClaimAndPaymentRowsAndStatusTexts()
        Dim day As New Date(2037, 8, 20, 9, 0, 0)
        Dim merchant = Unique("H")
        Dim unpaidKey, settledKey As Guid
        Using uow As New UnitOfWork()
            ' The unpaid claim has a price of 100, 40 paid and status "PAY". The settled claim has
            ' 50 of 50 paid and status "NEW". A third claim, 1003, is made at +1h.
            unpaidKey = Claim(uow, merchant, 100D, 40D, day, "PAY", "1001").GLGUID
            settledKey = Claim(uow, merchant, 50D, 50D, day.AddHours(2), "NEW", "1002").GLGUID
            ' The third claim's TransactionDateTime is cleared to MinValue after creation. This
            ' keeps it out of the claims view for the range, while it still appears in the
            ' payments view.
            Claim(uow, merchant, 30D, 30D, day.AddHours(1), "NEW", "1003").HealthFundClaims(0).TransactionDateTime = Date.MinValue
            uow.CommitChanges()
        End Using

        ' With False, every claim in range is returned; with True, only unpaid claims are
        ' returned.
        Dim all = vwHealthPointClaimsReconciliation.GetClaimsData("2037.08.20", "2037.08.21", merchant, False).Cast(Of ViewRecord)().ToList()
        Assert.Equal({1001, 1002}, all.Select(Function(r) CInt(r("TransactionID"))))
        ' The balances are 100 - 40 = 60 and 50 - 50 = 0.
        Assert.Equal({60D, 0D}, all.Select(Function(r) CDec(r("Balance"))))
        ' Only the "PAY" claim with money still owing is flagged to create a payment and as
        ' settled by CSC.
        Assert.Equal({True, False}, all.Select(Function(r) CBool(r("CreatePayment"))))
        Assert.Equal({True, False}, all.Select(Function(r) CBool(r("CSCSettlement"))))
        Dim unpaid = Assert.Single(vwHealthPointClaimsReconciliation.GetClaimsData("2037.08.20", "2037.08.21", merchant, True))
        Assert.Equal(unpaidKey, unpaid("GLGUID"))

        ' The payments range is the day after the claims, which covers each settlement. The
        ' expected order 1003, 1002, 1001 matches TotalClaimAmount 30, 50, 100 and does not match
        ' settlement times.
        Dim payments = vwHealthPointPaymentsReconciliation.GetPaymentsData("2037.08.21", "2037.08.22", merchant).Cast(Of ViewRecord)().ToList()
        Assert.Equal({"1003", "1002", "1001"}, payments.Select(Function(r) CStr(r("TransactionID"))))
        Assert.Equal({30D, 50D, 100D}, payments.Select(Function(r) CDec(r("TotalClaimAmount"))))
        ' Claim 1003's row shows its settlement time, the day after at +1h, not the MinValue
        ' stored as its claim time.
        Assert.Equal(day.AddHours(1).AddDays(1), CDate(payments(0)("TransactionDateTime")))

        Using session As New Session()
            Dim invoice = session.GetObjectByKey(Of GeneralLedger)(unpaidKey)
            ' The message array saved on the claim reads back intact.
            Assert.Equal({"first", "second"}, Assert.Single(invoice.HealthFundClaims).Messages)
            ' The status text is "Claim Status: " plus ClaimStatus, then a line chosen by
            ' ReconciliationClaimStatus: "PAY" gives the CSC settlement line and "NEW" gives the
            ' approved line.
            Assert.Equal("Claim Status: Settled" & vbNewLine & "Settled via CSC consolidated settlement.", invoice.GetTyroClaimStatus())
            Assert.Equal("Claim Status: Settled" & vbNewLine & "Claim is approved.", session.GetObjectByKey(Of GeneralLedger)(settledKey).GetTyroClaimStatus())
        End Using
    End Sub

    <Fact>
    Public Sub TyroStatusReadsTheNewestClaimOrElseTheApprovedItems()
        Dim withClaims, approvedItems, declinedItems As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Tyro", .LastName = "Status"}
            Dim invoice As New GeneralLedger(uow) With {.Client = client, .GLTransactionTypeID = 2}
            Dim older As New HealthFundClaims(uow) With {.GeneralLedger = invoice, .TransactionDateTime = New Date(2037, 9, 1), .ClaimStatus = "Old",
                                                         .ReconciliationClaimStatus = "PAY", .ResponseCodeDescription = "APPROVED"}
            ' The later-dated claim wins over the older one. Its "CAN" status gives the cancelled
            ' line, and its response description is added as a third line.
            Dim newer As New HealthFundClaims(uow) With {.GeneralLedger = invoice, .TransactionDateTime = New Date(2037, 9, 2), .ClaimStatus = "Void",
                                                         .ReconciliationClaimStatus = "CAN", .ResponseCodeDescription = "DECLINED"}
            Dim approved As New GeneralLedger(uow) With {.Client = client, .GLTransactionTypeID = 2}
            ' This invoice has no claims. Both of its items carry response code "0000", which
            ' gives the approved-items text.
            Dim item1 As New InvoicesItems(uow) With {.GeneralLedger = approved, .InvoiceItemResponseCode = "0000"}
            Dim item2 As New InvoicesItems(uow) With {.GeneralLedger = approved, .InvoiceItemResponseCode = "0000"}
            Dim declined As New GeneralLedger(uow) With {.Client = client, .GLTransactionTypeID = 2}
            ' The only item carries "9999", and with no claims the status text is expected to be
            ' empty.
            Dim item3 As New InvoicesItems(uow) With {.GeneralLedger = declined, .InvoiceItemResponseCode = "9999"}
            uow.CommitChanges()
            withClaims = invoice.GLGUID : approvedItems = approved.GLGUID : declinedItems = declined.GLGUID
        End Using
        Using session As New Session()
            Assert.Equal("Claim Status: Void" & vbNewLine & "Claim has been cancelled." & vbNewLine & "DECLINED",
                         session.GetObjectByKey(Of GeneralLedger)(withClaims).GetTyroClaimStatus())
            Assert.Equal("Claim Request Item(s) are Approved", session.GetObjectByKey(Of GeneralLedger)(approvedItems).GetTyroClaimStatus())
            Assert.Equal("", session.GetObjectByKey(Of GeneralLedger)(declinedItems).GetTyroClaimStatus())
        End Using
    End Sub
End Class
