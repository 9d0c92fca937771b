' Serves as a base for XPO objects that keeps an audit trail of their edits. OnChanged logs each
' property edit as a Change. OnSaving writes an Audit record with one ModificationInfo per Change,
' and OnSaved clears the log. Deletion logs a key-marking Change and audits Delete in OnDeleting.
' GetClient ties each audit to a Client chosen by table name, and AbovePendingKeys helps derived
' classes pick integer keys that do not clash with unsaved objects.
Imports vellaLix
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports MPLicense

<NonPersistent()>
Public Class MPBaseObject
    Inherits DevExpress.Xpo.XPLiteObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Protected Sub New()
    End Sub

    Protected Sub New(ByVal session As DevExpress.Xpo.Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    ''' <summary>
    ''' Raises a key numbered from the stored maximum above the keys of the other unsaved objects
    ''' of type T in this session, so objects created before one commit get keys of their own.
    ''' </summary>
    Protected Function AbovePendingKeys(Of T As MPBaseObject)(ByVal key As Integer, ByVal keyOf As Func(Of T, Integer)) As Integer
        ' Me is skipped so the object never bumps past its own key. Starting at 5 with unsaved
        ' keys 6 then 5, the 6 raises the key to 7 and the 5 is ignored; with 5 then 6 it goes to
        ' 6 and then 7, so the result exceeds every pending key at or above the start.
        For Each other In Session.GetObjectsToSave().OfType(Of T)()
            If other IsNot Me AndAlso keyOf(other) >= key Then key = keyOf(other) + 1
        Next
        Return key
    End Function

    Private Sub UpdateAudit(ByVal act As Action)
        ' Builds one Audit from the table name, the key as text, the current user and the owning
        ' client, then saves a ModificationInfo per logged Change before saving the Audit itself.
        Dim rcd = New Audit(Session)
        rcd.Action = act
        rcd.AuditDate = DateTime.Now
        rcd.AuditedRecord = ClassInfo.TableName
        rcd.RecordKey = Session.GetKeyValue(Me).ToString
        rcd.UserID = MPLicense.Config.GetUserID()
        rcd.Client = GetClient()
        For Each chg In changes
            Dim det As New ModificationInfo(Session)
            det.Audit = rcd
            det.PropertyName = chg.PropertyName
            det.OldValue = chg.PrevValue
            det.NewValue = chg.Value
            det.Save()
        Next
        rcd.Save()
    End Sub

    Private Function GetClient() As Client
        ' Chooses by table name and casts Me to the matching class; most cases read a Client
        ' reference, while AutoReminderHistory, GEvent and Consultation look an object up by key
        ' first. Any table not listed returns Nothing, so its audits carry no client.
        Select Case Me.ClassInfo.TableName
            Case "Address" : Return CType(Me, Address).Client
            Case "AutoReminderHistory" : Return Me.Session.GetObjectByKey(Of Client)(CType(Me, AutoReminderHistory).ClientGUID)
            Case "Client" : Return CType(Me, Client)
            Case "ClientAccess" : Return CType(Me, ClientAccess).Client
            Case "ClientHealthIdentifier" : Return CType(Me, ClientHealthIdentifier).Client
            Case "ClientHistory" : Return CType(Me, ClientHistory).Client
            Case "GeneralLedger" : Return CType(Me, GeneralLedger).Client
            Case "ClientMedicalConditions" : Return CType(Me, ClientMedicalConditions).Client
            Case "ClientMedications" : Return CType(Me, ClientMedications).Client
            Case "ClientSegments" : Return CType(Me, ClientSegment).Client
            Case "ClientSupplements" : Return CType(Me, ClientSupplements).Client
            Case "Contacts" : Return CType(Me, Contacts).Client
            Case "Email" : Return CType(Me, Email).Client
            Case "Phone" : Return CType(Me, Phone).Client
            Case "Referral" : Return CType(Me, Referral).Client
            Case "WaitingList" : Return CType(Me, WaitingList).ClientGUID
            Case "Appointments" : Return CType(Me, Appointments).Client
            Case "GEvent" : Return Session.GetObjectByKey(Of Appointments)(CType(Me, GEvent).AppointmentGUID).Client
            Case "MedicareClaimHistory" : Return CType(Me, MedicareClaimHistory).Client
            Case "Task" : Return CType(Me, vellaLix.Data.Task).Client
            Case "Consultation" : Return Session.GetObjectByKey(Of Appointments)(CType(Me, Consultation).AppointmentGUID).Client
            Case "AppointmentReminder" : Return CType(Me, AppointmentReminder).Appointment.Client
            Case "GeneralLedgerPayment" : Return CType(Me, GeneralLedgerPayment).GLGUID.Client
            Case "InvoicesItems" : Return CType(Me, InvoicesItems).GeneralLedger.Client
        End Select
        Return Nothing
    End Function

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' A new object is audited as Insert even with an empty log; an existing one is audited as
        ' Update only when some change was logged.
        If Session.IsNewObject(Me) Then
            UpdateAudit(Action.Insert)
        ElseIf changes.Count > 0 Then
            UpdateAudit(Action.Update)
        End If
    End Sub

    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()
        ' Clearing after the save makes the next save audit only later edits.
        changes.Clear()
    End Sub

    Protected Overrides Sub OnDeleted()
        MyBase.OnDeleted()
        changes.Clear()
    End Sub

    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        ' Logs the key property name with the key text as old value and <DELETED> as new value,
        ' then writes the Delete audit.
        Dim chg As New Change
        chg.PropertyName = ClassInfo.KeyProperty.Name
        chg.PrevValue = Session.GetKeyValue(Me).ToString
        chg.Value = "<DELETED>"
        changes.Add(chg)
        UpdateAudit(Action.Delete)
    End Sub

    Private _changes As List(Of Change)
    Public ReadOnly Property changes As List(Of Change)
        Get
            ' Created on first read, so the list is never Nothing; it grows until a save, delete
            ' or RejectChanges clears it.
            If IsNothing(_changes) Then _changes = New List(Of Change)
            Return _changes
        End Get
    End Property

    Protected Overrides Sub OnChanged(propertyName As String, oldValue As Object, newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' A null-to-null change is not logged; otherwise a null side is written as <NULL>, and
        ' every value is stored as its ToString text.
        If IsNothing(oldValue) AndAlso IsNothing(newValue) Then Exit Sub
        Dim chg As New Change
        chg.PropertyName = propertyName
        chg.PrevValue = If(IsNothing(oldValue), "<NULL>", oldValue.ToString)
        chg.Value = If(IsNothing(newValue), "<NULL>", newValue.ToString)
        changes.Add(chg)
    End Sub

    Public Function HasChanges() As Boolean
        Return (changes.Count > 0)
    End Function

    Public Sub RejectChanges()
        ' Only empties the log; the property values keep their edits.
        changes.Clear()
    End Sub

    Public Structure Change
        Dim PropertyName As String
        Dim PrevValue As String
        Dim Value As String
    End Structure

    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' Created once on first access and shared by every instance.
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

    End Class

End Class
