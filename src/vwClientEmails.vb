Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwClientEmails
  ''' <summary>
  ''' Returns one row per Email record, with client details reached through its Client reference.
  ''' The six column names match GetClientUnSubscribed, so either view can be bound to the same
  ''' layout. No sort is applied.
  ''' </summary>
  Public Shared Function GetClientEmails() As XPView
    Dim s As New Session
    Dim v As New XPView(s, GetType(Email))
    ' Both conditions apply. The client must be on the mailing list, and only addresses flagged as
    ' primary qualify, so a client's secondary addresses are not listed.
    v.CriteriaString = "Client.MailingList = 1 AND PrimaryEmail = 1"
    ' ID holds the client's GUID, not the Email record's key.
    v.Properties.AddRange(
               New ViewProperty() {New ViewProperty("ID", SortDirection.None, "Client.ClientGUID", False, True)}
           )
    v.Properties.AddRange(
              New ViewProperty() {New ViewProperty("FirstName", SortDirection.None, "Client.FirstName", False, True)}
          )
    v.Properties.AddRange(
              New ViewProperty() {New ViewProperty("LastName", SortDirection.None, "Client.LastName", False, True)}
          )
    v.Properties.AddRange(
           New ViewProperty() {New ViewProperty("ClientID", SortDirection.None, "Client.FriendlyClientID", False, True)}
       )
    v.Properties.AddRange(
              New ViewProperty() {New ViewProperty("Email", SortDirection.None, "EmailAddress", False, True)}
          )
    v.Properties.AddRange(
          New ViewProperty() {New ViewProperty("PrimaryEmail", SortDirection.None, "PrimaryEmail", False, True)}
      )
    Return v
  End Function
  ''' <summary>
  ''' Only MailingList = 0 is tested and there is no PrimaryEmail filter. An unsubscribed client
  ''' therefore appears once per email address, and the PrimaryEmail column tells the rows apart.
  ''' </summary>
  Public Shared Function GetClientUnSubscribed() As XPView
    Dim s As New Session
    Dim v As New XPView(s, GetType(Email))
    v.CriteriaString = "Client.MailingList = 0"
    v.Properties.AddRange(
               New ViewProperty() {New ViewProperty("ID", SortDirection.None, "Client.ClientGUID", False, True)}
           )
    v.Properties.AddRange(
              New ViewProperty() {New ViewProperty("FirstName", SortDirection.None, "Client.FirstName", False, True)}
          )
    v.Properties.AddRange(
              New ViewProperty() {New ViewProperty("LastName", SortDirection.None, "Client.LastName", False, True)}
          )
    v.Properties.AddRange(
           New ViewProperty() {New ViewProperty("ClientID", SortDirection.None, "Client.FriendlyClientID", False, True)}
       )
    v.Properties.AddRange(
              New ViewProperty() {New ViewProperty("Email", SortDirection.None, "EmailAddress", False, True)}
          )
    v.Properties.AddRange(
          New ViewProperty() {New ViewProperty("PrimaryEmail", SortDirection.None, "PrimaryEmail", False, True)}
      )
    Return v
  End Function
End Class
