-- Database objects that vellaLix.Data expects beside the tables of its persistent classes:
-- two columns that no class maps, the option rows the settings expect and the five stored procedures the code calls.
-- Run once after the tables exist. Written in T-SQL; the XPO stand-in runs it on SQLite.

-- Read by vwClientAccess (ClientAccess.CanAccess is the same rule in criteria): a user may open a
-- client whose demographics access level is above 0.
ALTER TABLE ClientAccess ADD [CanAccess] AS (CASE WHEN [Demographics] > 0 THEN 1 ELSE 0 END)
GO

-- Read by vwClientAppointments. Nothing in the library writes it; the invoice of an appointment
-- is found on the fly by sp_AppointmentGLGUID.
ALTER TABLE Appointments ADD [AppointmentGLGUID] uniqueidentifier NULL
GO

-- The options whose Utils setters only update an existing row, with their defaults.
INSERT INTO DBOptions (DBOption, DBOptionValue)
VALUES ('AllowInvoicePriceEditing', 'False'), ('ConfirmInvoicePrintedOK', 'False'), ('InvoiceNumberingPerLocation', 'False')
GO

-- vwClientList.GetUserVisibleClientList: the same list as vwClientList.GetClientList.
-- Clients (entry type 1) the user can see (a ClientAccess row with Demographics > 0, or everyone
-- when @UserID = -1), without the deceased when @Deceased = 0, plus every client of each extra
-- entry type given (a NULL type adds nothing). Columns in the order of UserVisibleClientList.
CREATE PROCEDURE sp_UserVisibleClientList
    @CasualApptType int, @MeetingType int, @Deceased bit, @ThirdPartyType int, @OnlineBookingType int, @UserID int
AS
SELECT c.ClientGUID, c.FirstName, c.LastName,
       c.FirstName + ' ' + c.LastName AS ClientFirstLastName,
       c.LastName + ', ' + c.FirstName AS ClientLastFirstName,
       c.DateOfBirth, c.ClientEntryTypeID, c.Deceased AS Inactive, c.PreferredPaymentTypeGUID,
       c.RedFlag, c.RedFlagNote AS RedFlagNotes, c.FriendlyClientID
FROM Client c
WHERE (c.ClientEntryTypeID = 1
       AND (@UserID = -1 OR EXISTS (SELECT 1 FROM ClientAccess a
                                    WHERE a.ClientGUID = c.ClientGUID AND a.UserID = @UserID AND a.Demographics > 0))
       AND (@Deceased IS NULL OR COALESCE(c.Deceased, 0) = @Deceased))
   OR c.ClientEntryTypeID IN (@CasualApptType, @MeetingType, @ThirdPartyType, @OnlineBookingType)
ORDER BY ClientFirstLastName
GO

-- vwAppointmentInvoiced.GetIsInvoiced: the number of invoice lines on an invoice (ledger
-- transaction type 2) that reference the appointment.
CREATE PROCEDURE sp_AppointmentInvoiced @AppointmentGUID uniqueidentifier
AS
SELECT COUNT(*)
FROM InvoicesItems ii INNER JOIN GeneralLedger gl ON gl.GLGUID = ii.GLGUID
WHERE ii.InvoiceItemAppointmentGUID = @AppointmentGUID AND gl.GLTransactionTypeID = 2
GO

-- vwAppointmentInvoiced.GetGLGUID: the GLGUID of the invoice holding the appointment, the latest
-- first (the caller reads the first row; no row is left to throw there).
CREATE PROCEDURE sp_AppointmentGLGUID @AppointmentGUID uniqueidentifier
AS
SELECT gl.GLGUID
FROM InvoicesItems ii INNER JOIN GeneralLedger gl ON gl.GLGUID = ii.GLGUID
WHERE ii.InvoiceItemAppointmentGUID = @AppointmentGUID AND gl.GLTransactionTypeID = 2
ORDER BY gl.GLTransactionDateTime DESC
GO

