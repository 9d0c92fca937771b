Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Public Class vwSaleableItems
  ''' <summary>
  ''' Placeholders {0} and {1} receive the caller's clauses verbatim, so callers include the WHERE
  ''' and ORDER BY keywords themselves or pass empty strings. The nine selected columns match the
  ''' DataViewProperty list in GetData.
  ''' </summary>
  Private Shared strSQL As String = "SELECT TM1.[ItemGUID], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[GSTApplicable], TM1.[IsConsultationType], TM1.[IsSaleable], TM1.[ItemSellPrice], TM1.[SellPriceIncludesGST], TM1.[AccountGUID] FROM [Items] TM1 {0} {1} "
  Private Shared whereString As String = ""
  Private Shared orderBy As String = ""
  ''' <summary>
  ''' A single shared UnitOfWork runs every query made through GetData.
  ''' </summary>
  Private Shared uow As New UnitOfWork

  Public Shared Function GetData(WhereClause As String, OrderByClause As String) As XPDataView
    ' Both clauses are stored in shared fields, overwritten on each call, and then used to fill
    ' the SQL template.
    whereString = WhereClause
    orderBy = OrderByClause
    Dim selectedQ As SelectedData = CType(uow, Session).ExecuteQuery(String.Format(strSQL, whereString, orderBy))
    Dim xo As New XPDataView
    xo.Properties.Add(New DataViewProperty("ItemGUID"))
    xo.Properties.Add(New DataViewProperty("ItemDescription"))
    xo.Properties.Add(New DataViewProperty("ItemLongDescription"))
    xo.Properties.Add(New DataViewProperty("GSTApplicable"))
    xo.Properties.Add(New DataViewProperty("IsConsultationType"))
    xo.Properties.Add(New DataViewProperty("IsSaleable"))
    xo.Properties.Add(New DataViewProperty("ItemSellPrice"))
    xo.Properties.Add(New DataViewProperty("SellPriceIncludesGST"))
    xo.Properties.Add(New DataViewProperty("AccountGUID"))
    ' Fills the view's rows from the query result, using the nine properties declared above.
    xo.LoadData(selectedQ)
    Return xo
  End Function
End Class
