Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwUsers

  ''' <summary>
  ''' Returns only enabled users, with the name joined as first and last, and sorted on it.
  ''' </summary>
  Public Shared Function GetListActive() As XPView
    Dim session As New Session
    Dim listview As New XPView(session, GetType(Users))
    listview.CriteriaString = "[UserEnabled] = 1"
    listview.Properties.AddRange(
                                 New ViewProperty() {
                                  New ViewProperty("UserID", SortDirection.None, "[UserID]", False, True),
                                  New ViewProperty("UserFirstLastName", SortDirection.Ascending, "[UserFirstName] + ' ' + [UserLastName]", False, True)
                                }
                               )

    Return listview

  End Function

  ''' <summary>
  ''' Returns every user, including disabled ones, sorted the same way as GetListActive. It also
  ''' adds RoleID, which the active list does not fetch.
  ''' </summary>
  Public Shared Function GetListAll() As XPView

    Dim session As New Session
    Dim listview As New XPView(session, GetType(Users))
    listview.Properties.AddRange(
                                 New ViewProperty() {
                                  New ViewProperty("UserID", SortDirection.None, "[UserID]", False, True),
                                  New ViewProperty("UserFirstLastName", SortDirection.Ascending, "[UserFirstName] + ' ' + [UserLastName]", False, True),
                                  New ViewProperty("RoleID", SortDirection.None, "[RoleID]", False, True)
                                }
                               )

    Return listview

  End Function

End Class
