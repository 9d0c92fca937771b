''' <summary>Test data: roles with role-permission rows, and clients with client-access rows.</summary>
Friend Module AccessTestData
    ''' <summary>
    ''' The counter is shared by every test in the process. NewRole increments it before each use,
    ''' so the first role is 7101 and each later role gets the next number.
    ''' </summary>
    Private _nextRoleID As Integer = 7100
    ''' <summary>
    ''' Saves a new role granting the permitted IDs and denying the denied ones. The permission rows
    ''' themselves are shipped in the database, not made by the library, so missing ones are inserted.
    ''' </summary>
    Public Function NewRole(permitted As Integer(), Optional denied As Integer() = Nothing) As Integer
        ' A missing denied list becomes an empty array, so Concat and the loop further down work
        ' when only permitted IDs are given.
        If denied Is Nothing Then denied = {}
        For Each id In permitted.Concat(denied)
            ' Each ID is looked up and, if absent, inserted by raw SQL in its own unit of work.
            ' This makes the row exist before the role's unit of work loads it by key. For
            ' example, NewRole({4012}, {4013}) ensures that both 4012 and 4013 exist.
            Using uow As New UnitOfWork()
                If uow.GetObjectByKey(Of Permissions)(id) Is Nothing Then
                    ' The description is "Permission " followed by the ID, for example "Permission
                    ' 4012". The ID is an Integer formatted straight into the statement.
                    uow.ExecuteNonQuery(String.Format("INSERT INTO Permissions (PermissionID, Description) VALUES ({0}, 'Permission {0}')", id))
                End If
            End Using
        Next
        Using uow As New UnitOfWork()
            _nextRoleID += 1
            ' A number of its own, so no other test's users (made with small role numbers) fall under this role.
            Dim role As New Role(uow) With {.RoleID = _nextRoleID, .Role = "Role " & _nextRoleID}
            ' Each permitted ID gets one row with Permitted True, and the next loop adds each
            ' denied ID with False. An ID in neither list gets no row for this role.
            For Each id In permitted
                Dim rp As New RolePermissions(uow) With {.Role = role, .Permissions = uow.GetObjectByKey(Of Permissions)(id), .Permitted = True}
            Next
            For Each id In denied
                Dim rp As New RolePermissions(uow) With {.Role = role, .Permissions = uow.GetObjectByKey(Of Permissions)(id), .Permitted = False}
            Next
            uow.CommitChanges()
            ' The role number is returned rather than the Role object, which belongs to a unit of
            ' work that is disposed on return.
            Return role.RoleID
        End Using
    End Function

    ''' <summary>Saves a client born on the day given, with a client-access row per (user, demographics level) given.</summary>
    Public Function NewClient(entryType As Integer, birthday As Date, deceased As Boolean, ParamArray access As (Users, Integer)()) As Guid
        Using uow As New UnitOfWork()
            ' The random first name keeps clients from repeated calls distinct; the date of birth
            ' and Deceased are stored as passed.
            Dim client As New Client(uow) With {.FirstName = "C" & Guid.NewGuid().ToString("N").Substring(0, 8), .LastName = "Listed",
                                                .ClientEntryTypeID = entryType, .DateOfBirth = birthday, .Deceased = deceased}
            For Each a In access
                ' The user is reloaded by key inside this unit of work, so the access row refers
                ' to an object from the same session. Item2 of each pair becomes the Demographics
                ' level.
                Dim row As New ClientAccess(uow) With {.Client = client, .User = uow.GetObjectByKey(Of Users)(a.Item1.UserID), .Demographics = a.Item2}
            Next
            uow.CommitChanges()
            Return client.ClientGUID
        End Using
    End Function
End Module

