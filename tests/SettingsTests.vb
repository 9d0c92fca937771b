Public Class SettingsTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    Private Shared Function Round(getter As Func(Of Boolean), setter As Action(Of Boolean)) As Boolean()
        Dim missing = getter()
        setter(True)
        Dim first = getter()
        setter(False)
        Return {missing, first, getter()}
    End Function

    Private Shared Function Round(getter As Func(Of String), setter As Action(Of String)) As String()
        Dim missing = getter()
        setter("First")
        Dim first = getter()
        setter("Second")
        Return {missing, first, getter()}
    End Function

    <Fact>
    Public Sub EachBooleanSettingReadsFalseWhenMissingThenWhatWasLastSet()
        Dim expected = {False, True, False}
        Assert.Equal(expected, Round(AddressOf Utils.GetAllowInvoicePriceEditing, AddressOf Utils.SetAllowInvoicePriceEditing))
        Assert.Equal(expected, Round(AddressOf Utils.GetConfirmInvoicePrintedOK, AddressOf Utils.SetConfirmInvoicePrintedOK))
        Assert.Equal(expected, Round(AddressOf Utils.GetInvoiceNumberingPerLocation, AddressOf Utils.SetInvoiceNumberingPerLocation))
        Assert.Equal(expected, Round(AddressOf Utils.GetMultipleClientsPerInvoice, AddressOf Utils.SetMultipleClientsPerInvoice))
    End Sub

    <Fact>
    Public Sub EachTextSettingReadsItsDefaultWhenMissingThenWhatWasLastSet()
        Assert.Equal({"", "First", "Second"}, Round(AddressOf Utils.GetMYOBDepositAccNo, AddressOf Utils.SetMYOBDepositAccNo))
        Assert.Equal({"", "First", "Second"}, Round(AddressOf Utils.GetXeroDepositAccNo, AddressOf Utils.SetXeroDepositAccNo))
        Assert.Equal({"False", "First", "Second"}, Round(AddressOf Utils.GetClaimingComAccessMethod, AddressOf Utils.SetClaimingComAccessMethod))
    End Sub

    <Fact>
    Public Sub AnOptionSavedThroughDBOptionsTakesTheNextIDAndIsReadByUtils()
        Assert.Equal("", Utils.GetCountry())
        Using uow As New UnitOfWork()
            Dim highest = uow.ExecuteScalar("SELECT MAX(DBOptionID) FROM DBOptions")
            Dim country As New DBOptions(uow, "Country", "Australia")
            Assert.Equal(If(highest Is Nothing, 0, CInt(highest)) + 1, country.DBOptionID)
            uow.CommitChanges()
        End Using
        Assert.Equal("Australia", Utils.GetCountry())
    End Sub
End Class
