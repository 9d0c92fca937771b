Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwAvailableCalendars

  ''' <summary>
  ''' UserID is formatted straight into the criteria text, so UserID 7 gives "[User].[UserID] = 7
  ''' And [Practitioner].[UserEnabled] = 1 ". Only calendars whose practitioner is enabled are
  ''' returned.
  ''' </summary>
  Public Shared Function GetList(UserID As Integer) As XPView
    Dim session As New Session
    Dim listView As New XPView(session, GetType(CalendarVisibility))
    listView.CriteriaString = String.Format("[User].[UserID] = {0} And [Practitioner].[UserEnabled] = 1 ", UserID)
    ' Each ViewProperty passes False for grouping and True for fetching. CalendarOrder is the only
    ' sorted column, so rows come back in ascending CalendarOrder. Most paths come from
    ' CalendarVisibility.Fields metadata. The name columns and CalendarPractitionerFullName are
    ' literal paths through Practitioner; the full name joins first and last name with a single
    ' space.
    listView.Properties.AddRange(
                 New ViewProperty() {
                  New ViewProperty("CalendarVisibilityUserID", SortDirection.None, CalendarVisibility.Fields.User.UserID.PropertyName.ToString, False, True),
                  New ViewProperty("CalendarVisibilityPractitionerID", SortDirection.None, CalendarVisibility.Fields.Practitioner.UserID.PropertyName.ToString, False, True),
                  New ViewProperty("CalendarPractitionerFullName", SortDirection.None, "Practitioner.UserFirstName + ' '  + Practitioner.UserLastName", False, True),
                  New ViewProperty("UserFirstName", SortDirection.None, "Practitioner.UserFirstName", False, True),
                  New ViewProperty("UserLastName", SortDirection.None, "Practitioner.UserLastName", False, True),
                  New ViewProperty("CalendarBackColour", SortDirection.None, CalendarVisibility.Fields.CalendarBackColour.PropertyName.ToString, False, True),
                  New ViewProperty("ShowCalendar", SortDirection.None, CalendarVisibility.Fields.ShowCalendar.PropertyName.ToString, False, True),
                  New ViewProperty("CalendarOrder", SortDirection.Ascending, CalendarVisibility.Fields.CalendarOrder.PropertyName.ToString, False, True),
                  New ViewProperty("CalendarReadOnly", SortDirection.None, CalendarVisibility.Fields.CalendarReadOnly.PropertyName.ToString, False, True)
                }
                )


    ' The view keeps the Session it was built on, and callers read its rows through it.
    Return listView

  End Function

End Class
