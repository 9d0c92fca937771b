Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Public Class vwConsultationItems

    ''' <summary>
    ''' The left join keeps items that have no account, and those rows get null AccountName and
    ''' AccountColour.
    ''' </summary>
    Private Shared strSQL As String = "SELECT TM1.[ItemGUID], TM1.[ItemCode], TM1.[ItemDescription], TM1.[DefaultConsultationDuration], T2.[AccountName], TM1.[ConsultationTypeColour], T2.[AccountColour], TM1.[AccountGUID], TM1.[IsSaleable], TM1.[IsConsultationType] FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID]) {0} {1} "
    ''' <summary>
    ''' The filter and ordering are fixed: only items flagged both saleable and consultation type,
    ''' sorted by description. No method in this class changes them.
    ''' </summary>
    Private Shared whereString As String = " WHERE TM1.IsSaleable = 1 AND TM1.IsConsultationType = 1"
    Private Shared orderBy As String = " ORDER BY TM1.ItemDescription ASC"

    Private Shared uow As UnitOfWork

    ''' <summary>
    ''' Wraps the result in an XPDataView whose properties match the SELECT list position by
    ''' position, so the two lists must change together.
    ''' </summary>
    Public Shared Function GetData() As XPDataView

        Dim _SelectedData As SelectedData = uow.ExecuteQuery(String.Format(strSQL, whereString, orderBy))

        Dim _result As New XPDataView

        _result.Properties.Add(New DataViewProperty("ItemGUID"))
        _result.Properties.Add(New DataViewProperty("ItemCode"))
        _result.Properties.Add(New DataViewProperty("ItemDescription"))
        _result.Properties.Add(New DataViewProperty("DefaultConsultationDuration"))
        _result.Properties.Add(New DataViewProperty("AccountName"))
        _result.Properties.Add(New DataViewProperty("ConsultationTypeColour"))
        _result.Properties.Add(New DataViewProperty("AccountColour"))
        _result.Properties.Add(New DataViewProperty("AccountGUID"))
        _result.Properties.Add(New DataViewProperty("IsSaleable"))
        _result.Properties.Add(New DataViewProperty("IsConsultationType"))
        _result.LoadData(_SelectedData)

        Return _result
    End Function

    ''' <summary>
    ''' Runs exactly the same SQL as GetData and returns the raw SelectedData, for callers that read
    ''' rows directly instead of through a data view.
    ''' </summary>
    Public Shared Function GetSelectedData() As SelectedData
        Return uow.ExecuteQuery(String.Format(strSQL, whereString, orderBy))

    End Function

    Shared Sub New()
        ' Created on first use of the class and shared by both query methods.
        uow = New UnitOfWork(XpoDefault.DataLayer)

    End Sub
End Class