Public Class PermissionTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    <Fact>
    Public Sub ARoleDeniedAPermissionGetsFalseAndAPermissionWithNoRowGetsTrue()
        ' 4012 is granted and 4013 is denied; 4014 gets no row at all for this role.
        Dim role = AccessTestData.NewRole({4012}, {4013})
        Dim user = TestDatabase.NewUser(role, "Denied", "Clerk")
        Assert.True(PermissionsManager.UserHasPermission(user, 4012))
        Assert.False(PermissionsManager.UserHasPermission(user, 4013))
        ' A permission with no row for the user's role reads as granted.
        Assert.True(PermissionsManager.UserHasPermission(user, 4014))
        ' After sign-in, HasPermission answers for the current user and gives the same results as
        ' the per-user checks.
        TestDatabase.SignIn(user)
        Assert.False(PermissionsManager.HasPermission(4013))
        Assert.True(PermissionsManager.HasPermission(4014))
    End Sub

    <Fact>
    Public Sub SeeingAllClientsNeedsPermission4000Or4001UnlessTheRoleHasNeither()
        ' Both 4000 and 4001 are denied, so the user cannot see all clients.
        TestDatabase.SignIn(TestDatabase.NewUser(AccessTestData.NewRole({}, {4000, 4001})))
        Assert.False(PermissionsManager.HasPermission4000())
        ' Granting 4001 alone is enough, even with 4000 denied.
        TestDatabase.SignIn(TestDatabase.NewUser(AccessTestData.NewRole({4001}, {4000})))
        Assert.True(PermissionsManager.HasPermission4000())
        ' This role has no row for either 4000 or 4001, and the user still counts as able to see
        ' all clients.
        TestDatabase.SignIn(TestDatabase.NewUser(AccessTestData.NewRole({4012})))
        Assert.True(PermissionsManager.HasPermission4000())
    End Sub

    <Fact>
    Public Sub AUserCanAccessOnlyTheClientsItsOwnRowsOpen()
        ' The role denies both 4000 and 4001, so this user's access to each client is decided by
        ' that client's access rows.
        Dim user = TestDatabase.NewUser(AccessTestData.NewRole({}, {4000, 4001}), "Restricted", "Clerk")
        ' This user is made on role 2 directly, one of the small role numbers that NewRole keeps
        ' clear of.
        Dim other = TestDatabase.NewUser(2, "Other", "Clerk")
        Dim open = AccessTestData.NewClient(1, Date.MinValue, False, (user, 1))
        ' The closed client has a level 0 row for the restricted user and a level 2 row for the
        ' other user.
        Dim closed = AccessTestData.NewClient(1, Date.MinValue, False, (user, 0), (other, 2))
        TestDatabase.SignIn(user)
        ' The access list is loaded after sign-in and after both clients are saved, and the checks
        ' below depend on that order.
        PermissionsManager.LoadClientAccessListForUser()
        Assert.True(PermissionsManager.CanAccessClient(open))
        Assert.False(PermissionsManager.CanAccessClient(closed))
        ' The result is an integer: 1 for the client this user holds at level 1, and 0 for the
        ' client held at level 0.
        Assert.Equal(1, PermissionsManager.CanEditAppointmentForClient(open))
        Assert.Equal(0, PermissionsManager.CanEditAppointmentForClient(closed))
        TestDatabase.SignIn(other)
        ' The other user's level 2 row gives 1, read without reloading the access list. The result
        ' is therefore not simply the stored level.
        Assert.Equal(1, PermissionsManager.CanEditAppointmentForClient(closed))
    End Sub

    <Fact>
    Public Sub DetailAccessFollowsTheCurrentUsersLevelForEachArea()
        ' Both users share role 2; only the signed-in user's access row should decide the answers.
        Dim user = TestDatabase.NewUser(2, "Detail", "Clerk")
        Dim other = TestDatabase.NewUser(2, "Other", "Clerk")
        TestDatabase.SignIn(user)
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Detail", .LastName = "Client", .ClientEntryTypeID = 1}
            ' The signed-in user's row has Demographics 1, History 0 and Consultations 2. The
            ' other user's History 3 must not open history for this user.
            Dim mine As New ClientAccess(uow) With {.Client = client, .User = uow.GetObjectByKey(Of Users)(user.UserID), .Demographics = 1, .History = 0, .Consultations = 2}
            Dim theirs As New ClientAccess(uow) With {.Client = client, .User = uow.GetObjectByKey(Of Users)(other.UserID), .History = 3}
            uow.CommitChanges()
            ' These checks run inside the unit of work against the unsaved-then-committed client
            ' object from it.
            Assert.True(PermissionsManager.CanAccessClientDetails(client))
            Assert.False(PermissionsManager.CanAccessClientHistoryDetails(client))
            Assert.True(PermissionsManager.CanAccessClientConsultationDetails(client))
        End Using
        ' With no client given, history access reads as allowed.
        Assert.True(PermissionsManager.CanAccessClientHistoryDetails(Nothing))
    End Sub

    <Fact>
    Public Sub TheCurrentUserIsPractitionerOnlyForItsOwnAppointments()
        Dim user = TestDatabase.NewUser(2, "Booked", "Practitioner")
        TestDatabase.SignIn(user)
        Dim mine, theirs As Guid
        Using uow As New UnitOfWork()
            Dim a As New Appointments(uow) With {.PractitionerID = user.UserID, .AppointmentStartTime = New Date(2026, 5, 6, 9, 0, 0)}
            ' Adding 1000 to the ID gives a practitioner that cannot be the signed-in user.
            Dim b As New Appointments(uow) With {.PractitionerID = user.UserID + 1000, .AppointmentStartTime = New Date(2026, 5, 6, 10, 0, 0)}
            uow.CommitChanges()
            mine = a.AppointmentGUID
            theirs = b.AppointmentGUID
        End Using
        Assert.True(PermissionsManager.IsPractitionerForAppointment(mine))
        Assert.False(PermissionsManager.IsPractitionerForAppointment(theirs))
    End Sub
End Class
