''' <summary>
''' Sums general-ledger amounts for transaction type 1 per payment type and EFTPOS merchant over a
''' date range and returns them as a three-column XPDataView.
''' </summary>
Public Class vwDailyTransactionSummary

    Private Shared uow As DevExpress.Xpo.UnitOfWork = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)

    ''' <summary>
    ''' Style 102 reads the dates as yyyy.mm.dd. The range includes FromDate and excludes ToDate, so
    ''' one whole day needs the following day as ToDate. The outer joins keep ledger rows that lack
    ''' a payment type or EFTPOS record, grouped under NULL.
    ''' </summary>
    Private Shared strSQL As String = "SELECT PaymentTypes.PaymentType, SUM(GeneralLedger.GLAmount) AS Amount, EFTPOSData.MerchantID FROM GeneralLedger LEFT OUTER JOIN " & _
                          "PaymentTypes ON GeneralLedger.GLPaymentTypeGUID = PaymentTypes.PaymentTypeGUID LEFT OUTER JOIN " & _
                          " EFTPOSData ON GeneralLedger.GLGUID = EFTPOSData.GLGUID " & _
                          "WHERE (GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102) AND " & _
                          "GeneralLedger.GLTransactionDateTime < CONVERT(DATETIME, '{1}', 102)) AND (GeneralLedger.GLTransactionTypeID = 1) " & _
                          "GROUP BY EFTPOSData.MerchantID, PaymentTypes.PaymentType ORDER BY PaymentTypes.PaymentType"


    Public Shared Function GetData(FromDate As String, ToDate As String) As DevExpress.Xpo.XPDataView

        ' Nothing becomes an empty string, and single quotes are doubled before the dates are
        ' placed into the query.
        Dim sd As DevExpress.Xpo.DB.SelectedData = uow.ExecuteQuery(String.Format(strSQL, If(FromDate, String.Empty).Replace("'", "''"), If(ToDate, String.Empty).Replace("'", "''")))

        Dim view As New DevExpress.Xpo.XPDataView
        ' Column types state what PaymentType, Amount and MerchantID hold, listed in SELECT order.
        With view.Properties
            .Add(New DevExpress.Xpo.DataViewProperty("PaymentType", GetType(String)))
            .Add(New DevExpress.Xpo.DataViewProperty("Amount", GetType(Decimal)))
            .Add(New DevExpress.Xpo.DataViewProperty("MerchantID", GetType(String)))
        End With

        view.LoadData(sd)

        Return view

    End Function


End Class
