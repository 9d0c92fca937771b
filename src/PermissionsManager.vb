Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata

''' <summary>
''' Shared entry point for permission and client-visibility checks, keyed on the shared CurrentUser;
''' nothing here is per instance, so every caller in the process sees the same user, cached access
''' list and unit of work.
''' </summary>
Public Class PermissionsManager

    ''' <summary>
    ''' Filled only by LoadClientAccessListForUser and read by CanAccessClient, which calls
    ''' FirstOrDefault on it, so it must be loaded before any client-access check and reloaded after
    ''' CurrentUser changes.
    ''' </summary>
    Public Shared ClientAccessList As ICollection(Of UserVisibleClientList)
    ''' <summary>
    ''' Read by UserRoleID, ClientList, ClientBirthdayList, the CanAccess methods and
    ''' IsPractitionerForAppointment; only UserRoleID guards against it being Nothing, so the other
    ''' members expect a user to be set.
    ''' </summary>
    Public Shared CurrentUser As Users

    Private Shared _uow As UnitOfWork
    ''' <summary>
    ''' Created lazily on first use from XpoDefault.DataLayer and then reused by every permission
    ''' query and appointment lookup here, so the XPO data layer must be configured before the first
    ''' check.
    ''' </summary>
    Private Shared ReadOnly Property Uow() As UnitOfWork
        Get
            If IsNothing(_uow) Then
                _uow = New UnitOfWork(XpoDefault.DataLayer)
            End If
            Return _uow
        End Get
    End Property

    ''' <summary>
    ''' Checks against the given user's role rather than CurrentUser's, by passing that user's
    ''' RoleID into the private overload.
    ''' </summary>
    Public Shared Function UserHasPermission(ByVal user As Users, ByVal permissionId As Integer) As Boolean
        Return HasPermission(user.RoleID, permissionId)
    End Function

    ''' <summary>
    ''' Looks up the single RolePermissions row for this role and permission pair. Example: role 3
    ''' with permission 12 and no row gives True; a row with Permitted = False gives False.
    ''' </summary>
    Private Shared Function HasPermission(ByVal RoleID As Integer, ByVal PermissionID As Integer) As Boolean
        ' if the Role HasPermission is not in table, then set it to allow access 
        Dim rolePermission As New XPCollection(Of RolePermissions)(Uow, _
                                                                   CriteriaOperator.Parse("Role = ? AND Permissions = ?", RoleID, PermissionID))
        ' The unique index on Role plus Permissions in RolePermissions allows at most one row per
        ' pair, so limiting the fetch to one object loses nothing.
        rolePermission.TopReturnedObjects = 1

        ' A missing row means allow, so a permission is granted by default and only an explicit
        ' row with Permitted = False denies it.
        If rolePermission.Count = 0 Then
            Return True
        Else
            Return rolePermission.Object(0).Permitted
        End If
    End Function

    ''' <summary>
    ''' Same lookup as the private overload, but the role comes from UserRoleID. With no CurrentUser
    ''' that is role 0, so the result depends on whether role 0 has a row for this permission.
    ''' </summary>
    Public Shared Function HasPermission(ByVal PermissionID As Integer) As Boolean
        ' if the Role HasPermission is not in table, then set it to allow access 
        Dim rolePermission As New XPCollection(Of RolePermissions)(Uow, _
                                                                   CriteriaOperator.Parse("Role = ? AND Permissions = ?", UserRoleID, PermissionID))
        rolePermission.TopReturnedObjects = 1

        If rolePermission.Count = 0 Then
            Return True
        Else
            Return rolePermission.Object(0).Permitted
        End If
    End Function

    ''' <summary>
    ''' Tests permissions 4000 and 4001 together for the current role. Example: no rows gives True;
    ''' a row for 4000 with Permitted = False and one for 4001 with Permitted = True gives True;
    ''' both rows denied gives False.
    ''' </summary>
    Public Shared Function HasPermission4000() As Boolean
        ' if the Role HasPermission is not in table, then set it to allow access 
        Dim rolePermission As New XPCollection(Of RolePermissions)(Uow, _
                                                                   CriteriaOperator.Parse("Role = ? AND (Permissions = 4000 OR Permissions = 4001)", UserRoleID))

        If rolePermission.Count = 0 Then
            Return True
        Else
            ' Any single permitted row of the two is enough to grant; the loop returns on the
            ' first one it meets.
            For Each Permission As RolePermissions In rolePermission
                ' jak to nenajde, tak nasleduje deny
                If Permission.Permitted Then
                    Return True
                End If
            Next
            ' Reached only when rows exist and none of them is permitted, so an explicit deny on
            ' every matching row is the only way to get False here.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the visible client list. The inactive-client flag always comes from MPLicense.Config
    ''' rather than from a parameter, and All decides which user ID is passed on.
    ''' </summary>
    Public Shared Function ClientList(ByVal IncludeCasualApptClient As Boolean, ByVal IncludeMeetingTypes As Boolean, ByVal IncludeThirdPartyClients As Boolean, ByVal IncludeOnlineBookingClient As Boolean, ByVal All As Boolean) As ICollection(Of UserVisibleClientList)
        ' With All set, -1 is passed in place of a user ID, the same value the other callers pass
        ' when HasPermission4000 is true; otherwise the current user's ID goes through, so
        ' CurrentUser must be set.
        If All Then
            Return vwClientList.GetUserVisibleClientList(IncludeCasualApptClient,
                                                         IncludeMeetingTypes,
                                                         MPLicense.Config.IncludeInactiveClientsInClientList,
                                                         IncludeThirdPartyClients, IncludeOnlineBookingClient, -1)
        Else
            Return vwClientList.GetUserVisibleClientList(IncludeCasualApptClient,
                                                         IncludeMeetingTypes,
                                                         MPLicense.Config.IncludeInactiveClientsInClientList,
                                                         IncludeThirdPartyClients, IncludeOnlineBookingClient, CurrentUser.UserID)
        End If
    End Function

    ''' <summary>
    ''' Chooses the user ID by HasPermission4000 rather than by a caller flag: -1 when the current
    ''' role passes that check, otherwise CurrentUser.UserID.
    ''' </summary>
    Public Shared Function ClientBirthdayList(startMonth As Integer, startDay As Integer, endMonth As Integer, endDay As Integer) As XPView
        If HasPermission4000() Then
            Return vwClientList.GetClientBirthdayList(startMonth, startDay, endMonth, endDay, -1)
        Else
            Return vwClientList.GetClientBirthdayList(startMonth, startDay, endMonth, endDay, CurrentUser.UserID)
        End If
    End Function

    ''' <summary>
    ''' No permission check is applied here; the meeting list is returned for any user.
    ''' </summary>
    Public Shared Function MeetingList() As XPView
        Return vwClientList.GetMeetingList()
    End Function

    ''' <summary>
    ''' Must run before CanAccessClient or CanEditAppointmentForClient are used, and again whenever
    ''' CurrentUser changes, because the list it stores is not refreshed anywhere else.
    ''' </summary>
    Public Shared Sub LoadClientAccessListForUser()
        If HasPermission4000() Then
            ' By position against ClientList's call, this excludes casual appointment clients,
            ' meeting types and online booking clients, and passes True for the inactive-clients
            ' and third-party arguments regardless of configuration.
            ClientAccessList = vwClientList.GetUserVisibleClientList(False,
                                                                     False,
                                                                     True,
                                                                     True,
                                                                     False,
                                                                     -1)
        Else
            ClientAccessList = vwClientList.GetUserVisibleClientList(False,
                                                                     False,
                                                                     True,
                                                                     True,
                                                                     False,
                                                                     CurrentUser.UserID)
        End If
    End Sub

    ''' <summary>
    ''' Membership test against the cached ClientAccessList, so the answer reflects the list as it
    ''' stood when LoadClientAccessListForUser last ran, not the current database.
    ''' </summary>
    Public Shared Function CanAccessClient(ByVal ClientGUID As Guid) As Boolean
        ' A linear scan by ClientGUID; Nothing from FirstOrDefault means the client is not in the
        ' visible list.
        Dim ClientAccessIfExists As UserVisibleClientList = ClientAccessList.FirstOrDefault(Function(vccl) vccl.ClientGUID = ClientGUID)
        Return Not IsNothing(ClientAccessIfExists)
    End Function

    ''' <summary>
    ''' Grants demographic access when any ClientAccess entry for the client belongs to the current
    ''' user and has Demographics above zero. Example: entries for users 5 (Demographics 0) and 7
    ''' (Demographics 2) with current user 7 give True.
    ''' </summary>
    Public Shared Function CanAccessClientDetails(ByVal client As Client) As Boolean
        ' A Nothing client is let through rather than refused, as the existing comment notes for
        ' casual leave appointments.
        If IsNothing(client) Then
            Return True ' casual leave appts
        End If

        ' Entries for other users are skipped, and duplicates for the same user are harmless
        ' because the first qualifying one returns True.
        For Each ClientAccess As ClientAccess In client.ClientAccess
            If ClientAccess.User.UserID = CurrentUser.UserID AndAlso _
               ClientAccess.Demographics > 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same pattern as CanAccessClientDetails, but tests the History level instead of Demographics;
    ''' a zero or negative level for the current user denies.
    ''' </summary>
    Public Shared Function CanAccessClientHistoryDetails(ByVal client As Client) As Boolean
        If IsNothing(client) Then
            Return True ' casual leave appts
        End If

        For Each ClientAccess As ClientAccess In client.ClientAccess
            If ClientAccess.User.UserID = CurrentUser.UserID AndAlso _
               ClientAccess.History > 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same pattern again with the Consultations level; the three methods differ only in which
    ''' ClientAccess column they compare with zero.
    ''' </summary>
    Public Shared Function CanAccessClientConsultationDetails(ByVal client As Client) As Boolean
        If IsNothing(client) Then
            Return True ' casual leave appts
        End If

        For Each ClientAccess As ClientAccess In client.ClientAccess
            If ClientAccess.User.UserID = CurrentUser.UserID AndAlso _
               ClientAccess.Consultations > 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Gives 0 when no user is set, which lets HasPermission and HasPermission4000 run before login
    ''' without a null reference.
    ''' </summary>
    Public Shared ReadOnly Property UserRoleID As Integer
        Get
            If IsNothing(CurrentUser) Then
                Return 0
            Else
                Return CurrentUser.RoleID
            End If
        End Get
    End Property

    ''' <summary>
    ''' Cached result of HasPermission4000, valid only while _canViewAllClientNamesSet is 1 and
    ''' _canViewAllClientNamesUser is the same object as CurrentUser.
    ''' </summary>
    Private Shared _canViewAllClientNames As Boolean
    ''' <summary>
    ''' Used as a flag: 0 until the first computation, then 1.
    ''' </summary>
    Private Shared _canViewAllClientNamesSet As Integer
    ''' <summary>
    ''' Held so a later change of CurrentUser to a different object forces the cached answer to be
    ''' recomputed.
    ''' </summary>
    Private Shared _canViewAllClientNamesUser As Users
    Private Shared ReadOnly Property CanViewAllClientNames() As Boolean
        Get
            ' The comparison is by reference, so assigning a new Users object even for the same
            ' person triggers a fresh query, while changes to role permissions for the same user
            ' object are not picked up.
            If _canViewAllClientNamesSet = 0 OrElse _canViewAllClientNamesUser IsNot CurrentUser Then
                _canViewAllClientNames = HasPermission4000()
                _canViewAllClientNamesSet = 1
                _canViewAllClientNamesUser = CurrentUser
            End If
            Return _canViewAllClientNames
        End Get
    End Property

    ''' <summary>
    ''' Returns 1 for allowed and 0 for denied rather than a Boolean. The cached HasPermission4000
    ''' answer is checked first, so the access list is consulted only for users without that
    ''' permission.
    ''' </summary>
    Public Shared Function CanEditAppointmentForClient(clientGuid As Guid) As Integer
        If CanViewAllClientNames Then
            Return 1
        End If
        ' Falls back to the cached ClientAccessList, so LoadClientAccessListForUser must have run
        ' for the current user.
        If CanAccessClient(clientGuid) Then
            ' current user is listed as a practitioner for the client, and can edit appointments for that client
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Compares the appointment's practitioner with the current user's ID; an appointment assigned
    ''' to another practitioner gives False.
    ''' </summary>
    Public Shared Function IsPractitionerForAppointment(apptGUID As Guid) As Boolean
        ' Loaded through the shared Uow, so an appointment already fetched there is taken from
        ' that session.
        Dim objAppointment As Appointments = Uow.GetObjectByKey(Of Appointments)(apptGUID)
        Dim ApptPracID As Integer = objAppointment.PractitionerID

        Return CBool(ApptPracID = CurrentUser.UserID)
    End Function
End Class

''' <summary>
''' Join row between a role and a permission; its Permitted flag is what HasPermission returns when
''' a row exists.
''' </summary>
Public Class RolePermissions
    Inherits MPBaseObject

#Region "XPO Persistent Field Definitions"
    Private _rolePermissionID As Integer
    <Key(True)>
    Public Property RolePermissionID() As Integer
        Get
            Return _rolePermissionID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("RolePermissionID", _rolePermissionID, value)
        End Set
    End Property

    Private _Role As Role
    ''' <summary>
    ''' Stored in column RoleID. The Indexed attribute builds a unique index over Role together with
    ''' Permissions, which is why HasPermission can read just the first match.
    ''' </summary>
    <Persistent("RoleID"), Association("Roles-RolePermissions"), Indexed("Permissions", Unique:=True)>
    Public Property Role As Role
        Get
            Return _Role
        End Get
        Set(value As Role)
            SetPropertyValue(Of Role)("Role", _Role, value)
        End Set
    End Property

    Dim fPermissions As Permissions
    ''' <summary>
    ''' Stored in column PermissionID; the association name must match the one on the Permissions
    ''' side for XPO to pair the two ends.
    ''' </summary>
    <Persistent("PermissionID"), Association("Permissions-RolePermissions")>
    Public Property Permissions As Permissions
        Get
            Return fPermissions
        End Get
        Set(value As Permissions)
            SetPropertyValue(Of Permissions)("Permissions", fPermissions, value)
        End Set
    End Property

    ''' <summary>
    ''' True grants and False denies; a role with no row for a permission is treated as granted by
    ''' the lookup methods.
    ''' </summary>
    Private _permitted As Boolean
    Public Property Permitted() As Boolean
        Get
            Return _permitted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Permitted", _permitted, value)
        End Set
    End Property

#End Region


    Private Sub New()
        MyBase.New()

    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


    ''' <summary>
    ''' Lazily built and then reused; Shadows hides the base class's Fields so criteria written as
    ''' RolePermissions.Fields.x get this type's members.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Shared _Fields As FieldsClass
    ''' <summary>
    ''' Builds typed property paths for criteria; each member wraps its name with GetNestedName, so
    ''' a FieldsClass created with a parent name yields dotted paths such as Role.RoleID.
    ''' </summary>
    Public Class FieldsClass : Inherits MPBaseObject.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public Const RolePermissionIDFieldName As String = "RolePermissionID"
        Public ReadOnly Property RolePermissionID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(RolePermissionIDFieldName))
            End Get
        End Property

        Public Const RoleFieldName As String = "Role"
        Public ReadOnly Property Role() As Role.FieldsClass
            Get
                ' Returns Role's own FieldsClass nested under this name, so role columns can be
                ' reached as a path from a RolePermissions criterion.
                Return New Role.FieldsClass(GetNestedName(RoleFieldName))
            End Get
        End Property

        Public Const PermissionsFieldName As String = "Permissions"
        Public ReadOnly Property Permissions() As Permissions.FieldsClass
            Get
                Return New Permissions.FieldsClass(GetNestedName(PermissionsFieldName))
            End Get
        End Property

        Public Const PermittedFieldName As String = "Permitted"
        Public ReadOnly Property Permitted() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PermittedFieldName))
            End Get
        End Property

    End Class
