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
        Dim connectionString As String = Nothing
        XpoDefault.DataLayer = NewDataLayer(connectionString)
        MPLicense.Config.ConnectionString = connectionString
        _ready = True
        SignIn(NewUser(2))
    End Sub

    ''' <summary>A new SQLite file with the tables and the database script, as the example makes it.</summary>
    Public Function NewDataLayer(Optional ByRef connectionString As String = Nothing) As IDataLayer
        connectionString = "Data Source=" & Path.Combine(Path.GetTempPath(), "vellaLix-tests-" & Guid.NewGuid().ToString("N") & ".db")
        Dim layer = XpoDefault.GetDataLayer(connectionString, AutoCreateOption.DatabaseAndSchema)
        Using uow As New UnitOfWork(layer)
            uow.UpdateSchema(GetType(Client).Assembly)
            uow.ExecuteNonQuery(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database.sql")))
        End Using
        Return layer
    End Function

    ''' <summary>The prefix with a part of a new GUID, so a test finds its own rows by name.</summary>
    Public Function Unique(prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 9)
    End Function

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
