''' <summary>
''' Tests the client list queries of vwClientList, vwClientListWithNoSegments and PermissionsManager
''' against access rows set up through AccessTestData. Which clients a user sees depends on that
''' user's own access row, on the client's entry type and on the Boolean flags passed, which can add
''' deceased clients or lift the per-user filter. Because the database keeps rows from other tests,
''' the Keys helpers keep only the keys created in the current test and sort them, so the
''' comparisons ignore row order.
''' </summary>
Public Class ClientListTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    Private Shared Function Keys(view As XPView, mine As Guid()) As Guid()
        ' Drops keys outside mine and sorts the rest; the overload below does the same for typed
        ' UserVisibleClientList rows.
        Return view.Cast(Of ViewRecord)().Select(Function(r) CType(r("ClientGUID"), Guid)).Where(Function(g) mine.Contains(g)).OrderBy(Function(g) g).ToArray()
    End Function

    Private Shared Function Keys(list As IEnumerable(Of UserVisibleClientList), mine As Guid()) As Guid()
        Return list.Select(Function(r) r.ClientGUID).Where(Function(g) mine.Contains(g)).OrderBy(Function(g) g).ToArray()
    End Function

    <Fact>
    Public Sub ClientBirthdayAndVisibleListsHoldTheClientsTheUserMaySee()
        Dim seer = TestDatabase.NewUser(2, "List", "Seer")
        Dim stranger = TestDatabase.NewUser(2, "List", "Stranger")
        Dim visible = AccessTestData.NewClient(1, New Date(1981, 7, 15), False, (seer, 1))
        Dim hidden = AccessTestData.NewClient(1, New Date(1981, 7, 15), False, (seer, 0))
        Dim meeting = AccessTestData.NewClient(2, New Date(1981, 7, 15), False)
        Dim deceased = AccessTestData.NewClient(1, New Date(1981, 7, 15), True, (seer, 1))
        Dim mine = {visible, hidden, meeting, deceased}

        ' Each tuple gives a user, the keys expected from both client lists, and the keys expected
        ' from the birthday list; the meeting entry shows in the lists but not in the birthday
        ' list, and the deceased and level-0 clients show in neither.
        For Each pair In {(seer, {visible, meeting}, {visible}), (stranger, {meeting}, New Guid() {})}
            Dim user = pair.Item1
            Dim expected = pair.Item2.OrderBy(Function(g) g).ToArray()
            Assert.Equal(expected, Keys(vwClientList.GetClientList(False, True, False, False, False, user.UserID), mine))
            Assert.Equal(expected, Keys(vwClientList.GetUserVisibleClientList(False, True, False, False, False, user.UserID), mine))
            Assert.Equal(pair.Item3, Keys(vwClientList.GetClientBirthdayList(7, 14, 7, 16, user.UserID), mine))
        Next
    End Sub

    <Fact>
    Public Sub TheBirthdayListNeedsTheUsersOwnOpenRowAndTakesWindowsOverMonthsAndTheNewYear()
        Dim barred = TestDatabase.NewUser(2, "List", "Barred")
        Dim other = TestDatabase.NewUser(2, "List", "Other")
        Dim othersOnly = AccessTestData.NewClient(1, New Date(1980, 7, 10), False, (barred, 0), (other, 1))
        ' A level-0 row for this user hides the client even though another user holds level 1 on
        ' it.
        Assert.Empty(Keys(vwClientList.GetClientBirthdayList(7, 1, 7, 31, barred.UserID), {othersOnly}))
        Assert.Equal({othersOnly}, Keys(vwClientList.GetClientBirthdayList(7, 1, 7, 31, other.UserID), {othersOnly}))

        Dim mine = {(3, 10), (3, 25), (5, 1), (7, 3), (7, 10), (12, 10), (12, 25), (1, 5), (1, 15)}.Select(
            Function(d) AccessTestData.NewClient(1, New Date(1980, d.Item1, d.Item2), False)).ToArray()
        ' The window (3,20) to (7,5) spans months: (3,25), (5,1) and (7,3) fall inside, while
        ' (3,10) is before the start and (7,10) after the end.
        Assert.Equal({mine(1), mine(2), mine(3)}.OrderBy(Function(g) g), Keys(vwClientList.GetClientBirthdayList(3, 20, 7, 5), mine))
        ' The window (12,20) to (1,10) wraps past the year end: (12,25) and (1,5) are inside,
        ' while (12,10) and (1,15) fall outside.
        Assert.Equal({mine(6), mine(7)}.OrderBy(Function(g) g), Keys(vwClientList.GetClientBirthdayList(12, 20, 1, 10), mine))
    End Sub

    <Fact>
    Public Sub OnlyTheUsersOwnRowOpensAClientAndEveryoneOrInactiveAreListedWhenAskedFor()
        Dim seer = TestDatabase.NewUser(2, "List", "Seer")
        Dim other = TestDatabase.NewUser(2, "List", "Other")
        Dim othersOnly = AccessTestData.NewClient(1, New Date(1975, 3, 9), False, (seer, 0), (other, 2))
        Dim deceased = AccessTestData.NewClient(1, New Date(1975, 3, 9), True, (seer, 1))
        Dim thirdParty = AccessTestData.NewClient(3, New Date(1975, 3, 9), False)
        Dim mine = {othersOnly, deceased, thirdParty}

        ' With all flags False, seer sees none of these: level 0 on othersOnly, a deceased client,
        ' and a type-3 entry.
        Assert.Empty(Keys(vwClientList.GetClientList(False, False, False, False, False, seer.UserID), mine))
        Assert.Empty(Keys(vwClientList.GetUserVisibleClientList(False, False, False, False, False, seer.UserID), mine))
        Assert.Equal({deceased}, Keys(vwClientList.GetClientList(False, False, True, False, False, seer.UserID), mine))
        Assert.Equal({deceased}, Keys(vwClientList.GetUserVisibleClientList(False, False, True, False, False, seer.UserID), mine))
        Dim everyone = mine.OrderBy(Function(g) g).ToArray()
        ' The fourth flag with user ID -1 lists every client created here, whatever the access
        ' rows say.
        Assert.Equal(everyone, Keys(vwClientList.GetClientList(False, False, True, True, False, -1), mine))
        Assert.Equal(everyone, Keys(vwClientList.GetUserVisibleClientList(False, False, True, True, False, -1), mine))
        ' Called without a user, the birthday list still leaves out the deceased client and the
        ' type-3 entry.
        Assert.Equal({othersOnly}, Keys(vwClientList.GetClientBirthdayList(3, 9, 3, 9), mine))
        Assert.Equal({thirdParty}, vwClientList.GetThirdPartyList(New Session()).Select(Function(c) c.ClientGUID).Where(Function(g) mine.Contains(g)))
    End Sub

    <Fact>
    Public Sub PermissionsManagerListsFollowTheSignedInUsersRole()
        Dim restricted = TestDatabase.NewUser(AccessTestData.NewRole({}, {4000, 4001}), "List", "Restricted")
        Dim open = AccessTestData.NewClient(1, New Date(1990, 11, 20), False, (restricted, 2))
        Dim closed = AccessTestData.NewClient(1, New Date(1990, 11, 20), False, (restricted, 0))
        Dim meeting = AccessTestData.NewClient(2, New Date(1990, 11, 20), False)
        Dim mine = {open, closed, meeting}
        ' PermissionsManager works from the signed-in user, so the sign-in must come before the
        ' calls below.
        TestDatabase.SignIn(restricted)

        Assert.Equal({open}, Keys(PermissionsManager.ClientList(False, False, False, False, False), mine))
        Assert.Equal({closed, open}.OrderBy(Function(g) g), Keys(PermissionsManager.ClientList(False, False, False, False, True), mine))
        Assert.Equal({open}, Keys(PermissionsManager.ClientBirthdayList(11, 20, 11, 20), mine))

        ' A user with a role holding 4000 and no access rows sees the level-0 client in the
        ' birthday list as well.
        TestDatabase.SignIn(TestDatabase.NewUser(AccessTestData.NewRole({4000})))
        Assert.Equal({closed, open}.OrderBy(Function(g) g), Keys(PermissionsManager.ClientBirthdayList(11, 20, 11, 20), mine))
    End Sub

    <Fact>
    Public Sub TheNoSegmentListHoldsLivingClientsWithoutSegments()
        Dim plain = AccessTestData.NewClient(1, New Date(1970, 1, 1), False)
        Dim casual = AccessTestData.NewClient(100, New Date(1970, 1, 1), False)
        Dim deceased = AccessTestData.NewClient(1, New Date(1970, 1, 1), True)
        Dim segmented = AccessTestData.NewClient(1, New Date(1970, 1, 1), False)
        Using uow As New UnitOfWork()
            ' The client is loaded into this UnitOfWork by key before being linked, and the link's
            ' key is set by hand.
            Dim link As New ClientSegment(uow) With {.ClientSegmentGUID = Guid.NewGuid(), .Client = uow.GetObjectByKey(Of Client)(segmented)}
            uow.CommitChanges()
        End Using
        Dim mine = {plain, casual, deceased, segmented}
        ' By default only the living type-1 client without a segment link is listed; passing True
        ' also admits the type-100 entry.
        Assert.Equal({plain}, Keys(vwClientListWithNoSegments.GetList(), mine))
        Assert.Equal({plain, casual}.OrderBy(Function(g) g), Keys(vwClientListWithNoSegments.GetList(True), mine))
    End Sub

    <Fact>
    Public Sub MeetingListHoldsMeetingEntriesInNameOrder()
        ' The random tag keeps these names apart from rows that other tests leave in the database.
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8)
        Using uow As New UnitOfWork()
            Dim zed As New Client(uow) With {.FirstName = "Zed" & tag, .LastName = "Meeting", .ClientEntryTypeID = 2}
            Dim abe As New Client(uow) With {.FirstName = "Abe" & tag, .LastName = "Meeting", .ClientEntryTypeID = 2}
            Dim cal As New Client(uow) With {.FirstName = "Cal" & tag, .LastName = "Person", .ClientEntryTypeID = 1}
            uow.CommitChanges()
        End Using
        Dim names = vwClientList.GetMeetingList().Cast(Of ViewRecord)().Select(Function(r) CStr(r("ClientFirstLastName"))).Where(Function(n) n.Contains(tag))
        ' Abe comes before Zed although Zed was created first, and the type-1 client is left out.
        Assert.Equal({"Abe" & tag & " Meeting", "Zed" & tag & " Meeting"}, names)
    End Sub
End Class