End Class

''' <summary>
''' Role record referenced by RolePermissions and by Users.RoleID, which PermissionsManager uses as
''' the role key in its queries.
''' </summary>
Public Class Role
    Inherits MPBaseObject

#Region "XPO Persistent Field Definitions"
    Private fRoleID As Integer
    <Key(True)>
    Public Property RoleID() As Integer
        Get
            Return fRoleID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("RoleID", fRoleID, value)
        End Set
    End Property

    Private fRole As String
    ''' <summary>
    ''' Role name, limited to 50 characters in the column.
    ''' </summary>
    <Size(50)>
    Public Property Role() As String
        Get
            Return fRole
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Role", fRole, value)
        End Set
    End Property

    Private _includeInPractitionerList As Boolean
    Public Property IncludeInPractitionerList() As Boolean
        Get
            Return _includeInPractitionerList
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IncludeInPractitionerList", _includeInPractitionerList, value)
        End Set
    End Property

    ''' <summary>
    ''' Other end of the Roles-RolePermissions association; Aggregated makes XPO treat the
    ''' permission rows as owned by the role, so they are removed with it.
    ''' </summary>
    <Association("Roles-RolePermissions", GetType(RolePermissions)), Aggregated(), Delayed()>
    Public ReadOnly Property RolePermissions As XPCollection(Of RolePermissions)
        Get
            Return GetCollection(Of RolePermissions)("RolePermissions")
        End Get
    End Property
#End Region

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Parameterless constructor bound to Session.DefaultSession for XPO's own use; application
    ''' code passes a session explicitly.
    ''' </summary>
    Private Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    Public Shared Shadows ReadOnly Property Fields As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Shared _Fields As FieldsClass
    Public Class FieldsClass : Inherits MPBaseObject.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public Const RoleIDFieldName As String = "RoleID"
        Public ReadOnly Property RoleID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(RoleIDFieldName))
            End Get
        End Property
        Public Const RoleFieldName As String = "Role"

        Public ReadOnly Property Role() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(RoleFieldName))
            End Get
        End Property

        Public Const IncludeInPractitionerListFieldName As String = "IncludeInPractitionerList"
        Public ReadOnly Property IncludeInPractitionerList() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(IncludeInPractitionerListFieldName))
            End Get
        End Property

        Public Const RolePermissionsFieldName As String = "RolePermissions"

        Public ReadOnly Property RolePermissions() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(RolePermissionsFieldName))
            End Get
        End Property

    End Class
End Class

''' <summary>
''' Persistent account record with name, abbreviation, description, type ID, colour and a Guid key.
''' </summary>
Public Class Account
    Inherits MPBaseObject
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Uses Session.DefaultSession, so an Account made this way belongs to that session rather than
    ''' to any unit of work the caller holds.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub


#Region "XPO Persistent Field Definitions"

    Private fAccountName As String
    <Size(50)>
    Public Property AccountName() As String
        Get
            Return fAccountName
        End Get
        Set(ByVal value As String)
            MyBase.SetPropertyValue(Of String)("AccountName", fAccountName, value)
        End Set
    End Property

    Private fAccountAbbreviation As String
    <Size(10)>
    Public Property AccountAbbreviation() As String
        Get
            Return fAccountAbbreviation
        End Get
        Set(ByVal value As String)
            MyBase.SetPropertyValue(Of String)("AccountAbbreviation", fAccountAbbreviation, value)
        End Set
    End Property

    Private fAccountDescription As String
    <Size(255)>
    Public Property AccountDescription() As String
        Get
            Return fAccountDescription
        End Get
        Set(ByVal value As String)
            MyBase.SetPropertyValue(Of String)("AccountDescription", fAccountDescription, value)
        End Set
    End Property

    Private fAccountTypeID As Integer
    Public Property AccountTypeID() As Integer
        Get
            Return fAccountTypeID
        End Get
        Set(ByVal value As Integer)
            MyBase.SetPropertyValue(Of Integer)("AccountTypeID", fAccountTypeID, value)
        End Set
    End Property

    Private fAccountGUID As Guid
    <Key(True)>
    Public Property AccountGUID() As Guid
        Get
            Return fAccountGUID
        End Get
        Set(ByVal value As Guid)
            MyBase.SetPropertyValue(Of Guid)("AccountGUID", fAccountGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Held as a plain Integer; nothing here converts it to or from a colour type.
    ''' </summary>
    Private fAccountColour As Integer
    Public Property AccountColour() As Integer
        Get
            Return fAccountColour
        End Get
        Set(ByVal value As Integer)
            MyBase.SetPropertyValue(Of Integer)("AccountColour", fAccountColour, value)
        End Set
    End Property

