' Fills in and recalculates per-user client access rows. Missing ClientAccess rows are first
' inserted with every level at 0. Each role's permission rows from 4000 upward are then reduced to
' eight levels and written into the rows of that role's users. Primary-practitioner rows take the
' four "P" levels and all other rows take the four plain ones, across Demographics, History,
' Consultations and Documents. LoadMissingClientAccessRecords returns one ClientAccessResults per
' user. SetDefaultClientAccessPermissions resets the lstDetailedResults field, and
' ProcessRoleUserPermissions appends to it, so the returned list belongs to that call. A Preview
' flag turns the writes into row counts.
Imports DevExpress.Data.Filtering

Public Class ClientAccessHelper

    ''' <summary>
    ''' Used by every method except the permission read in SetDefaultClientAccessPermissions, which
    ''' opens and disposes its own unit of work.
    ''' </summary>
    Private _uow As DevExpress.Xpo.UnitOfWork
    ''' <summary>
    ''' Reassigned by LoadMissingClientAccessRecords and by the role path of
    ''' SetDefaultClientAccessPermissions; each assignment reads the whole Users table.
    ''' </summary>
    Private _users As DevExpress.Xpo.XPCollection(Of Users)

    ''' <summary>
    ''' XpoDefault.DataLayer must already be configured when an instance is built, since the unit of
    ''' work binds to it here.
    ''' </summary>
    Public Sub New()
        _uow = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
    End Sub

    ''' <summary>
    ''' Rebuilt on each LoadMissingClientAccessRecords call; a later call replaces the field but
    ''' does not change a list already returned.
    ''' </summary>
    Private lstResults As List(Of ClientAccessResults)

    ''' <summary>
    ''' Runs the insert for every user, so the result has one entry per user, including users for
    ''' whom nothing was inserted (Quantity 0).
    ''' </summary>
    Public Function LoadMissingClientAccessRecords() As List(Of ClientAccessResults)

        _users = New DevExpress.Xpo.XPCollection(Of Users)(_uow)
        lstResults = New List(Of ClientAccessResults)

        For Each usr As Users In _users
            lstResults.Add(LoadMissingClientAccessRecordsForUser(usr))
        Next

        Return lstResults

    End Function

    Public Function LoadMissingClientAccessRecordsForUser(usr As Users) As ClientAccessResults

        ' The insert adds one row per client whose ClientEntryTypeID is 1 and that has no
        ' ClientAccess row for this user, with a new GUID and every flag and level at 0. The NOT
        ' IN test stops a rerun from adding duplicates. For example, 10 eligible clients with 7
        ' rows already present gives a count of 3, and a rerun gives 0.
        Dim intCount As Integer = 0

        'Method is called for a "clean up job" increment ClientAccess table
        intCount = _uow.ExecuteNonQuery(String.Format("INSERT INTO [dbo].[ClientAccess] ([ClientAccessGUID],[ClientGUID],[UserID],[PrimaryPractitioner],[ManualUpdate],[Consultations],[History],[Demographics],[Documents]) " +
            "(SELECT NEWID(), ClientGUID, {0}, 0, 0, 0, 0, 0, 0 " +
            "FROM Client " +
            "WHERE ClientGUID NOT IN (SELECT ClientGUID FROM ClientAccess WHERE UserID = {0}) " +
            "AND (ClientGUID IN (SELECT ClientGUID FROM Client WHERE ClientEntryTypeID = 1)))", usr.UserID))

        Dim tmp As New ClientAccessResults
        tmp.UserID = usr.UserID
        tmp.UserName = usr.UserFirstLastName
        tmp.Quantity = intCount

        Return tmp

    End Function

    ''' <summary>
    ''' Per-user summary: UserID and UserName identify the user, and Quantity holds the number of
    ''' rows inserted.
    ''' </summary>
    Public Class ClientAccessResults

        Public Sub New()

        End Sub

        <DevExpress.Xpo.Key>
        Public Property UserID As Integer
        Public Property UserName As String
        Public Property Quantity As Integer

    End Class

    ''' <summary>
    ''' Per-user summary of a permission reset; each of the four counts is the number of rows
    ''' counted (preview) or updated for that area, and Quantity is never set, so it stays 0.
    ''' </summary>
    Public Class ClientAccessDetailedResults
        Inherits ClientAccessResults

        Public Sub New()

        End Sub

        Public Property Demographics As Integer
        Public Property History As Integer
        Public Property Consultations As Integer
        Public Property Documents As Integer


    End Class

    ''' <summary>
    ''' Runs SetDefaultClientAccessPermissions for one role or, when RoleId is Nothing, for every
    ''' role. No user or ClientAccess is passed, so each call takes the role path over that role's
    ''' users. Each call replaces lstDetailedResults, so its returned list is added with AddRange
    ''' before the next role runs.
    ''' </summary>
    Public Function ResetAllDefaultClientAccessPermissions(Preview As Boolean, ExcludeManualUpdates As Boolean, Optional RoleId As Integer? = Nothing) As List(Of ClientAccessDetailedResults)

        Dim RoleLstResults As New List(Of ClientAccessDetailedResults)

        If RoleId Is Nothing Then

            Dim _roles As New DevExpress.Xpo.XPCollection(Of Role)(_uow)

            For Each aRole As Role In _roles
                RoleLstResults.AddRange(SetDefaultClientAccessPermissions(RoleID:=aRole.RoleID, Preview:=Preview, ExcludeManualUpdates:=ExcludeManualUpdates, User:=Nothing, ca:=Nothing))
            Next

        Else

            RoleLstResults.AddRange(SetDefaultClientAccessPermissions(RoleID:=RoleId.Value, Preview:=Preview, ExcludeManualUpdates:=ExcludeManualUpdates, User:=Nothing, ca:=Nothing))

        End If

        Return RoleLstResults

    End Function

    ''' <summary>
    ''' Derives eight levels from the role's permission rows and applies them in one of three ways:
    ''' to ca when given, else to the single User when given, else to every user whose RoleID
    ''' matches. Each permitted row can only raise a level, so row order does not change the
    ''' outcome. A role with no permitted rows in range leaves all eight levels at 0.
    ''' </summary>
    Public Function SetDefaultClientAccessPermissions(RoleID As Integer, Preview As Boolean, ExcludeManualUpdates As Boolean, Optional User As Users = Nothing, Optional ByRef ca As ClientAccess = Nothing) As List(Of ClientAccessDetailedResults)

        ' This local unit of work shadows the field and only reads the role permissions; later
        ' steps reach the field as Me._uow.
        Dim _uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)

        ' Keeps this role's rows whose Permissions.ID is at least 4000 and whose
        ' Permissions.PermissionID is at most 4022, sorted by ID ascending; unpermitted rows are
        ' loaded too and skipped in the loops.
        Dim _rolePermissions As New DevExpress.Xpo.XPCollection(Of RolePermissions)(_uow, (RolePermissions.Fields.Role.RoleID = RoleID) And
                                                                                                                  ((RolePermissions.Fields.Permissions.ID >= 4000) And (RolePermissions.Fields.Permissions.PermissionID <= 4022)),
                            New DevExpress.Xpo.SortProperty("Permissions.ID", DevExpress.Xpo.DB.SortingDirection.Ascending))


        ' Each area has a plain level for rows where the user is not the primary practitioner and
        ' a "P" level for rows where they are.
        Dim tmpDemoValue As Integer = 0
        Dim tmpPDemoValue As Integer = 0
        Dim tmpHistValue As Integer = 0
        Dim tmpPHistValue As Integer = 0
        Dim tmpConsValue As Integer = 0
        Dim tmpPConsValue As Integer = 0
        Dim tmpDocValue As Integer = 0
        Dim tmpPDocValue As Integer = 0

        'Assign Demographics
        For Each rp As RolePermissions In _rolePermissions

            ' 4000 and 4002 raise both demographics levels to 1, and 4001 and 4003 raise both to
            ' 2, while 4004 to 4009 raise only the primary level. For example, permitted 4004 and
            ' 4001 end at 2 and 2 in either order.
            Select Case rp.Permissions.ID

                Case 4004, 4006, 4008
                    If rp.Permitted Then
                        If tmpPDemoValue <= 1 Then
                            tmpPDemoValue = 1
                        End If
                    End If

                Case 4005, 4007, 4009
                    If rp.Permitted Then
                        If tmpPDemoValue <= 2 Then
                            tmpPDemoValue = 2
                        End If
                    End If
                Case 4000, 4002
                    If rp.Permitted Then
                        If tmpDemoValue <= 1 Then
                            tmpDemoValue = 1
                        End If
                        If tmpPDemoValue <= 1 Then
                            tmpPDemoValue = 1
                        End If
                    End If

                Case 4001, 4003
                    If rp.Permitted Then
                        If tmpDemoValue <= 2 Then
                            tmpDemoValue = 2
                        End If
                        If tmpPDemoValue <= 2 Then
                            tmpPDemoValue = 2
                        End If
                    End If

                ' 4010 raises only the primary level to 2; the plain level keeps whatever it
                ' already had.
                Case 4010
                    If rp.Permitted Then
                        If tmpPDemoValue <= 2 Then
                            tmpPDemoValue = 2
                        End If
                        If tmpDemoValue <= 0 Then
                            tmpDemoValue = 0
                        End If
                    End If

            End Select


        Next

        'Assign History
        For Each rp As RolePermissions In _rolePermissions

            ' History follows the same pattern over a narrower set: 4002 and 4003 give 1 and 2 to
            ' both levels, while 4006 to 4010 touch only the primary level.
            Select Case rp.Permissions.ID

                Case 4006, 4008
                    If rp.Permitted Then
                        If tmpPHistValue <= 1 Then
                            tmpPHistValue = 1
                        End If
                    End If

                Case 4007, 4009
                    If rp.Permitted Then
                        If tmpPHistValue <= 2 Then
                            tmpPHistValue = 2
                        End If
                    End If
                Case 4002
                    If rp.Permitted Then
                        If tmpHistValue <= 1 Then
                            tmpHistValue = 1
                        End If
                        If tmpPHistValue <= 1 Then
                            tmpPHistValue = 1
                        End If
                    End If

                Case 4003
                    If rp.Permitted Then
                        If tmpHistValue <= 2 Then
                            tmpHistValue = 2
                        End If
                        If tmpPHistValue <= 2 Then
                            tmpPHistValue = 2
                        End If
                    End If

                Case 4010
                    If rp.Permitted Then
                        If tmpPHistValue <= 2 Then
                            tmpPHistValue = 2
                        End If
                    End If

            End Select


        Next

        'Assign Consultations
        For Each rp As RolePermissions In _rolePermissions

            ' Consultations use a wider scale. The primary-only codes give 4008 one, 4006 two,
            ' 4009 three, 4007 four and 4010 five, while 4002 and 4003 set both levels to 2 and 4.
            ' For example, permitted 4008 and 4002 yield plain 2 and primary 2.
            Select Case rp.Permissions.ID

                Case 4008
                    If rp.Permitted Then
                        If tmpPConsValue <= 1 Then
                            tmpPConsValue = 1
                        End If
                    End If

                Case 4009
                    If rp.Permitted Then
                        If tmpPConsValue <= 3 Then
                            tmpPConsValue = 3
                        End If
                    End If

                Case 4010
                    If rp.Permitted Then
                        If tmpPConsValue <= 5 Then
                            tmpPConsValue = 5
                        End If
                        If tmpConsValue <= 0 Then
                            tmpConsValue = 0
                        End If
                    End If

                Case 4006
                    If rp.Permitted Then
                        If tmpPConsValue <= 2 Then
                            tmpPConsValue = 2
                        End If
                    End If

                Case 4007
                    If rp.Permitted Then
                        If tmpPConsValue <= 4 Then
                            tmpPConsValue = 4
                        End If
                    End If


                Case 4002
                    If rp.Permitted Then
                        If tmpConsValue <= 2 Then
                            tmpConsValue = 2
                        End If
                        If tmpPConsValue <= 2 Then
                            tmpPConsValue = 2
                        End If
                    End If

                Case 4003
                    If rp.Permitted Then
                        If tmpConsValue <= 4 Then
                            tmpConsValue = 4
                        End If
                        If tmpPConsValue <= 4 Then
                            tmpPConsValue = 4
                        End If
                    End If

            End Select


        Next

        'Assign Documents
        For Each rp As RolePermissions In _rolePermissions

            ' Documents: 4020 gives 1 and 1, 4022 gives plain 1 and primary 2, 4021 gives 3 and 3,
            ' and 4019 leaves both levels at 0.
            Select Case rp.Permissions.ID

                Case 4019
                    If rp.Permitted Then
                        If tmpDocValue <= 0 Then
                            tmpDocValue = 0
                        End If
                        If tmpPDocValue <= 0 Then
                            tmpPDocValue = 0
                        End If
                    End If

                Case 4020
                    If rp.Permitted Then
                        If tmpDocValue <= 1 Then
                            tmpDocValue = 1
                        End If
                        If tmpPDocValue <= 1 Then
                            tmpPDocValue = 1
                        End If
                    End If

                Case 4021
                    If rp.Permitted Then
                        If tmpDocValue <= 3 Then
                            tmpDocValue = 3
                        End If
                        If tmpPDocValue <= 3 Then
                            tmpPDocValue = 3
                        End If
                    End If

                Case 4022
                    If rp.Permitted Then
                        If tmpDocValue <= 1 Then
                            tmpDocValue = 1
                        End If
                        If tmpPDocValue <= 2 Then
                            tmpPDocValue = 2
                        End If
                    End If

            End Select


        Next

        ' Only the local unit of work is disposed here; the class field stays open for the queries
        ' below.
        _uow.Dispose()

        ' ProcessRoleUserPermissions appends to this list, so it must exist before those calls; in
        ' the ca branch it is returned empty.
        lstDetailedResults = New List(Of ClientAccessDetailedResults)
        ' Only the four plain levels are copied into ca; no ClientAccess rows are read or written
        ' on this path.
        If ca IsNot Nothing Then
            ca.Demographics = tmpDemoValue
            ca.History = tmpHistValue
            ca.Consultations = tmpConsValue
            ca.Documents = tmpDocValue
        Else
            If User Is Nothing Then
                ' Loads every user sorted by UserID and filters by role in memory, so results come
                ' back in UserID order; no missing rows are inserted on this path.
                _users = New DevExpress.Xpo.XPCollection(Of Users)(Me._uow, Nothing, New DevExpress.Xpo.SortProperty("UserID", DevExpress.Xpo.DB.SortingDirection.Ascending))
                For Each aUser As Users In _users
                    If aUser.RoleID = RoleID Then
                        'Process Permission
                        ProcessRoleUserPermissions(Preview, ExcludeManualUpdates, aUser, tmpDemoValue, tmpHistValue, tmpConsValue, tmpDocValue, tmpPDemoValue, tmpPHistValue, tmpPConsValue, tmpPDocValue)
                    End If
                Next
            Else
                ' Outside preview, missing rows are inserted first so the updates that follow cover
                ' every eligible client of this user.
                If Not Preview Then
                    LoadMissingClientAccessRecordsForUser(User)
                End If
                ProcessRoleUserPermissions(Preview, ExcludeManualUpdates, User, tmpDemoValue, tmpHistValue, tmpConsValue, tmpDocValue, tmpPDemoValue, tmpPHistValue, tmpPConsValue, tmpPDocValue)
            End If
        End If

        Return lstDetailedResults

    End Function

    ''' <summary>
    ''' Holds the rows built during the most recent SetDefaultClientAccessPermissions call.
    ''' </summary>
    Dim lstDetailedResults As List(Of ClientAccessDetailedResults)


    ''' <summary>
    ''' For one user, each area gets two statements: one for PrimaryPractitioner = 1 using the P
    ''' level, and one for PrimaryPractitioner = 0 using the plain level. Rows with any other
    ''' PrimaryPractitioner value are neither counted nor touched. One result holding the four sums
    ''' is appended.
    ''' </summary>
    Private Sub ProcessRoleUserPermissions(Preview As Boolean, excludeManualUpdates As Boolean, usr As Users, tmpDemoValue As Integer, tmpHistValue As Integer, tmpConsValue As Integer, tmpDocValue As Integer, tmpPDemoValue As Integer, tmpPHistValue As Integer, tmpPConsValue As Integer, tmpPDocValue As Integer)

        Dim myRole As Role = _uow.GetObjectByKey(Of Role)(usr.RoleID)

        Dim intDemoCount As Integer = 0
        Dim intHistCount As Integer = 0
        Dim intConsulCount As Integer = 0
        Dim intDocCount As Integer = 0

        ' In preview all four areas run the same pair of counts, so they report the same number:
        ' the user's rows, leaving out ManualUpdate = 1 rows when excludeManualUpdates is set.
        ' This matches how many rows each update would touch.
        If Preview Then

            If excludeManualUpdates Then

                intDemoCount = _uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 1 AND [ManualUpdate] = 0", usr.UserID))
                intDemoCount += CInt(_uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 0 AND [ManualUpdate] = 0", usr.UserID)))

            Else
                intDemoCount = _uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 1", usr.UserID))
                intDemoCount += CInt(_uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 0", usr.UserID)))

            End If

            If excludeManualUpdates Then
                intHistCount = _uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 1 AND [ManualUpdate] = 0", usr.UserID))
                intHistCount += CInt(_uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 0 AND [ManualUpdate] = 0", usr.UserID)))
            Else
                intHistCount = _uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 1", usr.UserID))
                intHistCount += CInt(_uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 0", usr.UserID)))
            End If

            If excludeManualUpdates Then
                intConsulCount = _uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 1 AND [ManualUpdate] = 0", usr.UserID))
                intConsulCount += CInt(_uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 0 AND [ManualUpdate] = 0", usr.UserID)))
            Else
                intConsulCount = _uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 1", usr.UserID))
                intConsulCount += CInt(_uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 0", usr.UserID)))

            End If

            If excludeManualUpdates Then
                intDocCount = _uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 1 AND [ManualUpdate] = 0", usr.UserID))
                intDocCount += CInt(_uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 0 AND [ManualUpdate] = 0", usr.UserID)))
            Else
                intDocCount = _uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 1", usr.UserID))
                intDocCount += CInt(_uow.ExecuteScalar(String.Format("SELECT COUNT(ClientAccessGUID) FROM ClientAccess WHERE [UserID] = {0} AND [PrimaryPractitioner] = 0", usr.UserID)))
            End If

        Else


            'Method is called for an existing Role AccessID selected
            If excludeManualUpdates Then
                ' With the exclusion, rows flagged ManualUpdate = 1 keep their levels; e.g. 5
                ' primary rows and 20 others, 3 of them manual, gives 5 + 17 = 22 for each area.
                intDemoCount = _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Demographics = {0} WHERE [UserID] = {1} AND [PrimaryPractitioner] = 1 AND [ManualUpdate] = 0", tmpPDemoValue, usr.UserID))
                intDemoCount += _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Demographics = {0} WHERE [UserID] = {1} AND [PrimaryPractitioner] = 0 AND [ManualUpdate] = 0", tmpDemoValue, usr.UserID))
            Else
                ' Without the exclusion, every row is overwritten and ManualUpdate is cleared, so
                ' a later run with the exclusion will overwrite these rows too.
                intDemoCount = _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Demographics = {0}, ManualUpdate = 0 WHERE [UserID] = {1} AND [PrimaryPractitioner] = 1", tmpPDemoValue, usr.UserID))
                intDemoCount += _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Demographics = {0}, ManualUpdate = 0 WHERE [UserID] = {1} AND [PrimaryPractitioner] = 0", tmpDemoValue, usr.UserID))
            End If

            If excludeManualUpdates Then
                intHistCount = _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET History = {0} WHERE [UserID] = {1} AND [PrimaryPractitioner] = 1 AND [ManualUpdate] = 0", tmpPHistValue, usr.UserID))
                intHistCount += _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET History = {0} WHERE [UserID] = {1} AND [PrimaryPractitioner] = 0 AND [ManualUpdate] = 0", tmpHistValue, usr.UserID))
            Else
                intHistCount = _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET History = {0}, ManualUpdate = 0 WHERE [UserID] = {1} AND [PrimaryPractitioner] = 1", tmpPHistValue, usr.UserID))
                intHistCount += _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET History = {0}, ManualUpdate = 0 WHERE [UserID] = {1} AND [PrimaryPractitioner] = 0", tmpHistValue, usr.UserID))

            End If

            If excludeManualUpdates Then
                intConsulCount = _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Consultations = {0} WHERE [UserID] = {1} AND [PrimaryPractitioner] = 1 AND [ManualUpdate] = 0", tmpPConsValue, usr.UserID))
                intConsulCount += _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Consultations = {0} WHERE [UserID] = {1} AND [PrimaryPractitioner] = 0 AND [ManualUpdate] = 0", tmpConsValue, usr.UserID))
            Else
                intConsulCount = _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Consultations = {0}, ManualUpdate = 0 WHERE [UserID] = {1} AND [PrimaryPractitioner] = 1", tmpPConsValue, usr.UserID))
                intConsulCount += _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Consultations = {0}, ManualUpdate = 0 WHERE [UserID] = {1} AND [PrimaryPractitioner] = 0", tmpConsValue, usr.UserID))

            End If

            If excludeManualUpdates Then
                intDocCount = _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Documents = {0} WHERE [UserID] = {1} AND [PrimaryPractitioner] = 1 AND [ManualUpdate] = 0", tmpPDocValue, usr.UserID))
                intDocCount += _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Documents = {0} WHERE [UserID] = {1} AND [PrimaryPractitioner] = 0 AND [ManualUpdate] = 0", tmpDocValue, usr.UserID))
            Else
                intDocCount = _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Documents = {0}, ManualUpdate = 0 WHERE [UserID] = {1} AND [PrimaryPractitioner] = 1", tmpPDocValue, usr.UserID))
                intDocCount += _uow.ExecuteNonQuery(String.Format("UPDATE ClientAccess SET Documents = {0}, ManualUpdate = 0 WHERE [UserID] = {1} AND [PrimaryPractitioner] = 0", tmpDocValue, usr.UserID))

            End If

        End If

        ' Each count is the sum of the row counts from that area's two statements.
        Dim tmp As New ClientAccessDetailedResults
        tmp.UserID = usr.UserID
        tmp.UserName = usr.UserFirstLastName
        tmp.Demographics = intDemoCount
        tmp.History = intHistCount
        tmp.Consultations = intConsulCount
        tmp.Documents = intDocCount
        ' lstDetailedResults must already have been created by SetDefaultClientAccessPermissions.
        lstDetailedResults.Add(tmp)

    End Sub

End Class
