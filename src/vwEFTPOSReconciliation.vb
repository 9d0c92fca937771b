' Runs one fixed SQL query that joins EFTPOS transaction rows to their general ledger entries for
' a date range and merchant, and returns the rows as an XPDataView. GetData binds the three
' arguments as positional parameters and executes the query through a shared UnitOfWork. It then
' declares the view's columns and loads the selected rows into them. The file also declares
' vwReferralAppointments, a non-persistent object holding an appointment Guid and a referral Guid.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering

Public Class vwEFTPOSReconciliation
#Region "Shared Global Methods"

	''' <summary>
	''' Built when the class is first used, from whatever XpoDefault.DataLayer holds at that moment,
	''' so the data layer must be configured before the first GetData call; all calls share this
	''' unit of work.
	''' </summary>
	Private Shared uow As New UnitOfWork(XpoDefault.DataLayer)

       Private Shared strSQL As String = "SELECT GeneralLedger.GLGUID, GeneralLedger.ClientGUID, EFTPOSData.TransactionDateTime, EFTPOSData.TransactionType, EFTPOSData.CardType, EFTPOSData.Result, EFTPOSData.Status, EFTPOSData.ReferenceNumber, EFTPOSData.AuthorisationCode, GeneralLedger.GLAmount, GeneralLedger.GLPractitionerID, GeneralLedger.GLLocationID, GeneralLedger.Reconciled, GeneralLedger.GLPaymentTypeGUID, GeneralLedger.GLTransactionDateTime, EFTPOSData.TerminalID, EFTPOSData.MerchantID, EFTPOSData.Amount FROM EFTPOSData INNER JOIN GeneralLedger ON EFTPOSData.GLGUID = GeneralLedger.GLGUID WHERE (GeneralLedger.GLPaymentTypeGUID = '11111111-1111-1111-1111-111111111111') AND (GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, @p0, 102)) AND (GeneralLedger.GLTransactionDateTime < CONVERT(DATETIME, @p1, 102)) AND (EFTPOSData.MerchantID = @p2)"
       Public Shared Function GetData(FromDate As String, ToDate As String, MerchantID As String) As DevExpress.Xpo.XPDataView
           Dim sd As SelectedData = uow.ExecuteQuery(strSQL, New QueryParameterCollection(New OperandValue(FromDate), New OperandValue(ToDate), New OperandValue(MerchantID)))

           ' LoadData matches the selected columns by position, so this list must keep the SELECT
           ' column order.
           Dim view As New XPDataView()
           With view.Properties
               .Add(New DataViewProperty("GLGUID", GetType(System.Guid)))
               .Add(New DataViewProperty("ClientGUID", GetType(System.Guid)))
               .Add(New DataViewProperty("TransactionDateTime", GetType(System.DateTime)))
			.Add(New DataViewProperty("TransactionType", GetType(System.String)))
			.Add(New DataViewProperty("CardType", GetType(System.String)))
			.Add(New DataViewProperty("Result", GetType(System.String)))
			.Add(New DataViewProperty("Status", GetType(System.String)))
			.Add(New DataViewProperty("ReferenceNumber", GetType(System.String)))
			.Add(New DataViewProperty("AuthorisationCode", GetType(System.String)))
               .Add(New DataViewProperty("GLAmount", GetType(Decimal)))
               .Add(New DataViewProperty("GLPractitionerID", GetType(Integer)))
               .Add(New DataViewProperty("GLLocationID", GetType(Integer)))
               .Add(New DataViewProperty("Reconciled", GetType(Boolean)))
               .Add(New DataViewProperty("GLPaymentTypeGUID", GetType(Guid)))
               .Add(New DataViewProperty("GLTransactionDateTime"))
               .Add(New DataViewProperty("TerminalID", GetType(String)))
               .Add(New DataViewProperty("MerchantID", GetType(String)))
               .Add(New DataViewProperty("Amount", GetType(Decimal)))
           End With

           view.LoadData(sd)

           Return view
       End Function

#End Region
   End Class

   ''' <summary>
   ''' NonPersistent keeps XPO from mapping this class to a table, and Key makes AppointmentGUID the
   ''' object's identity.
   ''' </summary>
   <NonPersistentAttribute()>
   Public Class vwReferralAppointments
       Inherits XPLiteObject

       Protected Sub New()
           MyBase.New()
       End Sub
       Protected Sub New(ByVal session As Session)
           MyBase.New(session)
       End Sub
       Protected Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
           MyBase.New(session, classInfo)
       End Sub

       <Key()> _
       Public Property AppointmentGUID As Guid

       Public Property ReferralGUID As Guid

   End Class
