Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

''' <summary>
''' XPO maps no table to this class. Its three properties share their names with the columns built
''' by GetByClientGUID.
''' </summary>
<NonPersistent>
Public Class vwCYBOCS
  Inherits MPBaseObject

  Private _appointmentGUID As Guid
  Private _clientGUID As Guid
  Private _cNumeric67 As Integer

  <Key>
  Public Property AppointmentGUID As Guid
    Get
      Return _appointmentGUID
    End Get
    Set(value As Guid)
      SetPropertyValue(Of Guid)("AppointmentGUID", _appointmentGUID, value)
    End Set
  End Property

  Public Property ClientGUID As Guid
    Get
      Return _clientGUID
    End Get
    Set(value As Guid)
      SetPropertyValue(Of Guid)("ClientGUID", _clientGUID, value)
    End Set
  End Property

  Public Property CNumeric67 As Integer
    Get
      Return _cNumeric67
    End Get
    Set(value As Integer)
      SetPropertyValue("CNumeric67", _cNumeric67, value)
    End Set
  End Property

  ''' <summary>
  ''' Loads every Appointments row for the client, then builds a view over Consultation limited to
  ''' those appointments.
  ''' </summary>
  Public Shared Function GetByClientGUID(ClientGUID As Guid) As XPView
    Dim uow As New UnitOfWork
    Dim viewAllCons As New XPView(uow, GetType(Consultation))
    Dim appointments As New XPCollection(Of Appointments)(uow, CriteriaOperator.Parse("Client = ?", ClientGUID))
    ' Two appointments a1 and a2 give "AppointmentGUID = 'a1' Or AppointmentGUID = 'a2'". With
    ' none, DefaultIfEmpty supplies "False", so the view matches no consultations instead of all
    ' of them.
    viewAllCons.CriteriaString = String.Join(" Or ", appointments.Select(Function(a) String.Format("{0} = '{1}'", Consultation.Fields.AppointmentGUID.PropertyName, a.AppointmentGUID)).DefaultIfEmpty("False"))
    viewAllCons.Properties.Add(New ViewProperty("AppointmentGUID", SortDirection.None, "AppointmentGUID", False, True))
    ' ClientGUID is a constant OperandValue rather than a stored field, so every row carries the
    ' argument passed in.
    viewAllCons.Properties.Add(New ViewProperty("ClientGUID", SortDirection.None, New OperandValue(ClientGUID), False, True))
    viewAllCons.Properties.Add(New ViewProperty("CNumeric67", SortDirection.None, "CNumeric67", False, True))
    Return viewAllCons
  End Function

End Class