-- vwAppointmentInvoiced.GetIsLinkedToQuote: the number of lines on a quote that reference the
-- appointment. A quote is a ledger row of transaction type 5, the one type Client.BalanceOwing
-- leaves out of what is owed.
CREATE PROCEDURE sp_AppointmentLinkedToQuote @AppointmentGUID uniqueidentifier
AS
SELECT COUNT(*)
FROM InvoicesItems ii INNER JOIN GeneralLedger gl ON gl.GLGUID = ii.GLGUID
WHERE ii.InvoiceItemAppointmentGUID = @AppointmentGUID AND gl.GLTransactionTypeID = 5
GO

-- vwHealthPointClaimsReconciliation: claims of this merchant made in [@FromDate, @ToDate) (dates
-- as 'yyyy.mm.dd'), each with its ledger row, the invoice balance still owing (as
-- GeneralLedger.InvoiceBalanceOwing: rounded sell + rounded GST - rounded discount totals, less
-- the payments made for it; 0 for rows other than invoices), whether the fund settled it by CSC
-- consolidated settlement (ReconciliationClaimStatus 'PAY') and whether a payment should be
-- raised (settled that way and still owing). With @Unpaid set, only rows still owing.
CREATE PROCEDURE HealthPointClaimsReconciliation
    @FromDate varchar(30), @ToDate varchar(30), @MerchantID varchar(50), @Unpaid bit
AS
SELECT r.GLGUID, r.ClientGUID, r.GLPractitionerID, r.GLLocationID, r.GLID,
       r.HealthFundName, r.HealthFundID, r.TransactionID, r.TransactionDateTime, r.SettlementDateTime,
       r.TotalClaimAmount, r.TotalRebateAmount, r.TotalGapAmount, r.Balance, r.ClaimStatus, r.Reconciled,
       CASE WHEN r.Balance > 0 AND r.CSCSettlement = 1 THEN 1 ELSE 0 END AS CreatePayment,
       r.CSCSettlement
FROM (SELECT gl.GLGUID, gl.ClientGUID, gl.GLPractitionerID, gl.GLLocationID, gl.GLID,
             hfc.HealthFundName, hfc.HealthFundID, CAST(hfc.TransactionID AS int) AS TransactionID,
             hfc.TransactionDateTime, hfc.SettlementDateTime,
             hfc.TotalClaimAmount, hfc.TotalRebateAmount, hfc.TotalGapAmount,
             CASE WHEN gl.GLTransactionTypeID = 2 THEN
                      ROUND(COALESCE((SELECT SUM(ii.InvoiceItemSellPrice * ii.ItemQuantity) FROM InvoicesItems ii WHERE ii.GLGUID = gl.GLGUID), 0), 2)
                    + ROUND(COALESCE((SELECT SUM(ii.ItemGSTAmount * ii.ItemQuantity) FROM InvoicesItems ii WHERE ii.GLGUID = gl.GLGUID), 0), 2)
                    - ROUND(COALESCE((SELECT SUM(ii.ItemDiscount * ii.ItemQuantity) FROM InvoicesItems ii WHERE ii.GLGUID = gl.GLGUID), 0), 2)
                    - COALESCE((SELECT SUM(p.AmountPaid) FROM GeneralLedgerPayment p WHERE p.GLPaymentForGLGUID = gl.GLGUID), 0)
                  ELSE 0 END AS Balance,
             hfc.ClaimStatus, gl.Reconciled,
             CASE WHEN hfc.ReconciliationClaimStatus = 'PAY' THEN 1 ELSE 0 END AS CSCSettlement
      FROM HealthFundClaims hfc INNER JOIN GeneralLedger gl ON gl.GLGUID = hfc.GLGUID
      WHERE hfc.ProviderMID = @MerchantID
        AND hfc.TransactionDateTime >= CONVERT(DATETIME, @FromDate, 102)
        AND hfc.TransactionDateTime < CONVERT(DATETIME, @ToDate, 102)) r
WHERE COALESCE(@Unpaid, 0) = 0 OR r.Balance > 0
ORDER BY r.TransactionDateTime
GO
