Option Strict On
Option Explicit On

Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwClientEmailExport

    Private Shared strSQL As String = "SELECT " + _
                "TM1.[AddressGUID], " + _
                "TM1.[ClientGUID], " + _
                "T4.[FriendlyClientID], " + _
                "T4.[FirstName], " + _
                "T4.[LastName], " + _
                "T4.[DateOfBirth], " + _
                "T4.[Gender], " + _
                "T4.[MailingList], " + _
                "T4.[ClientEntryTypeID], " + _
                "T4.[ThirdPartyBillableGUID], " + _
                "TM1.[AddressLine1], " + _
                "TM1.[AddressLine2], " + _
                "T2.[Postcode], " + _
                "T2.[Suburb], " + _
                "T3.[StateRegion], " + _
                "TM1.[AddressTypeGUID], " + _
                "T4.[PreferredName], " + _
                "TM1.[PostcodeGUID], " + _
                "T2.[StateID] " + _
          "FROM ((([Address] TM1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = TM1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID]) {0} {1}"


    Private Shared whereString As String = ""
    Private Shared orderBy As String = ""

    Private Shared uow As New UnitOfWork(XpoDefault.DataLayer)


    ''' <summary>
    ''' Get data from view vwClientEmailExport
    ''' </summary>
    Public Shared Function GetData(ByVal WhereClause As String) As XPDataView

        whereString = WhereClause

        Dim rdr As SelectedData = uow.ExecuteQuery(String.Format(strSQL, whereString, orderBy))

        Dim view As New XPDataView()
        view.Properties.Add(New DataViewProperty("AddressGUID"))
        view.Properties.Add(New DataViewProperty("ClientGUID"))
        view.Properties.Add(New DataViewProperty("FriendlyClientID"))
        view.Properties.Add(New DataViewProperty("FirstName"))
        view.Properties.Add(New DataViewProperty("LastName"))
        view.Properties.Add(New DataViewProperty("DateOfBirth"))
        view.Properties.Add(New DataViewProperty("Gender"))
        view.Properties.Add(New DataViewProperty("MailingList"))
        view.Properties.Add(New DataViewProperty("ClientEntryTypeID"))
        view.Properties.Add(New DataViewProperty("ThirdPartyBillableGUID"))
        view.Properties.Add(New DataViewProperty("AddressLine1"))
        view.Properties.Add(New DataViewProperty("AddressLine2"))
        view.Properties.Add(New DataViewProperty("Postcode"))
        view.Properties.Add(New DataViewProperty("Suburb"))
        view.Properties.Add(New DataViewProperty("StateRegion"))
        view.Properties.Add(New DataViewProperty("AddressTypeGUID"))
        view.Properties.Add(New DataViewProperty("PreferredName"))
        view.Properties.Add(New DataViewProperty("PostcodeGUID"))
        view.Properties.Add(New DataViewProperty("StateID"))

        view.LoadData(rdr)
        Return view
    End Function

End Class
