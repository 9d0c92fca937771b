' Calls the HealthPointClaimsReconciliation stored procedure for a date range, a merchant and an
' unpaid flag, and returns its rows as an XPDataView with eighteen typed columns. The query runs
' through a shared UnitOfWork, which is created from XpoDefault.DataLayer when the class is first
' used.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering

Public Class vwHealthPointClaimsReconciliation
#Region "Shared Global Methods"

       Private Shared uow As New UnitOfWork(XpoDefault.DataLayer)

       Private Shared strSQL As String = "EXEC dbo.HealthPointClaimsReconciliation @p0, @p1, @p2, @p3"
       Public Shared Function GetClaimsData(FromDate As String, ToDate As String, MerchantID As String, Unpaid As Boolean) As DevExpress.Xpo.XPDataView
           ' The arguments bind to @p0 through @p3 in order. CByte turns the flag into a byte, so
           ' True is sent as 255 and False as 0.
           Dim sd As SelectedData = uow.ExecuteQuery(strSQL, New QueryParameterCollection(New OperandValue(FromDate), New OperandValue(ToDate), New OperandValue(MerchantID), New OperandValue(CByte(Unpaid))))

           Dim view As New XPDataView()
           ' The view reads these columns by position, so they must follow the column order of the
           ' procedure's result set.
           With view.Properties
               .Add(New DataViewProperty("GLGUID", GetType(System.Guid)))
               .Add(New DataViewProperty("ClientGUID", GetType(System.Guid)))
               .Add(New DataViewProperty("GLPractitionerID", GetType(Integer)))
               .Add(New DataViewProperty("GLLocationID", GetType(Integer)))
               .Add(New DataViewProperty("GLID", GetType(Integer)))
               .Add(New DataViewProperty("HealthFundName", GetType(String)))
               .Add(New DataViewProperty("HealthFundID", GetType(String)))
               .Add(New DataViewProperty("TransactionID", GetType(Integer)))
               .Add(New DataViewProperty("TransactionDateTime", GetType(DateTime)))
               .Add(New DataViewProperty("SettlementDateTime", GetType(DateTime)))
               .Add(New DataViewProperty("TotalClaimAmount", GetType(Decimal)))
               .Add(New DataViewProperty("TotalRebateAmount", GetType(Decimal)))
               .Add(New DataViewProperty("TotalGapAmount", GetType(Decimal)))
               .Add(New DataViewProperty("Balance", GetType(Decimal)))
               .Add(New DataViewProperty("ClaimStatus", GetType(String)))
               .Add(New DataViewProperty("Reconciled", GetType(Boolean)))
               .Add(New DataViewProperty("CreatePayment", GetType(Boolean)))
               .Add(New DataViewProperty("CSCSettlement", GetType(Boolean)))
           End With

           view.LoadData(sd)

           Return view
       End Function
#End Region
   End Class
