''' <summary>
''' The raw T-SQL of src on the SQLite database: settings through MPLicense's command, stored procedures through EXEC,
''' and each T-SQL construct src uses, driven through the src class that sends it.
''' </summary>
Public Class SqlTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    Private Shared Function NewClient(uow As UnitOfWork, lastName As String, Optional entryType As Integer = 1) As Client
        Return New Client(uow) With {.FirstName = "Sql", .LastName = lastName, .ClientEntryTypeID = entryType}
    End Function

    ' SET IDENTITY_INSERT (Utils, inside src's own Try/Catch) and the ADO command of MPLicense: the first set inserts the
    ' row with an explicit ID, the next one updates it, and a NULL value reads as "" (ADO gives DBNull, CStr throws).
    <Fact>
    Public Sub XeroApiKeyIsStoredAndReadBack()
        Using uow As New UnitOfWork()
            Dim other As New DBOptions(uow, "SqlTestsOption", "x")
            For Each opt In New XPCollection(Of DBOptions)(uow, CriteriaOperator.Parse("DBOption = 'XeroAPIKey'")).ToList()
                opt.Delete()
            Next
            uow.CommitChanges()
        End Using

        Utils.SetXeroAPIKey("key-one")
        Assert.Equal("key-one", Utils.GetXeroAPIKey())

        Using uow As New UnitOfWork()
            Dim row = Assert.Single(New XPCollection(Of DBOptions)(uow, CriteriaOperator.Parse("DBOption = 'XeroAPIKey'")))
            row.DBOptionValue = Nothing
            uow.CommitChanges()
        End Using
        Assert.Equal("", Utils.GetXeroAPIKey())

        Utils.SetXeroAPIKey("key-two")
        Assert.Equal("key-two", Utils.GetXeroAPIKey())
        Using uow As New UnitOfWork()
            Assert.Single(New XPCollection(Of DBOptions)(uow, CriteriaOperator.Parse("DBOption = 'XeroAPIKey'")))
        End Using
    End Sub

    ' + beside a string literal is concatenation, not addition.
    <Fact>
    Public Sub ClientAppointmentsNameThePractitioner()
        Dim practitioner = TestDatabase.NewUser(2, "Pat", "Concat")
        Dim clientKey As Guid
        Using uow As New UnitOfWork()
            Dim client = NewClient(uow, "Appointments")
            Dim appointment As New Appointments(uow) With {.Client = client, .PractitionerID = practitioner.UserID, .AppointmentStartTime = New Date(2040, 7, 8, 10, 0, 0)}
            uow.CommitChanges()
            clientKey = client.ClientGUID
        End Using

        Dim view = vwClientAppointments.GetData(String.Format("WHERE TM1.[ClientGUID] = '{0}'", clientKey), "")
        Assert.Equal(1, view.Count)
        Assert.Equal("Pat Concat", view(0)("Practitioner"))
    End Sub

    ' CONVERT(DATETIME, 'yyyy.mm.dd', 102): the from day is in, the to day is out.
    <Fact>
    Public Sub DailySummaryTotalsPaymentsWithinTheDates()
        Dim merchant = "M-" & Guid.NewGuid().ToString("N")
        Using uow As New UnitOfWork()
            Dim client = NewClient(uow, "Summary")
            For Each entry In {Tuple.Create(New Date(2041, 3, 3, 23, 59, 59), 1D),
                               Tuple.Create(New Date(2041, 3, 4, 0, 0, 0), 10.5D),
                               Tuple.Create(New Date(2041, 3, 4, 18, 30, 0), 2.25D),
                               Tuple.Create(New Date(2041, 3, 5, 0, 0, 0), 100D)}
                Dim payment As New GeneralLedger(uow) With {.Client = client, .GLTransactionTypeID = 1,
                                                            .GLTransactionDateTime = entry.Item1, .GLAmount = entry.Item2}
                Dim eftpos As New EFTPOSData(uow) With {.ID = Guid.NewGuid().ToString(), .GLGUID = payment.GLGUID, .MerchantID = merchant}
            Next
            uow.CommitChanges()
        End Using

        Dim view = vwDailyTransactionSummary.GetData("2041.03.04", "2041.03.05")
        Dim row = Assert.Single(view.Cast(Of ViewRecord)(), Function(r) merchant.Equals(r("MerchantID")))
        Assert.Equal(12.75D, row("Amount"))
    End Sub

    ' EXEC dbo.name @p0, ... : the schema prefix goes and the parameters reach the procedure by position.
    <Fact>
    Public Sub HealthPointClaimsComeBackThroughTheProcedure()
        Dim merchant = "HP-" & Guid.NewGuid().ToString("N")
        Dim ledgerKey As Guid
        Using uow As New UnitOfWork()
            Dim ledger As New GeneralLedger(uow) With {.Client = NewClient(uow, "Claims"), .GLTransactionTypeID = 2}
            Dim claim As New HealthFundClaims(uow) With {.GeneralLedger = ledger, .ProviderMID = merchant, .TransactionID = "42",
                                                         .TransactionDateTime = New Date(2042, 1, 10, 11, 0, 0)}
            uow.CommitChanges()
            ledgerKey = ledger.GLGUID
        End Using

        Dim view = vwHealthPointClaimsReconciliation.GetClaimsData("2042.01.10", "2042.01.11", merchant, False)
        Assert.Equal(1, view.Count)
        Assert.Equal(ledgerKey, view(0)("GLGUID"))
        Assert.Equal(42, view(0)("TransactionID"))
        Assert.Equal(0, vwHealthPointClaimsReconciliation.GetClaimsData("2042.01.11", "2042.01.12", merchant, False).Count)
    End Sub
End Class
