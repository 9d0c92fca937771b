Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwClientList

  ''' <summary>
  ''' The filters for access and Deceased sit inside parentheses and apply only to entry type 1.
  ''' Each Include flag then ORs in a further entry type that bypasses both filters.
  ''' </summary>
  Public Shared Function GetClientList(IncludeCasualApptClientInList As Boolean, IncludeMeetingTypes As Boolean,
                                      IncludeInactiveClients As Boolean, IncludeThirdParty As Boolean, IncludeOnlineBookingClient As Boolean,
                                      UserID As Integer) As XPView

    Dim strClientCriteriaGrouped = ""
    ' This opening parenthesis is closed after the optional AND terms, which keeps them bound to
    ' entry type 1.
    strClientCriteriaGrouped += "([ClientEntryTypeID] = 1"

    ' A UserID of -1 turns off the per-user access restriction.
    If Not UserID = -1 Then
      '###CLIENT GROUPS###
      '###KEEP THIS UPDATED WITH OTHER CLIENT GROUP INSTANCES###
      strClientCriteriaGrouped += String.Format(" AND ClientAccess[User = {0} AND Demographics > 0] ", UserID)
    End If
    If IncludeInactiveClients = False Then strClientCriteriaGrouped += " AND [Deceased] = 0"
    strClientCriteriaGrouped += ")"

    ' These OR terms sit outside the parentheses. Casual (100), meeting (2), third-party (3) and
    ' online-booking (200) clients are therefore listed regardless of access records or the
    ' Deceased flag.
    If IncludeCasualApptClientInList Then strClientCriteriaGrouped += " OR [ClientEntryTypeID] = 100"
    If IncludeMeetingTypes Then strClientCriteriaGrouped += " OR [ClientEntryTypeID] = 2"
    If IncludeThirdParty Then strClientCriteriaGrouped += " OR [ClientEntryTypeID] = 3"
    If IncludeOnlineBookingClient Then strClientCriteriaGrouped += " OR [ClientEntryTypeID] = 200"

    Dim session As New Session
    Dim listview As New XPView(session, GetType(Client))
    listview.Criteria = CriteriaOperator.Parse(strClientCriteriaGrouped)
    ' Rows are sorted by first name, then last name. The Inactive column exposes the Deceased
    ' field under another name.
    listview.Properties.AddRange(
                                 New ViewProperty() {
                                  New ViewProperty("ClientGUID", SortDirection.None, "[ClientGUID]", False, True),
                                  New ViewProperty("ClientFirstLastName", SortDirection.Ascending, "[FirstName] + ' ' + [LastName]", False, True),
                                  New ViewProperty("ClientLastFirstName", SortDirection.None, "[LastName] + ', ' + [FirstName]", False, True),
                                  New ViewProperty("FirstName", SortDirection.None, "[FirstName]", False, True),
                                  New ViewProperty("LastName", SortDirection.None, "[LastName]", False, True),
                                  New ViewProperty("ClientEntryTypeID", SortDirection.None, "[ClientEntryTypeID]", False, True),
                                  New ViewProperty("PreferredPaymentTypeGUID", SortDirection.None, "[PreferredPaymentTypeGUID]", False, True),
                                  New ViewProperty("Inactive", SortDirection.None, "[Deceased]", False, True),
                                  New ViewProperty("RedFlag", SortDirection.None, "[RedFlag]", False, True),
                                  New ViewProperty("RedFlagNote", SortDirection.None, "[RedFlagNote]", False, True),
                                  New ViewProperty("FriendlyClientID", SortDirection.None, "[FriendlyClientID]", False, True),
                                  New ViewProperty("DateOfBirth", SortDirection.None, "[DateOfBirth]", False, True)
                                }
                               )


    Return listview

  End Function

  ''' <summary>
  ''' Lists living type-1 clients whose birthday falls between the start and end month/day, ignoring
  ''' the year. The range may wrap past December.
  ''' </summary>
  Public Shared Function GetClientBirthdayList(startMonth As Integer, startDay As Integer, endMonth As Integer, endDay As Integer, Optional UserID As Integer = -1) As XPView
    Dim session As New Session

    Dim strClientCriteriaGrouped = ""
    strClientCriteriaGrouped += "[ClientEntryTypeID] = 1 AND [Deceased] = 0 "

    ' This access test differs from GetClientList. It requires CanAccess = 1 on the user's record,
    ' or passes any client that has no ClientAccess records at all.
    If Not UserID = -1 Then strClientCriteriaGrouped += String.Format(" AND (ClientAccess[User = {0} AND CanAccess = 1] OR ClientAccess.Count = 0)", UserID)

    ' When both months are equal, the two month tests coincide, leaving one month with a day
    ' window. If startDay is greater than endDay, nothing matches.
    If startMonth = endMonth Then
      strClientCriteriaGrouped += String.Format(" AND GetMonth([DateOfBirth]) = {0} AND GetMonth([DateOfBirth]) = {1} AND GetDay([DateOfBirth]) >= {2} AND GetDay([DateOfBirth]) <= {3}", startMonth, endMonth, startDay, endDay)
    End If
    ' For 3/20 to 5/10, this matches March days 20 and later, all of April, and May days up to 10.
    If startMonth < endMonth Then
      strClientCriteriaGrouped += String.Format(" AND ((GetMonth([DateOfBirth]) = {0} AND GetDay([DateOfBirth]) >= {2}) OR (GetMonth([DateOfBirth]) > {0} AND GetMonth([DateOfBirth]) < {1}) OR (GetMonth([DateOfBirth]) = {1} AND GetDay([DateOfBirth]) <= {3}))", startMonth, endMonth, startDay, endDay)
    End If
    ' A wrapping range such as 11/15 to 2/5 matches November days 15 and later, December (month >
    ' 11), January (month < 2) and February days up to 5.
    If startMonth > endMonth Then
      strClientCriteriaGrouped += String.Format(" AND ((GetMonth([DateOfBirth]) = {0} AND GetDay([DateOfBirth]) >= {2}) OR GetMonth([DateOfBirth]) > {0} OR GetMonth([DateOfBirth]) < {1} OR (GetMonth([DateOfBirth]) = {1} AND GetDay([DateOfBirth]) <= {3}))", startMonth, endMonth, startDay, endDay)
    End If

    Dim listXPView = New XPView(session, GetType(Client))

    With listXPView
      .Criteria = CriteriaOperator.Parse(strClientCriteriaGrouped)
      ' No sort is set, so the order of rows is left to the data source.
      .Properties.AddRange(
        New ViewProperty() {
           New ViewProperty("ClientGUID", SortDirection.None, "[ClientGUID]", False, True),
           New ViewProperty("DateOfBirth", SortDirection.None, "[DateOfBirth]", False, True),
           New ViewProperty("Deceased", SortDirection.None, "[Deceased]", False, True),
           New ViewProperty("ClientPractitionerID", SortDirection.None, "[ClientPractitionerID]", False, True),
           New ViewProperty("FriendlyClientID", SortDirection.None, "[FriendlyClientID]", False, True),
           New ViewProperty("PreferredName", SortDirection.None, "[PreferredName]", False, True),
           New ViewProperty("AppointmentQtyOnLoad", SortDirection.None, "[AppointmentQtyOnLoad]", False, True),
           New ViewProperty("LastName", SortDirection.None, "[LastName]", False, True),
           New ViewProperty("FirstName", SortDirection.None, "[FirstName]", False, True)
           })

    End With

    Return listXPView

  End Function

  ''' <summary>
  ''' Returns only meeting entries (type 2), with no access or Deceased filter, sorted by combined
  ''' name.
  ''' </summary>
  Public Shared Function GetMeetingList() As XPView
    Dim session As New Session
    Dim listview As New XPView(session, GetType(Client))
    listview.CriteriaString = "[ClientEntryTypeID] = 2"
    listview.Properties.AddRange(
                                 New ViewProperty() {
                                  New ViewProperty("ClientGUID", SortDirection.None, "[ClientGUID]", False, True),
                                  New ViewProperty("ClientFirstLastName", SortDirection.Ascending, "[FirstName] + ' ' + [LastName]", False, True)
                                }
                               )

    Return listview

  End Function

  ''' <summary>
  ''' Uses the caller's Session and returns full Client objects for living third-party clients (type
  ''' 3). This differs from the other methods, which build their own Session and a view.
  ''' </summary>
  Public Shared Function GetThirdPartyList(session As Session) As XPCollection(Of Client)
    Return New XPCollection(Of Client)(session,
                                        Client.Fields.ClientEntryTypeID = 3 And Client.Fields.Deceased = 0)
  End Function

  ''' <summary>
  ''' Selects clients through the sp_UserVisibleClientList stored procedure instead of an XPO
  ''' criteria string. The same flags are passed as parameters.
  ''' </summary>
  Public Shared Function GetUserVisibleClientList(IncludeCasualApptClient As Boolean, IncludeMeetingTypes As Boolean,
                                      IncludeInactiveClientsInClientList As Boolean, IncludeThirdPartyClients As Boolean, IncludeOnlineBookingClient As Boolean,
                                      UserID As Integer) As ICollection(Of UserVisibleClientList)

    ' Each parameter stays Nothing when its flag is off, so the procedure receives a null instead
    ' of the entry-type number. The inactive flag is inverted: 0 is sent when inactive clients are
    ' excluded, and null when they are included.
    Dim intCalCasApt As Object = Nothing
    If IncludeCasualApptClient = True Then intCalCasApt = 100
    Dim intCalAppt As Object = Nothing
    If IncludeMeetingTypes = True Then intCalAppt = 2
    Dim bInactiveClients As Object = Nothing
    If IncludeInactiveClientsInClientList = False Then bInactiveClients = 0
    Dim intThirdPartyClients As Object = Nothing
    If IncludeThirdPartyClients = True Then intThirdPartyClients = 3
    Dim intOnlineBookingClients As Object = Nothing
    If IncludeOnlineBookingClient Then intOnlineBookingClients = 200

    ' The Session is disposed when Return leaves the Using block, after the procedure has run.
    Using session As New Session
      Return session.GetObjectsFromSproc(Of UserVisibleClientList)("sp_UserVisibleClientList",
        New OperandValue(intCalCasApt),
        New OperandValue(intCalAppt),
        New OperandValue(bInactiveClients),
        New OperandValue(intThirdPartyClients),
        New OperandValue(intOnlineBookingClients),
        UserID)
    End Using
  End Function

End Class