#End Region

    Public Shared Shadows ReadOnly Property Fields As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Shared _Fields As FieldsClass
    ''' <summary>
    ''' Same typed criteria helper as the other classes, with one property per persistent member
    ''' built through GetNestedName.
    ''' </summary>
    Public Class FieldsClass : Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public Const AccountNameFieldName As String = "AccountName"
        Public ReadOnly Property AccountName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AccountNameFieldName))
            End Get
        End Property

        Public Const AccountAbbreviationFieldName As String = "AccountAbbreviation"
        Public ReadOnly Property AccountAbbreviation() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AccountAbbreviationFieldName))
            End Get
        End Property

        Public Const AccountDescriptionFieldName As String = "AccountDescription"
        Public ReadOnly Property AccountDescription() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AccountDescriptionFieldName))
            End Get
        End Property

        Public Const AccountTypeIDFieldName As String = "AccountTypeID"
        Public ReadOnly Property AccountTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AccountTypeIDFieldName))
            End Get
        End Property

        Public Const AccountGUIDFieldName As String = "AccountGUID"
        Public ReadOnly Property AccountGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AccountGUIDFieldName))
            End Get
        End Property

        Public Const AccountColourFieldName As String = "AccountColour"
        Public ReadOnly Property AccountColour() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AccountColourFieldName))
            End Get
        End Property

    End Class

