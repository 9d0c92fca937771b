Imports DevExpress.Xpo

Public Class vwMedicareClaims
    ''' <summary>
    ''' Both dates arrive as strings and are written into the criteria inside quotes, so their text
    ''' must be a format the criteria parser and data store accept as a date.
    ''' </summary>
    Public Shared Function GetMedicareClaims(ByVal StartDate As String, ByVal EndDate As String) As XPView

        ' An empty criteria string leaves the view unfiltered, so a null or empty StartDate
        ' returns the whole claim history.
        Dim sCriteria As String = ""

        If Not String.IsNullOrEmpty(StartDate) Then
            ' The range is half-open: records at StartDate are included and records at EndDate are
            ' excluded, so covering a whole last day needs EndDate set to the next day's start.
            ' Only StartDate is tested, so this clause is added whenever StartDate has text.
            sCriteria &= String.Format("([RecordDateTime] >=  '{0}' AND [RecordDateTime] <  '{1}')", StartDate, EndDate)
        End If

        Dim NewSession As New Session(XpoDefault.DataLayer)
        ' Each call opens its own Session on the default data layer, and the returned view keeps
        ' using it.
        Dim oxpv As New XPView(NewSession, GetType(MedicareClaimHistory))

        oxpv.CriteriaString = sCriteria

        ' RecordDateTime and ClaimID both sort descending, so newer records and higher claim IDs
        ' come first. Paths through Client, Invoice, InvoiceItem, Appointment, Referral and
        ' Payment pull display values from related records, and Client is shown as last name,
        ' comma, first name. ClientObject, InvoiceObject and PaymentObject carry the referenced
        ' objects themselves alongside those display values.
        oxpv.Properties.AddRange(New ViewProperty() {New ViewProperty("MedicareClaimHistoryGUID", SortDirection.None, "[MedicareClaimHistoryGUID]", False, True),
                            New ViewProperty("ClaimType", SortDirection.None, "[ClaimType]", False, True),
                            New ViewProperty("RecordDateTime", SortDirection.Descending, "[RecordDateTime]", False, True),
                            New ViewProperty("Client", SortDirection.None, "[Client].[LastName] + ', ' + [Client].[FirstName]", False, True),
                            New ViewProperty("Invoice", SortDirection.None, "[Invoice].[GLID]", False, True),
                            New ViewProperty("InvoiceItem", SortDirection.None, "[InvoiceItem].[InvoiceItemDescription]", False, True),
                            New ViewProperty("ItemCode", SortDirection.None, "[ItemCode]", False, True),
                            New ViewProperty("ClaimAmount", SortDirection.None, "[ClaimAmount]", False, True),
                            New ViewProperty("ChargeAmount", SortDirection.None, "[ChargeAmount]", False, True),
                            New ViewProperty("Appointment", SortDirection.None, "[Appointment].[AppointmentStartTime]", False, True),
                            New ViewProperty("ClaimID", SortDirection.Descending, "[ClaimID]", False, True),
                            New ViewProperty("ClaimMessage", SortDirection.None, "[ClaimMessage]", False, True),
                            New ViewProperty("ClaimTransactionID", SortDirection.None, "[ClaimTransactionID]", False, True),
                            New ViewProperty("ClaimStatus", SortDirection.None, "[ClaimStatus]", False, True),
                            New ViewProperty("ServicingProviderID", SortDirection.None, "[ServicingProviderID]", False, True),
                            New ViewProperty("ReferringProviderID", SortDirection.None, "[ReferringProviderID]", False, True),
                            New ViewProperty("Referral", SortDirection.None, "[Referral].[ReferralDate]", False, True),
                            New ViewProperty("ItemIndex", SortDirection.None, "[ItemIndex]", False, True),
                            New ViewProperty("AuthGroupID", SortDirection.None, "[AuthGroupID]", False, True),
                            New ViewProperty("LastStatusCheck", SortDirection.None, "[LastStatusCheck]", False, True),
                            New ViewProperty("benefitAssessor", SortDirection.None, "[benefitAssessor]", False, True),
                            New ViewProperty("benefitBenefitPaid", SortDirection.None, "[benefitBenefitPaid]", False, True),
                            New ViewProperty("paymentRun", SortDirection.None, "[paymentRun]", False, True),
                            New ViewProperty("assessmentNoteNote", SortDirection.None, "[assessmentNoteNote]", False, True),
                            New ViewProperty("assessmentNoteCode", SortDirection.None, "[assessmentNoteCode]", False, True),
                            New ViewProperty("assessmentNoteAssessor", SortDirection.None, "[assessmentNoteAssessor]", False, True),
                            New ViewProperty("Practitioner", SortDirection.None, "[Appointment].[PractitionerID]", False, True),
                            New ViewProperty("ClientObject", SortDirection.None, "[Client]", False, True),
                            New ViewProperty("InvoiceObject", SortDirection.None, "[Invoice]", False, True),
                            New ViewProperty("PaymentObject", SortDirection.None, "[Payment]", False, True),
                            New ViewProperty("ClaimNotes", SortDirection.None, "[ClaimNotes]", False, True),
                            New ViewProperty("Resubmitted", SortDirection.None, "[Resubmitted]", False, True),
                            New ViewProperty("ResubmittedDate", SortDirection.None, "[ResubmittedDate]", False, True),
                            New ViewProperty("Payment", SortDirection.None, "[Payment].[GLID]", False, True),
                            New ViewProperty("LinkedToMedicareHistoryGuid", SortDirection.None, "[LinkedToMedicareHistoryGuid]", False, True)})

        Return oxpv
    End Function

    ''' <summary>
    ''' Lists the claim history records that belong to one invoice, returning each record's key, the
    ''' invoice's GLID and the description of the invoice item it claims.
    ''' </summary>
    Public Shared Function GetInvoiceItems(ByVal InvoiceGUID As Guid) As XPView
        Dim sCriteria As String = ""

        ' The reference property Invoice is compared against the GUID text, so records match on
        ' the invoice's key. The &= onto an empty string acts as a plain assignment.
        sCriteria &= String.Format("[Invoice] =  '{0}'", InvoiceGUID)

        Dim NewSession As New Session(XpoDefault.DataLayer)
        Dim oxpv As New XPView(NewSession, GetType(MedicareClaimHistory))

        oxpv.CriteriaString = sCriteria

        ' Every property here uses SortDirection.None, so row order is left to the data store.
        oxpv.Properties.AddRange(New ViewProperty() {New ViewProperty("MedicareClaimHistoryGUID", SortDirection.None, "[MedicareClaimHistoryGUID]", False, True),
                            New ViewProperty("Invoice", SortDirection.None, "[Invoice].[GLID]", False, True),
                            New ViewProperty("InvoiceItem", SortDirection.None, "[InvoiceItem].[InvoiceItemDescription]", False, True)})

        Return oxpv
    End Function



End Class
