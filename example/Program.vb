Imports System.IO

''' <summary>
''' The host's part, and no more: connects the data layer to a SQLite file, creates the tables and runs the
''' database script for a new file, signs a user in, saves a client with an address and prints it as read back.
''' </summary>
Module Program

    Sub Main(args As String())
        Dim databaseFile = If(args.Length > 0, args(0), "vellaLix.db")
        Dim isNew = Not File.Exists(databaseFile)
        Dim connectionString = "Data Source=" & databaseFile
        XpoDefault.DataLayer = XpoDefault.GetDataLayer(connectionString, AutoCreateOption.DatabaseAndSchema)
        MPLicense.Config.ConnectionString = connectionString

        Using uow As New UnitOfWork()
            uow.UpdateSchema(GetType(Client).Assembly)
            If isNew Then uow.ExecuteNonQuery(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database.sql")))
        End Using

        Dim clientGUID As Guid
        Using uow As New UnitOfWork()
            Dim user = uow.FindObject(Of Users)(CriteriaOperator.Parse("UserID = 1"))
            If user Is Nothing Then
                user = New Users(uow) With {.UserID = 1, .UserFirstName = "Ada", .UserLastName = "Reception"}
                uow.CommitChanges()
            End If
            MPLicense.Config.UserID = user.UserID
            PermissionsManager.CurrentUser = user

            Dim client As New Client(uow) With {.FirstName = "Jane", .LastName = "Citizen"}
            Dim address As New Address(uow) With {.Client = client, .AddressLine1 = "1 Example Street"}
            uow.CommitChanges()
            clientGUID = client.ClientGUID
        End Using

        Using session As New Session()
            Dim client = session.GetObjectByKey(Of Client)(clientGUID)
            Console.WriteLine("Client {0}: {1} {2}", client.ClientGUID, client.FirstName, client.LastName)
            For Each address As Address In client.Addresses
                Console.WriteLine("  Address: {0}", address.AddressLine1)
            Next
            For Each audit As Audit In New XPCollection(Of Audit)(session, CriteriaOperator.Parse("Client = ?", clientGUID))
                Console.WriteLine("  Audit: {0} {1} by user {2}, {3} changes", audit.Action, audit.AuditedRecord, audit.UserID, audit.Modifications.Count)
            Next
        End Using
    End Sub

End Module