End Class

''' <summary>
''' Address record tied to one Client and optionally to a Postcode and AddressType, with read-only
''' pass-through properties that flatten client, practitioner and postcode data for display.
''' </summary>
Public Class Address
    Inherits MPBaseObject

    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Runs only when a new Address is constructed, so each new record gets its own key at
        ' creation; objects loaded from the database keep their stored key.
        fAddressGUID = Guid.NewGuid()
    End Sub


#Region "XPO Persistent Field Definitions"

    Private fAddressLine1 As String
    <Size(200)>
    Public Property AddressLine1() As String
        Get
            Return fAddressLine1
        End Get
        Set(value As String)
            MyBase.SetPropertyValue(Of String)("AddressLine1", fAddressLine1, value)
        End Set
    End Property

    Private fAddressLine2 As String
    <Size(200)>
    Public Property AddressLine2() As String
        Get
            Return fAddressLine2
        End Get
        Set(value As String)
            MyBase.SetPropertyValue(Of String)("AddressLine2", fAddressLine2, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored in column AddressTypeGUID; the association name pairs with the collection on
    ''' AddressType.
    ''' </summary>
    Private fAddressType As AddressType
    <Persistent("AddressTypeGUID"), Association("AddressType-Address")>
    Public Property AddressType() As AddressType
        Get
            Return fAddressType
        End Get
        Set(value As AddressType)
            MyBase.SetPropertyValue(Of AddressType)("AddressType", fAddressType, value)
        End Set
    End Property

    ''' <summary>
    ''' Read-only view of the private key field; PersistentAlias lets criteria refer to AddressGUID
    ''' while the value lives in fAddressGUID.
    ''' </summary>
    <PersistentAlias("fAddressGUID")>
    Public ReadOnly Property AddressGUID() As Guid
        Get
            Return fAddressGUID
        End Get
    End Property

    ''' <summary>
    ''' The real key, kept private so it can only be set in AfterConstruction or by XPO when
    ''' loading; it is stored in column AddressGUID.
    ''' </summary>
    <Key(), Persistent("AddressGUID")>
    Private fAddressGUID As Guid

    Private m_client As Client
    ''' <summary>
    ''' Stored in column ClientGUID. FirstName, LastName, Inactive, MailingList and Practitioner all
    ''' read through this reference, so they need a client to be set.
    ''' </summary>
    <Association("Client-Addresses"), Persistent("ClientGUID")>
    Public Property Client As Client
        Get
            Return m_client
        End Get
        Set(ByVal value As Client)
            MyBase.SetPropertyValue(Of Client)("Client", m_client, value)
        End Set
    End Property

    Private _AddressNotes As String
    <Size(1024)>
    Public Property AddressNotes As String
        Get
            Return _AddressNotes
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("AddressNotes", _AddressNotes, value)
        End Set
    End Property

    ''' <summary>
    ''' Pass-through to the owning client, not stored on the address.
    ''' </summary>
    Public ReadOnly Property FirstName As String
        Get
            Return m_client.FirstName
        End Get
    End Property

    Public ReadOnly Property LastName As String
        Get
            Return m_client.LastName
        End Get
    End Property
    ''' <summary>
    ''' Taken from the client's Deceased flag, so an address counts as inactive exactly when its
    ''' client is marked deceased.
    ''' </summary>
    Public ReadOnly Property Inactive As Boolean
        Get
            Return m_client.Deceased
        End Get
    End Property
    Public ReadOnly Property MailingList As Boolean
        Get
            Return m_client.MailingList
        End Get
    End Property

    ''' <summary>
    ''' Finds the user whose UserID equals the client's ClientPractitionerID, using a new UnitOfWork
    ''' on each read rather than this object's session; a missing user gives an empty string.
    ''' </summary>
    Public ReadOnly Property Practitioner As String
        Get
            Dim practitionerUser As Users =
                    (New UnitOfWork).FindObject(Of Users)(
                        CriteriaOperator.Parse("UserID = ?", m_client.ClientPractitionerID))
            If practitionerUser Is Nothing Then
                Return ""
            Else
                Return practitionerUser.UserFirstLastName
            End If
        End Get
    End Property

    Public ReadOnly Property TypeOfAddress As String
        Get
            ' An empty string instead of Nothing when no address type is set, so callers can bind
            ' or concatenate without a null check.
            Return If(fAddressType Is Nothing, "", fAddressType.AddressType_)
        End Get
    End Property

    Public ReadOnly Property PostalCode As String
        Get
            ' PostalCode, Suburb and StateRegion all read from the linked Postcode and give an
            ' empty string when none is linked.
            Return If(m_postcode Is Nothing, "", m_postcode.Postcode_)
        End Get
    End Property

    Public ReadOnly Property Suburb As String
        Get
            Return If(m_postcode Is Nothing, "", m_postcode.Suburb)
        End Get
    End Property

    Public ReadOnly Property StateRegion As String
        Get
            Return If(m_postcode Is Nothing, "", m_postcode.StateText)
        End Get
    End Property

    Private m_postcode As Postcode
    ''' <summary>
    ''' Stored in column PostcodeGUID; the three text properties above depend on it.
    ''' </summary>
    <Persistent("PostcodeGUID"), Association("Postcode-Addresses")>
    Public Property Postcode As Postcode
        Get
            Return m_postcode
        End Get
        Set(value As Postcode)
            SetPropertyValue(Of Postcode)("Postcode", m_postcode, value)
        End Set
    End Property
#End Region

    Public Shared Shadows ReadOnly Property Fields As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Shared _Fields As FieldsClass
    ''' <summary>
    ''' Also exposes the non-stored display properties such as FirstName and Practitioner as operand
    ''' paths, alongside the persistent ones.
    ''' </summary>
    Public Class FieldsClass : Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public Const AddressLine1FieldName As String = "AddressLine1"

        Public ReadOnly Property AddressLine1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AddressLine1FieldName))
            End Get
        End Property

        Public Const AddressLine2FieldName As String = "AddressLine2"

        Public ReadOnly Property AddressLine2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AddressLine2FieldName))
            End Get
        End Property


        Public ReadOnly Property AddressType() As AddressType.FieldsClass
            Get
                Return New AddressType.FieldsClass(GetNestedName("AddressType"))
            End Get
        End Property

        ''' <summary>
        ''' Exposes both the private field name and its AddressGUID alias, so criteria can use
        ''' either path.
        ''' </summary>
        Public ReadOnly Property fAddressGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("fAddressGUID"))
            End Get
        End Property

        Public ReadOnly Property AddressGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AddressGUID"))
            End Get
        End Property

        ''' <summary>
        ''' Returns Client's own FieldsClass nested under this name, so client columns can be
        ''' reached as a path such as Client.FirstName.
        ''' </summary>
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName("Client"))
            End Get
        End Property

        Public Const AddressNotesFieldName As String = "AddressNotes"
        Public ReadOnly Property AddressNotes() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AddressNotesFieldName))
            End Get
        End Property

        Public Const FirstNameFieldName As String = "FirstName"
        Public ReadOnly Property FirstName As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FirstNameFieldName))
            End Get
        End Property

        Public Const LastNameFieldName As String = "LastName"
        Public ReadOnly Property LastName As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LastNameFieldName))
            End Get
        End Property

        Public ReadOnly Property Inactive As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Inactive"))
            End Get
        End Property

        Public ReadOnly Property MailingList As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MailingList"))
            End Get
        End Property

        Public Const PractitionerFieldName As String = "Practitioner"
        Public ReadOnly Property Practitioner As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PractitionerFieldName))
            End Get
        End Property

        Public Const TypeOfAddressFieldName As String = "TypeOfAddress"
        Public ReadOnly Property TypeOfAddress As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(TypeOfAddressFieldName))
            End Get
        End Property

        Public Const PostalCodeFieldName As String = "PostalCode"
        Public ReadOnly Property PostalCode As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PostalCodeFieldName))
            End Get
        End Property

        Public Const SuburbFieldName As String = "Suburb"
        Public ReadOnly Property Suburb As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SuburbFieldName))
            End Get
        End Property

        Public Const StateRegionFieldName As String = "StateRegion"
        Public ReadOnly Property StateRegion As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(StateRegionFieldName))
            End Get
        End Property

        Public ReadOnly Property Postcode As Postcode.FieldsClass
            Get
                Return New Postcode.FieldsClass(GetNestedName("Postcode"))
            End Get
        End Property

    End Class

