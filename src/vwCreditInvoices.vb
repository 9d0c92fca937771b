Imports DevExpress.Xpo
Public Class vwCreditInvoices
    ''' <summary>
    ''' Each row is a payment record linking the given credit (through GLGUID) to a general ledger
    ''' entry of transaction type 2 (through GLPaymentForGLGUID). The view therefore lists what the
    ''' credit was applied to and the amounts involved. A new Session is opened on every call.
    ''' </summary>
    Public Shared Function GetList(ByVal CreditGUID As Guid) As XPView
        Dim NewSession As New Session(XpoDefault.DataLayer)
        Dim oxpv As New XPView(NewSession, GetType(GeneralLedgerPayment))

        ' The GUID goes into the criteria as a quoted string in its standard hyphenated form. The
        ' reference GLGUID is compared through its own key, GLGUID.GLGUID.
        oxpv.CriteriaString = String.Format("GLPaymentForGLGUID.[GLTransactionTypeID] = 2 AND GLGUID.GLGUID = '{0}'", CreditGUID.ToString)
        ' Columns prefixed Invoice come from the linked entry, and PaidAmount and PaidGSTAmount
        ' come from the payment record itself. The last three properties pass False as the final
        ' argument, unlike all the others.
        oxpv.Properties.AddRange(New ViewProperty() {New ViewProperty("GLGUID", SortDirection.None, "GLGUID.GLGUID", False, True),
                            New ViewProperty("GLID", SortDirection.Ascending, "GLGUID.GLID", False, True),
                            New ViewProperty("InvoiceGUID", SortDirection.None, "GLPaymentForGLGUID.GLGUID", False, True),
                            New ViewProperty("PaidAmount", SortDirection.None, "AmountPaid", False, True),
                            New ViewProperty("PaidGSTAmount", SortDirection.None, "GeneralLedgerPaymentGST", False, True),
                            New ViewProperty("InvoiceDate", SortDirection.None, "GLPaymentForGLGUID.GLTransactionDateTime", False, True),
                            New ViewProperty("InvoicePractitionerID", SortDirection.None, "GLPaymentForGLGUID.GLPractitionerID", False, True),
                            New ViewProperty("InvoiceID", SortDirection.None, "GLPaymentForGLGUID.GLID", False, True),
                            New ViewProperty("InvoiceAmount", SortDirection.None, "GLPaymentForGLGUID.InvoiceGrandTotal", False, False),
                            New ViewProperty("AmountPaid", SortDirection.None, "GLPaymentForGLGUID.InvoiceTotalPaid", False, False),
                            New ViewProperty("OutstandingBalance", SortDirection.None, "GLPaymentForGLGUID.InvoiceBalanceOwing", False, False)})


        Return oxpv
    End Function
End Class
