''' <summary>
''' Checks user behaviour in src: a saved user gets its own calendar row and client access rows,
''' passwords are stored encrypted, the enabled flag filters the user lists, and the calendar view
''' lists visible calendars in order. Users come from TestDatabase.NewUser, which commits in its own
''' unit of work. Reads go through a fresh Session or a view class.
''' </summary>
Public Class UserTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    ''' <summary>
    ''' Loads every CalendarVisibility row whose User has the given ID.
    ''' </summary>
    Private Shared Function CalendarsOf(session As Session, userID As Integer) As List(Of CalendarVisibility)
        Return New XPCollection(Of CalendarVisibility)(session, CriteriaOperator.Parse("[User].[UserID] = ?", userID)).ToList()
    End Function

    <Fact>
    Public Sub ANewUserSavedGetsItsCalendarAndOneClientAccessRowPerClientAtItsRolesLevels()
        Dim client = AccessTestData.NewClient(1, Date.MinValue, False)
        Dim meeting = AccessTestData.NewClient(2, Date.MinValue, False)
        Dim user = TestDatabase.NewUser(AccessTestData.NewRole({4001, 4007}), "Brand", "New")

        Assert.False(user.IsAdmin)
        Using session As New Session()
            Dim calendar = Assert.Single(CalendarsOf(session, user.UserID))
            Assert.Equal(user.UserID, calendar.Practitioner.UserID)
            Assert.True(calendar.ShowCalendar)

            ' "User = ?" compares the reference by the user's key.
            Dim rows = New XPCollection(Of ClientAccess)(session, CriteriaOperator.Parse("User = ?", user.UserID)).ToList()
            Dim clients = New XPCollection(Of Client)(session, CriteriaOperator.Parse("ClientEntryTypeID = 1")).Select(Function(c) c.ClientGUID)
            ' Both sides are sorted by GUID, so the user must have exactly one row for every entry
            ' type 1 client in the whole database, including other tests' clients.
            Assert.Equal(clients.OrderBy(Function(g) g), rows.Select(Function(r) r.Client.ClientGUID).OrderBy(Function(g) g))
            Assert.Contains(client, rows.Select(Function(r) r.Client.ClientGUID))
            Assert.DoesNotContain(meeting, rows.Select(Function(r) r.Client.ClientGUID))
            ' Every access row should carry level 2 for Demographics and 0 for History and
            ' Consultations.
            Assert.All(rows, Sub(r) Assert.Equal({2, 0, 0}, {r.Demographics, r.History, r.Consultations}))
        End Using
    End Sub

    <Fact>
    Public Sub PasswordsAreStoredEncryptedAndReadBack()
        Dim userID As Integer
        Using uow As New UnitOfWork()
            Dim user = TestDatabase.NewUser(2, "Secret", "Keeper")
            userID = user.UserID
            ' NewUser committed in its own unit, so the user is loaded into this unit by key
            ' before being edited.
            Dim own = uow.GetObjectByKey(Of Users)(userID)
            own.UnEncryptedPW = "s3cret pass"
            own.UnEncryptedGooglePW = "g00gle pass"
            uow.CommitChanges()
        End Using
        Using uow As New UnitOfWork()
            Dim user = uow.GetObjectByKey(Of Users)(userID)
            Assert.DoesNotContain("s3cret", user.UserPassword)
            Assert.DoesNotContain("g00gle", user.GooglePwd)
            Assert.Equal("s3cret pass", user.UnEncryptedPW)
            Assert.Equal("g00gle pass", user.UnEncryptedGooglePW)

            ' Text that is not a valid cipher reads as "", and a Nothing plain value stores "".
            ' This unit is never committed, so these edits are not saved.
            user.GooglePwd = "not-a-cipher"
            Assert.Equal("", user.UnEncryptedGooglePW)
            user.UnEncryptedGooglePW = Nothing
            Assert.Equal("", user.GooglePwd)
        End Using
    End Sub

    <Fact>
    Public Sub NewUsersAreEnabledAndOnlyEnabledUsersAreActive()
        Dim active = TestDatabase.NewUser(2, "Active", "Member")
        Dim retired = TestDatabase.NewUser(2, "Retired", "Member")
        Using uow As New UnitOfWork()
            uow.GetObjectByKey(Of Users)(retired.UserID).UserEnabled = False
            uow.CommitChanges()
        End Using
        Dim activeIDs = vwUsers.GetListActive().Cast(Of ViewRecord)().Select(Function(r) CInt(r("UserID"))).ToList()
        Assert.Contains(active.UserID, activeIDs)
        Assert.DoesNotContain(retired.UserID, activeIDs)
        ' The disabled user still appears in the full list, with first and last name joined by one
        ' space.
        Dim all = vwUsers.GetListAll().Cast(Of ViewRecord)().Where(Function(r) CInt(r("UserID")) = retired.UserID)
        Assert.Equal("Retired Member", Assert.Single(all)("UserFirstLastName"))
    End Sub

    <Fact>
    Public Sub AUserSeesItsOwnAndEnabledPractitionersCalendarsInOrder()
        Dim viewer = TestDatabase.NewUser(2, "Calendar", "Viewer")
        Dim colleague = TestDatabase.NewUser(2, "Calendar", "Colleague")
        Dim leaver = TestDatabase.NewUser(2, "Calendar", "Leaver")
        Using uow As New UnitOfWork()
            Dim own = uow.GetObjectByKey(Of Users)(viewer.UserID)
            ' The leaver's CalendarOrder of 1 is lower than the colleague's 2, yet the leaver is
            ' disabled and should be left out.
            Dim a As New CalendarVisibility(uow) With {.User = own, .Practitioner = uow.GetObjectByKey(Of Users)(colleague.UserID), .CalendarOrder = 2, .ShowCalendar = True}
            Dim b As New CalendarVisibility(uow) With {.User = own, .Practitioner = uow.GetObjectByKey(Of Users)(leaver.UserID), .CalendarOrder = 1, .ShowCalendar = True}
            uow.GetObjectByKey(Of Users)(leaver.UserID).UserEnabled = False
            uow.CommitChanges()
        End Using
        uNewUser.AddCalendar(viewer.UserID)
        ' No user was created with this ID; the final assertion expects no calendar row for it.
        uNewUser.AddCalendar(viewer.UserID + 100000)

        Dim calendars = vwAvailableCalendars.GetList(viewer.UserID).Cast(Of ViewRecord)().ToList()
        Assert.Equal({viewer.UserID, colleague.UserID}, calendars.Select(Function(r) CInt(r("CalendarVisibilityPractitionerID"))))
        Assert.Equal("Calendar Colleague", calendars(1)("CalendarPractitionerFullName"))
        Using session As New Session()
            Assert.Empty(CalendarsOf(session, viewer.UserID + 100000))
        End Using
    End Sub
End Class