End Class

''' <summary>
''' Lookup of address type names, keyed by a Guid assigned on creation and shared by many Address
''' records.
''' </summary>
Public Class AddressType
    Inherits MPBaseObject

    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Same key pattern as Address: a fresh Guid is assigned only when a new object is
        ' constructed.
        fAddressTypeGUID = Guid.NewGuid()
    End Sub

#Region "XPO Persistent Field Definitions"
    ''' <summary>
    ''' Read-only alias over the private key so criteria can use AddressTypeGUID.
    ''' </summary>
    <PersistentAlias("fAddressTypeGUID")>
    Public ReadOnly Property AddressTypeGUID() As Guid
        Get
            Return fAddressTypeGUID
        End Get
    End Property
    ''' <summary>
    ''' The real key, stored in column AddressTypeGUID, which is the column Address stores its
    ''' reference under.
    ''' </summary>
    <Key, Persistent("AddressTypeGUID")>
    Private fAddressTypeGUID As Guid

    Private fAddressType_ As String
    ''' <summary>
    ''' Stored in column AddressType; Address.TypeOfAddress reads this value.
    ''' </summary>
    <Persistent("AddressType"), Size(50)>
    Public Property AddressType_() As String
        Get
            Return fAddressType_
        End Get
        Set(value As String)
            MyBase.SetPropertyValue(Of String)("AddressType_", fAddressType_, value)
        End Set
    End Property

    <Association("AddressType-Address", GetType(Address)), Delayed()>
    Public ReadOnly Property Address() As XPCollection(Of Address)
        Get
            Return Nothing
        End Get
    End Property
#End Region

    Public Shared Shadows ReadOnly Property Fields As FieldsClass
        Get
            If Object.ReferenceEquals(_fields, Nothing) Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property
    Shared _fields As FieldsClass
    ''' <summary>
    ''' Typed criteria paths for AddressType, covering both the private key field name and its
    ''' alias.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property fAddressTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("fAddressTypeGUID"))
            End Get
        End Property

        Public ReadOnly Property AddressTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AddressTypeGUID"))
            End Get
        End Property

        Public Const AddressType_FieldName As String = "AddressType_"
        Public ReadOnly Property AddressType_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AddressType_FieldName))
            End Get
        End Property

        Public Const AddressFieldName As String = "Address"
        Public ReadOnly Property Address() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AddressFieldName))
            End Get
        End Property
    End Class
End Class
