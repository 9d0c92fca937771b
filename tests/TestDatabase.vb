Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Sets up the database the way the example does: the data layer on a new SQLite file, the tables, the database
''' script, and a signed-in user. src keeps units of work in shared fields bound to the first data layer, so the
''' whole run shares one database and each test works on rows of its own.
''' </summary>
Public Module TestDatabase
    Private _ready As Boolean
    Private _nextUserID As Integer = 100

    Public Sub EnsureReady()
        If _ready Then Return
        Dim databaseFile = Path.Combine(Path.GetTempPath(), "vellaLix-tests-" & Guid.NewGuid().ToString("N") & ".db")
        Dim connectionString = "Data Source=" & databaseFile
        XpoDefault.DataLayer = XpoDefault.GetDataLayer(connectionString, AutoCreateOption.DatabaseAndSchema)
        MPLicense.Config.ConnectionString = connectionString
        Using uow As New UnitOfWork()
            uow.UpdateSchema(GetType(Client).Assembly)
            uow.ExecuteNonQuery(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database.sql")))
        End Using
        _ready = True
        SignIn(NewUser(2))
    End Sub

    ''' <summary>Saves a new user with the given role, as the host does.</summary>
    Public Function NewUser(roleID As Integer, Optional firstName As String = "Test", Optional lastName As String = "User") As Users
        EnsureReady()
        Dim user As Users
        Using uow As New UnitOfWork()
            _nextUserID += 1
            user = New Users(uow) With {.UserID = _nextUserID, .RoleID = roleID, .UserFirstName = firstName, .UserLastName = lastName}
            uow.CommitChanges()
        End Using
        Return user
    End Function

    Public Sub SignIn(user As Users)
        MPLicense.Config.UserID = user.UserID
        PermissionsManager.CurrentUser = user
    End Sub
End Module
