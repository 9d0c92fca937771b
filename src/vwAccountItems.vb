Option Strict On
Option Explicit On

Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB


Public Class vwAccountItems


    ''' <summary>
    ''' The LEFT OUTER JOIN keeps items with no matching account, whose AccountName then comes back
    ''' NULL; only rows with IsSaleable = 1 are returned, so that column is always 1 in the result.
    ''' </summary>
    Private Shared strSQL As String = "SELECT " + _
            "TM1.[AccountGUID], " + _
            "T2.[AccountName], " + _
            "TM1.[ItemGUID], " + _
            "TM1.[ItemCode], " + _
            "TM1.[ItemDescription], " + _
            "TM1.[ItemLongDescription], " + _
            "TM1.[ItemSellPrice], " + _
            "TM1.[GSTApplicable], " + _
            "TM1.[IsConsultationType], " + _
            "TM1.[IsSaleable], " + _
            "TM1.[SellPriceIncludesGST] " + _
            "FROM [Items] AS TM1 LEFT OUTER JOIN [Account] AS T2 ON T2.[AccountGUID] = TM1.[AccountGUID] " + _
            "WHERE (TM1.IsSaleable = 1)"

    Private Shared whereString As String = ""
    Private Shared orderBy As String = ""

    ''' <summary>
    ''' Created when the class is first used, from whatever XpoDefault.DataLayer holds at that
    ''' moment, and shared by all calls, so the data layer must be set up before GetData is first
    ''' called.
    ''' </summary>
    Private Shared uow As New UnitOfWork(XpoDefault.DataLayer)


    ''' <summary>
    ''' Get data from view vwAccountItems
    ''' </summary>
    Public Shared Function GetData() As XPDataView

        Dim dv As SelectedData = uow.ExecuteQuery(strSQL)

        ' The properties are added in the same order as the SELECT columns, because the loaded
        ' rows are matched to them by position.
        Dim view As New XPDataView()
        view.Properties.Add(New DataViewProperty("AccountGUID"))
        view.Properties.Add(New DataViewProperty("AccountName"))
        view.Properties.Add(New DataViewProperty("ItemGUID"))
        view.Properties.Add(New DataViewProperty("ItemCode"))
        view.Properties.Add(New DataViewProperty("ItemDescription"))
        view.Properties.Add(New DataViewProperty("ItemLongDescription"))
        view.Properties.Add(New DataViewProperty("ItemSellPrice"))
        view.Properties.Add(New DataViewProperty("GSTApplicable"))
        view.Properties.Add(New DataViewProperty("IsConsultationType"))
        view.Properties.Add(New DataViewProperty("IsSaleable"))
        view.Properties.Add(New DataViewProperty("SellPriceIncludesGST"))

        view.LoadData(dv)

        Return view
    End Function

End Class
