''' <summary>
''' Tests ClientAccessHelper and vwClientAccess, which manage per-user, per-client access rows
''' holding four levels: demographics, history, consultations and documents. Roles built from
''' numbered permissions set the default levels; a reset can run as a preview that only counts rows
''' or can apply the levels, and it can leave manually edited rows alone or override them. After
''' each helper call the rows are reread through RowsOf in a fresh Session, so the asserts reflect
''' committed data.
''' </summary>
Public Class ClientAccessTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    Private Shared Function RowsOf(session As Session, user As Users) As List(Of ClientAccess)
        Return New XPCollection(Of ClientAccess)(session, CriteriaOperator.Parse("User = ?", user.UserID)).ToList()
    End Function

    ''' <summary>
    ''' Returns the four levels in the same order the expected arrays below are written.
    ''' </summary>
    Private Shared Function Levels(row As ClientAccess) As Integer()
        Return {row.Demographics, row.History, row.Consultations, row.Documents}
    End Function

    <Fact>
    Public Sub AResetInPreviewOnlyCountsAndARealResetAppliesTheRoleLevels()
        ' Non-primary rows: demographics 2 (4001), documents 1 (4020); primary rows also history 2 and consultations 4 (4007).
        Dim role = AccessTestData.NewRole({4001, 4007, 4020}, {4021})
        Dim user = TestDatabase.NewUser(role, "Reset", "Practitioner")
        ' Each client gets a row for this user that starts at all zeros, as the preview check
        ' below confirms.
        Dim plain = AccessTestData.NewClient(1, Date.MinValue, False, (user, 0))
        Dim primary = AccessTestData.NewClient(1, Date.MinValue, False, (user, 0))
        Dim manual = AccessTestData.NewClient(1, Date.MinValue, False, (user, 0))
        Using uow As New UnitOfWork()
            Dim rows = RowsOf(uow, user)
            rows.Single(Function(r) r.Client.ClientGUID = primary).PrimaryPractitioner = True
            With rows.Single(Function(r) r.Client.ClientGUID = manual)
                .ManualUpdate = True
                .Demographics = 5
            End With
            uow.CommitChanges()
        End Using
        Dim helper As New ClientAccessHelper()

        ' The first argument True asks for a preview: one summary row comes back with per-level
        ' counts and nothing is written, so the plain row still holds zeros afterwards.
        Dim preview = Assert.Single(helper.ResetAllDefaultClientAccessPermissions(True, True, role))
        Using session As New Session()
            Dim rows = RowsOf(session, user)
            ' With the second argument True, rows marked ManualUpdate are left out, so every level
            ' count equals the number of rows not marked manual.
            Dim counted = rows.Where(Function(r) Not r.ManualUpdate).Count()
            Assert.Equal({counted, counted, counted, counted}, {preview.Demographics, preview.History, preview.Consultations, preview.Documents})
            Assert.Equal({0, 0, 0, 0}, Levels(rows.Single(Function(r) r.Client.ClientGUID = plain)))
        End Using

        Dim applied = Assert.Single(helper.ResetAllDefaultClientAccessPermissions(False, True, role))
        Assert.Equal({preview.Demographics, preview.History, preview.Consultations, preview.Documents}, {applied.Demographics, applied.History, applied.Consultations, applied.Documents})
        Using session As New Session()
            Dim rows = RowsOf(session, user)
            Assert.Equal({2, 0, 0, 1}, Levels(rows.Single(Function(r) r.Client.ClientGUID = plain)))
            ' The primary-practitioner row also gets history 2 and consultations 4; the manual row
            ' keeps its hand-set demographics 5 and its other zeros.
            Assert.Equal({2, 2, 4, 1}, Levels(rows.Single(Function(r) r.Client.ClientGUID = primary)))
            Assert.Equal({5, 0, 0, 0}, Levels(rows.Single(Function(r) r.Client.ClientGUID = manual)))
        End Using

        ' Passing False as the second argument resets manual rows too and clears their
        ' ManualUpdate mark.
        helper.ResetAllDefaultClientAccessPermissions(False, False, role)
        Using session As New Session()
            Dim row = RowsOf(session, user).Single(Function(r) r.Client.ClientGUID = manual)
            Assert.Equal({2, 0, 0, 1}, Levels(row))
            Assert.False(row.ManualUpdate)
        End Using
    End Sub

    <Fact>
    Public Sub MissingRowsAreAddedOnceForClientsOnly()
        Dim user = TestDatabase.NewUser(2, "Missing", "Rows")
        Dim client = AccessTestData.NewClient(1, Date.MinValue, False)
        Dim meeting = AccessTestData.NewClient(2, Date.MinValue, False)
        Dim helper As New ClientAccessHelper()

        ' For this user only the type-1 client counts as missing, not the meeting entry; once
        ' added, the per-user load finds nothing left to add.
        Assert.Equal(1, helper.LoadMissingClientAccessRecords().Single(Function(r) r.UserID = user.UserID).Quantity)
        Assert.Equal(0, helper.LoadMissingClientAccessRecordsForUser(user).Quantity)
        Using session As New Session()
            Dim rows = RowsOf(session, user)
            Dim clients = rows.Select(Function(r) r.Client.ClientGUID).ToList()
            Assert.Single(clients, client)
            Assert.DoesNotContain(meeting, clients)
            ' The rows come from the raw INSERT ... (SELECT NEWID() ...): each has a key of its own.
            Assert.Equal(rows.Count(), rows.Select(Function(r) r.ClientAccessGUID).Distinct().Count())
        End Using
    End Sub

    <Fact>
    Public Sub DefaultsForAGivenRowTakeTheHighestNonPrimaryLevelsAndWriteNothing()
        Dim role = AccessTestData.NewRole({4002, 4003, 4010, 4022})
        Using uow As New UnitOfWork()
            Dim row As New ClientAccess(uow)
            ' Given an existing row, the helper fills that row in memory and returns an empty
            ' result, and nothing is committed; each area takes the highest level the role grants.
            Assert.Empty(New ClientAccessHelper().SetDefaultClientAccessPermissions(role, False, False, Nothing, row))
            Assert.Equal({2, 2, 4, 1}, Levels(row))
        End Using
    End Sub

    <Fact>
    Public Sub PermittedAndSelectedDataListOnlyTheUsersWhoCanOpenTheClient()
        Dim allowed = TestDatabase.NewUser(2, "Allowed", "Reader")
        Dim barred = TestDatabase.NewUser(2, "Barred", "Reader")
        Dim client = AccessTestData.NewClient(1, Date.MinValue, False, (allowed, 1), (barred, 0))

        Dim permitted = vwClientAccess.GetPermittedData(client)
        ' Only the user with a non-zero level on the client is listed; the barred user holds level
        ' 0.
        Assert.Equal(allowed.UserID, CInt(Assert.Single(permitted)("UserID")))

        Dim selected As New XPDataView()
        For Each name In {"ClientAccessGUID", "ClientGUID", "UserID", "PrimaryPractitioner"}
            selected.Properties.Add(New DataViewProperty(name))
        Next
        ' GetSelectedData takes the client key as a string plus an empty second string, and its
        ' result is loaded into an XPDataView whose four declared properties name the columns read
        ' back.
        selected.LoadData(vwClientAccess.GetSelectedData(client.ToString(), ""))
        Assert.Equal(allowed.UserID, CInt(Assert.Single(selected)("UserID")))
    End Sub
End Class
