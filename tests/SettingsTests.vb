''' <summary>
''' Checks that option setters write values their getters read back, and that a DBOptions row takes
''' the next free ID. The first test points the configuration at a newly made database for its run
''' and restores the shared connection afterwards. On that new database the first set of each option
''' has nothing stored before it. Round drives each setter and getter pair through a sequence of
''' values.
''' </summary>
Public Class SettingsTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    ''' <summary>Sets each value in turn, the first call included, and reads each back through the getter.</summary>
    Private Shared Function Round(Of T)(getter As Func(Of T), setter As Action(Of T), ParamArray values As T()) As T()
        ' ToArray forces the lazy Select to run, so each value is set and then read back in order
        ' before the next one is set.
        Return values.Select(Function(v)
                                 setter(v)
                                 Return getter()
                             End Function).ToArray()
    End Function

    <Fact>
    Public Sub EachSettingSetFirstOnANewDatabaseReadsBackWhatWasLastSet()
        ' The shared connection string is kept so the Finally block can restore it even when an
        ' assertion fails, leaving later tests on the shared database.
        Dim sharedDatabase = MPLicense.Config.ConnectionString
        Dim newDatabase As String = Nothing
        ' NewDataLayer is handed the variable, and the next line uses the value it holds after the
        ' call as the connection string.
        TestDatabase.NewDataLayer(newDatabase)
        MPLicense.Config.ConnectionString = newDatabase
        Try
            Dim flags = {True, False}
            ' True is set first on a database that has no value stored yet, and False is set next.
            ' Reading False back shows that the second call replaced the first.
            Assert.Equal(flags, Round(AddressOf Utils.GetAllowInvoicePriceEditing, AddressOf Utils.SetAllowInvoicePriceEditing, flags))
            Assert.Equal(flags, Round(AddressOf Utils.GetConfirmInvoicePrintedOK, AddressOf Utils.SetConfirmInvoicePrintedOK, flags))
            Assert.Equal(flags, Round(AddressOf Utils.GetInvoiceNumberingPerLocation, AddressOf Utils.SetInvoiceNumberingPerLocation, flags))
            Dim texts = {"First", "Second"}
            Assert.Equal(texts, Round(AddressOf Utils.GetXeroAPIKey, AddressOf Utils.SetXeroAPIKey, texts))
            Assert.Equal(texts, Round(AddressOf Utils.GetMYOBDepositAccNo, AddressOf Utils.SetMYOBDepositAccNo, texts))
            Assert.Equal(texts, Round(AddressOf Utils.GetXeroDepositAccNo, AddressOf Utils.SetXeroDepositAccNo, texts))
            Assert.Equal(texts, Round(AddressOf Utils.GetClaimingComAccessMethod, AddressOf Utils.SetClaimingComAccessMethod, texts))
            Assert.Equal(flags, Round(AddressOf Utils.GetMultipleClientsPerInvoice, AddressOf Utils.SetMultipleClientsPerInvoice, flags))
        Finally
            MPLicense.Config.ConnectionString = sharedDatabase
        End Try
    End Sub

    <Fact>
    Public Sub AnOptionSavedThroughDBOptionsTakesTheNextIDAndIsReadByUtils()
        ' An empty string is expected while no Country option is saved.
        Assert.Equal("", Utils.GetCountry())
        Using uow As New UnitOfWork()
            ' The highest existing ID is read before the option is made; the new option is
            ' expected to take that value plus one, for example 12 then 13.
            Dim highest = uow.ExecuteScalar("SELECT MAX(DBOptionID) FROM DBOptions")
            Dim country As New DBOptions(uow, "Country", "Australia")
            Assert.Equal(CInt(highest) + 1, country.DBOptionID)
            uow.CommitChanges()
        End Using
        Assert.Equal("Australia", Utils.GetCountry())
    End Sub
End Class
