' Builds XPViews over Contacts, either for one contact or for all contacts of one client. Each
' view shows a contact's date, time, type and message detail along with the client's name. Both
' functions open a new UnitOfWork on the default data layer, build a criteria string from a Fields
' property name and the GUID, and add the same eight columns. They differ in the filter, in
' GetByClientGUID sorting by date newest first, and in how the ContactType column is passed. The
' class inherits XPView but declares only shared functions.
Option Explicit On
Option Strict On

Imports DevExpress.Xpo

Public Class vwClientPhonePrint
  Inherits XPView

  Public Shared Function GetByContactGUID(ByVal ContactGUID As Guid) As XPView

    Dim uow As UnitOfWork
    Dim view As XPView
    
    ' The returned view reads its rows through this unit of work, so it must stay usable while the
    ' view is read.
    uow = New UnitOfWork(XpoDefault.DataLayer)
    view = New XPView(uow, GetType(Contacts))

    ' String.Format writes the GUID in its default hyphenated form inside quotes and compares it
    ' with the ContactGUID property.
    view.CriteriaString = String.Format("{0} = '{1}'", Data.Contacts.Fields.ContactGUID.PropertyName, ContactGUID)

    ' ContactGUID and ClientGUID are defined with fetch False, so their values are not retrieved,
    ' while the other six columns are fetched. ContactType passes the operand itself here rather
    ' than its PropertyName.
    view.Properties.AddRange(New ViewProperty() {New ViewProperty("ContactGUID", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.ContactGUID, False, False), _
                                                 New ViewProperty("ClientGUID", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.Client.ClientGUID.PropertyName, False, False), _
                                                 New ViewProperty("ClientFirstName", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.Client.FirstName.PropertyName, False, True), _
                                                 New ViewProperty("ClientLastName", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.Client.LastName.PropertyName, False, True), _
                                                 New ViewProperty("Date", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.ContactDate.PropertyName, False, True), _
                                                 New ViewProperty("Time", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.ContactTime.PropertyName, False, True), _
                                                 New ViewProperty("ContactType", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.ContactTypes.ContactType, False, True), _
                                                 New ViewProperty("MessageDetail", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.MessageDetail.PropertyName, False, True)})

    Return view

  End Function

  Public Shared Function GetByClientGUID(ByVal ClientGUID As Guid) As XPView

    Dim uow As UnitOfWork
    Dim view As XPView

    uow = New UnitOfWork(XpoDefault.DataLayer)
    view = New XPView(uow, GetType(Contacts))

    ' Filters on the nested client GUID path, so every contact belonging to that client matches.
    view.CriteriaString = String.Format("{0} = '{1}'", Data.Contacts.Fields.Client.ClientGUID.PropertyName, ClientGUID)

    ' Date is the only sorted column, in descending order, so the newest contacts come first;
    ' contacts on the same date have no defined order by time.
    view.Properties.AddRange(New ViewProperty() {New ViewProperty("ContactGUID", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.ContactGUID, False, False), _
                                                 New ViewProperty("ClientGUID", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.Client.ClientGUID.PropertyName, False, False), _
                                                 New ViewProperty("ClientFirstName", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.Client.FirstName.PropertyName, False, True), _
                                                 New ViewProperty("ClientLastName", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.Client.LastName.PropertyName, False, True), _
                                                 New ViewProperty("Date", DevExpress.Xpo.SortDirection.Descending, Data.Contacts.Fields.ContactDate.PropertyName, False, True), _
                                                 New ViewProperty("Time", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.ContactTime.PropertyName, False, True), _
                                                 New ViewProperty("ContactType", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.ContactTypes.ContactType.PropertyName, False, True), _
                                                 New ViewProperty("MessageDetail", DevExpress.Xpo.SortDirection.None, Data.Contacts.Fields.MessageDetail.PropertyName, False, True)})

    Return view

  End Function

  End Class
