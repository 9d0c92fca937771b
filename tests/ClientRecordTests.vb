Public Class ClientRecordTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    <Fact>
    Public Sub ClientWithAddressRoundTripsThroughTheDatabase()
        Dim key As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Round", .LastName = "Trip", .DateOfBirth = New Date(1980, 2, 3)}
            Dim address As New Address(uow) With {.Client = client, .AddressLine1 = "5 Long Road"}
            uow.CommitChanges()
            key = client.ClientGUID
        End Using
        Using session As New Session()
            Dim client = session.GetObjectByKey(Of Client)(key)
            Assert.Equal("Round", client.FirstName)
            Assert.Equal(New Date(1980, 2, 3), client.DateOfBirth)
            Assert.Equal("5 Long Road", Assert.Single(client.Addresses).AddressLine1)
            Assert.Same(client, session.GetObjectByKey(Of Client)(key))
        End Using
    End Sub
End Class
