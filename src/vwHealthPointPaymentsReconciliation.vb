' Reads health fund claims joined to their general ledger rows for one provider merchant and
' settlement date range, and returns them as an XPDataView. GetPaymentsData binds the three
' arguments and runs the query on a shared UnitOfWork. It then declares the thirteen result
' columns and loads the rows into the view.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports System.Linq
Imports DevExpress.Data.Filtering

Public Class vwHealthPointPaymentsReconciliation
#Region "Shared Global Methods"

       Private Shared uow As New UnitOfWork(XpoDefault.DataLayer)

       ''' <summary>
       ''' TransactionDateTime falls back to SettlementDateTime when it is null, so every row has a
       ''' value to sort newest first. Both ends of the settlement range are inclusive, and CONVERT
       ''' style 102 expects the dates as yyyy.mm.dd text.
       ''' </summary>
       Private Shared strSQL As String = "SELECT GeneralLedger.GLGUID, GeneralLedger.ClientGUID, GeneralLedger.GLPractitionerID, GeneralLedger.GLLocationID, GeneralLedger.GLID, HealthFundClaims.HealthFundName, HealthFundClaims.TransactionID
                                            ,CASE WHEN HealthFundClaims.TransactionDateTime Is NULL THEN HealthFundClaims.SettlementDateTime  ELSE HealthFundClaims.TransactionDateTime END AS TransactionDateTime
                                            , HealthFundClaims.TotalClaimAmount, HealthFundClaims.TotalRebateAmount , HealthFundClaims.TotalGapAmount ,HealthFundClaims.ClaimStatus, GeneralLedger.InvoiceStatus
                                                FROM HealthFundClaims INNER JOIN GeneralLedger On HealthFundClaims.GLGUID = GeneralLedger.GLGUID 
                                                    WHERE (HealthFundClaims.SettlementDateTime >= CONVERT(DATETIME, @p0, 102) AND HealthFundClaims.SettlementDateTime <= CONVERT(DATETIME, @p1, 102)) AND (HealthFundClaims.ProviderMID = @p2)
                                                            ORDER BY TransactionDateTime DESC "
       Public Shared Function GetPaymentsData(FromDate As String, ToDate As String, MerchantID As String) As DevExpress.Xpo.XPDataView
           ' @p0, @p1 and @p2 are bound in order from FromDate, ToDate and MerchantID.
           Dim sd As SelectedData = uow.ExecuteQuery(strSQL, New QueryParameterCollection(New OperandValue(FromDate), New OperandValue(ToDate), New OperandValue(MerchantID)))

           Dim view As New XPDataView()
           ' Columns are read by position and must follow the SELECT order; TransactionID is read
           ' as text and InvoiceStatus as an integer.
           With view.Properties
               .Add(New DataViewProperty("GLGUID", GetType(System.Guid)))
               .Add(New DataViewProperty("ClientGUID", GetType(System.Guid)))
               .Add(New DataViewProperty("GLPractitionerID", GetType(Integer)))
               .Add(New DataViewProperty("GLLocationID", GetType(Integer)))
               .Add(New DataViewProperty("GLID", GetType(Integer)))
               .Add(New DataViewProperty("HealthFundName", GetType(String)))
               .Add(New DataViewProperty("TransactionID", GetType(String)))
               .Add(New DataViewProperty("TransactionDateTime", GetType(DateTime)))
               .Add(New DataViewProperty("TotalClaimAmount", GetType(Decimal)))
               .Add(New DataViewProperty("TotalRebateAmount", GetType(Decimal)))
               .Add(New DataViewProperty("TotalGapAmount", GetType(Decimal)))
               .Add(New DataViewProperty("ClaimStatus", GetType(String)))
               .Add(New DataViewProperty("InvoiceStatus", GetType(Integer)))
           End With

           view.LoadData(sd)

           Return view
       End Function
#End Region
   End Class
