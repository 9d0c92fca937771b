' Defines three XPO persistent link classes, each joining a Client to one medical condition, one
' medication or one supplement, plus a helper that builds a flattened read-only view of phone
' records. Each link object gets a new GUID key in AfterConstruction, keeps its Client reference
' in a public field and its other reference in a property, and ties both to named associations.
' Property setters go through SetPropertyValue, which lets XPO track changes. Each link class also
' exposes a shared FieldsClass, created on first use, whose members build property paths for
' criteria such as ClientMedications.Fields.Medications.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class ClientMedicalConditions
    Inherits MPBaseObject


    ''' <summary>
    ''' Backing store for MedicalCondition; the persistence attributes sit on the property, so this
    ''' field itself has no column of its own.
    ''' </summary>
    Private fMedicalConditions As MedicalConditions

    ''' <summary>
    ''' Primary key, stored in the ClientMedicalConditionGUID column. XPO calls AfterConstruction
    ''' only for newly created objects, so a loaded record keeps its stored key.
    ''' </summary>
    <Key, Persistent("ClientMedicalConditionGUID")> Private fClientMedicalConditionGUID As Guid

    ''' <summary>
    ''' A plain public field that XPO persists under the ClientGUID column. XPO pairs it with the
    ''' collection on Client that declares the same association name, so the two names must stay
    ''' identical.
    ''' </summary>
    <Persistent("ClientGUID"), Association("Client-ClientMedicalConditions")>
    Public Client As Client

    <Persistent("MedicalConditionGUID"), Association("MedicalConditions-ClientMedicalConditions")>
    Public Property MedicalCondition() As MedicalConditions
        Get
            Return fMedicalConditions
        End Get

        Set(ByVal value As MedicalConditions)

            ' The name passed here must match the property name, because XPO uses it when raising
            ' change notifications for this property.
            SetPropertyValue("MedicalCondition", fMedicalConditions, value)

        End Set
    End Property

    ''' <summary>
    ''' Exposes the private key read-only while PersistentAlias still lets criteria and sorting
    ''' refer to it by this public name.
    ''' </summary>
    <PersistentAlias("fClientMedicalConditionGUID")>
    Public ReadOnly Property ClientMedicalConditionGUID As Guid
        Get
            Return fClientMedicalConditionGUID
        End Get

    End Property
    ''' <summary>
    ''' Use this constructor to create or load the object inside a given session or unit of work.
    ''' </summary>
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Binds the object to the process-wide DefaultSession instead of a caller's session.
    ''' </summary>
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()

        MyBase.AfterConstruction()
        ' Runs after the base setup so the key exists before the object is first saved.
        fClientMedicalConditionGUID = Guid.NewGuid()

    End Sub

    Private _medicalConditionNotes As String
    ''' <summary>
    ''' Limits the notes column to 250 characters.
    ''' </summary>
    <Size(250)>
    Public Property MedicalConditionNotes() As String
        Get
            Return _medicalConditionNotes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("MedicalConditionNotes", _medicalConditionNotes, value)
        End Set
    End Property

    Private _medicalConditionCurrent As Boolean
    Public Property MedicalConditionCurrent() As Boolean
        Get
            Return _medicalConditionCurrent
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MedicalConditionCurrent", _medicalConditionCurrent, value)
        End Set
    End Property

    Private _medicalConditionPast As Boolean
    Public Property MedicalConditionPast() As Boolean
        Get
            Return _medicalConditionPast
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MedicalConditionPast", _medicalConditionPast, value)
        End Set
    End Property

    ''' <summary>
    ''' Until set, this holds Date.MinValue. It is not tied to MedicalConditionPast, so callers must
    ''' keep the flag and the date consistent themselves.
    ''' </summary>
    Private _medicalConditionPastDate As Date
    Public Property MedicalConditionPastDate() As Date
        Get
            Return _medicalConditionPastDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("MedicalConditionPastDate", _medicalConditionPastDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Holds the single root FieldsClass, which has an empty path prefix and is shared by all
    ''' instances.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            ' Built on the first read and reused on every later read.
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Builds criteria operands for this class. The parameterless constructor gives root paths. The
    ''' string constructor carries a prefix, so GetNestedName("MedicalConditionNotes") under a
    ''' prefix of "MedicalCondition" would return "MedicalCondition.MedicalConditionNotes".
    ''' </summary>
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        ''' <summary>
        ''' Both the private key field name and its public alias are listed, so criteria can target
        ''' either one.
        ''' </summary>
        Public Const fClientMedicalConditionGUIDFieldName As String = "fClientMedicalConditionGUID"
        Public Const ClientMedicalConditionGUIDFieldName As String = "ClientMedicalConditionGUID"
        Public Const MedicalConditionNotesFieldName As String = "MedicalConditionNotes"
        Public Const MedicalConditionCurrentFieldName As String = "MedicalConditionCurrent"
        Public Const MedicalConditionPastFieldName As String = "MedicalConditionPast"
        Public Const MedicalConditionPastDateFieldName As String = "MedicalConditionPastDate"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Returns the referenced class's FieldsClass with "MedicalCondition" as its prefix. For
        ''' example, Fields.MedicalCondition followed by one of that class's members yields a path
        ''' such as "MedicalCondition.&lt;member&gt;".
        ''' </summary>
        Public ReadOnly Property MedicalCondition As MedicalConditions.FieldsClass
            Get
                Return New MedicalConditions.FieldsClass(GetNestedName("MedicalCondition"))
            End Get
        End Property

        Public ReadOnly Property fClientMedicalConditionGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.fClientMedicalConditionGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ClientMedicalConditionGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.ClientMedicalConditionGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Nests Client's FieldsClass under the "Client" prefix so criteria can reach the client's
        ''' own properties through this link.
        ''' </summary>
        Public ReadOnly Property Client As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName("Client"))
            End Get
        End Property

        Public ReadOnly Property MedicalConditionNotes As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.MedicalConditionNotesFieldName))
            End Get
        End Property

        Public ReadOnly Property MedicalConditionCurrent As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.MedicalConditionCurrentFieldName))
            End Get
        End Property

        Public ReadOnly Property MedicalConditionPast As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.MedicalConditionPastFieldName))
            End Get
        End Property

        Public ReadOnly Property MedicalConditionPastDate As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.MedicalConditionPastDateFieldName))
            End Get
        End Property
    End Class
End Class
''' <summary>
''' Same structure as the medical-condition link, applied to medications: a GUID key created on
''' construction, a Client field and a Medications reference.
''' </summary>
Public Class ClientMedications
    Inherits MPBaseObject


    ''' <summary>
    ''' Backing store for the Medications reference property.
    ''' </summary>
    Private fMedications As Medications

    Private fMedicationNotes As String

    ''' <summary>
    ''' Key stored in the ClientMedicationGUID column and assigned only when a new object is
    ''' constructed.
    ''' </summary>
    <Key, Persistent("ClientMedicationGUID")> Private fClientMedicationGUID As Guid

    ''' <summary>
    ''' Uses the association name "Client-ClientMedications", which must match the name on the
    ''' Client side for XPO to pair the two ends.
    ''' </summary>
    <Persistent("ClientGUID"), Association("Client-ClientMedications")>
    Public Client As Client

    <Persistent("MedicationGUID"), Association("Medications-ClientMedications")>
    Public Property Medications() As Medications
        Get
            Return fMedications
        End Get

        Set(ByVal value As Medications)

            ' The property is named Medications even though it holds one Medications object, and
            ' this string must match that property name.
            SetPropertyValue("Medications", fMedications, value)

        End Set
    End Property

    ''' <summary>
    ''' Limits the notes column to 250 characters.
    ''' </summary>
    <Size(250)>
    Public Property MedicationNotes() As String
        Get
            Return fMedicationNotes
        End Get

        Set(ByVal Value As String)
            SetPropertyValue("MedicationNotes", fMedicationNotes, Value)
        End Set

    End Property


    <PersistentAlias("fClientMedicationGUID")>
    Public ReadOnly Property ClientMedicationGUID() As Guid
        Get
            Return fClientMedicationGUID
        End Get

    End Property
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Gives each new link its own key before any save.
        fClientMedicationGUID = Guid.NewGuid()

    End Sub

    Private _medicationCurrent As Boolean

    Public Property MedicationCurrent() As Boolean
        Get
            Return _medicationCurrent
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MedicationCurrent", _medicationCurrent, value)
        End Set
    End Property

    Private _medicationPast As Boolean

    Public Property MedicationPast() As Boolean
        Get
            Return _medicationPast
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MedicationPast", _medicationPast, value)
        End Set
    End Property

    Private _medicationPastDate As Date

    ''' <summary>
    ''' Defaults to Date.MinValue and is independent of the MedicationPast flag.
    ''' </summary>
    Public Property MedicationPastDate() As Date
        Get
            Return _medicationPastDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("MedicationPastDate", _medicationPastDate, value)
        End Set
    End Property

    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Created on the first read and shared afterwards, with no path prefix.
    ''' </summary>
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Const MedicationNotesFieldName As String = "MedicationNotes"
        Public Const fClientMedicationGUIDFieldName As String = "fClientMedicationGUID"
        Public Const ClientMedicationGUIDFieldName As String = "ClientMedicationGUID"
        Public Const MedicationCurrentFieldName As String = "MedicationCurrent"
        Public Const MedicationPastFieldName As String = "MedicationPast"
        Public Const MedicationPastDateFieldName As String = "MedicationPastDate"

        Public Sub New()

        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Prefixes nested paths with "Medications", matching the property name above, not the type
        ''' name.
        ''' </summary>
        Public ReadOnly Property Medications As Medications.FieldsClass
            Get
                Return New Medications.FieldsClass(GetNestedName("Medications"))
            End Get
        End Property

        Public ReadOnly Property MedicationNotes As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.MedicationNotesFieldName))
            End Get
        End Property

        Public ReadOnly Property fClientMedicationGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.fClientMedicationGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ClientMedicationGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.ClientMedicationGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property MedicationCurrent As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.MedicationCurrentFieldName))
            End Get
        End Property

        Public ReadOnly Property MedicationPast As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.MedicationPastFieldName))
            End Get
        End Property

        Public ReadOnly Property MedicationPastDate As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.MedicationPastDateFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Unlike the other members here, this one is declared last, but it behaves the same way:
        ''' it nests Client's fields under "Client".
        ''' </summary>
        Public ReadOnly Property Client As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName("Client"))
            End Get
        End Property
    End Class
End Class
''' <summary>
''' Not a persistent class; it only assembles an XPView over Phone objects.
''' </summary>
Public Class vwClientPhoneExport

    ''' <summary>
    ''' Returns an XPView of Phone rows, flattened to client and phone columns for export. Each call
    ''' opens a new Session on XpoDefault.DataLayer, so the view reads through that data layer
    ''' rather than through any session the caller already holds.
    ''' </summary>
    Public Shared Function GetList() As DevExpress.Xpo.XPView
        Dim Session As New DevExpress.Xpo.Session(DevExpress.Xpo.XpoDefault.DataLayer)
        ' Phone is the base type, so each property expression below is evaluated from a Phone
        ' object.
        Dim view As New DevExpress.Xpo.XPView(Session, GetType(Phone))
        ' Define view properties by the ViewProperty class.
        view.Properties.AddRange(New DevExpress.Xpo.ViewProperty() _
                                {New DevExpress.Xpo.ViewProperty("ClientGUID", DevExpress.Xpo.SortDirection.None, "[Client].[ClientGUID]", False, True), _
                                    New DevExpress.Xpo.ViewProperty("FirstName", DevExpress.Xpo.SortDirection.None, "[Client].[FirstName]", False, True), _
                                    New DevExpress.Xpo.ViewProperty("LastName", DevExpress.Xpo.SortDirection.None, "[Client].[LastName]", False, True), _
                                    New DevExpress.Xpo.ViewProperty("PhoneNo", DevExpress.Xpo.SortDirection.None, "[PhoneNo]", False, True), _
                                    New DevExpress.Xpo.ViewProperty("PhoneExtension", DevExpress.Xpo.SortDirection.None, "[PhoneExtension]", False, True), _
                                    New DevExpress.Xpo.ViewProperty("PrimaryPhone", DevExpress.Xpo.SortDirection.None, "[PrimaryPhone]", False, True), _
                                    New DevExpress.Xpo.ViewProperty("PhoneType", DevExpress.Xpo.SortDirection.None, "[PhoneType].[PhoneType_]", False, True)})
        ' Each ViewProperty is given a column name, no sorting, an expression, grouping off and
        ' fetching on. Bracketed paths such as [Client].[FirstName] follow the phone's Client
        ' reference, and [PhoneType].[PhoneType_] reads a member of the related phone-type object.
        Return view
    End Function

End Class

''' <summary>
''' Links a Client to one Supplements record, with a free-text quantity and a GUID key assigned on
''' construction.
''' </summary>
Public Class ClientSupplements
    Inherits MPBaseObject

    Private fSupplements As Supplements
    ''' <summary>
    ''' The quantity is kept as text, up to the 400-character column size set on the property, so it
    ''' can hold values that are not numbers.
    ''' </summary>
    Private fSupplementQty As String

    ''' <summary>
    ''' Key stored in the ClientSupplementGUID column. It is set only for newly constructed objects.
    ''' </summary>
    <Key, Persistent("ClientSupplementGUID")> Private fClientSupplementGUID As Guid

    ''' <summary>
    ''' The association name "Client-ClientSupplements" must match the name declared on the Client
    ''' side.
    ''' </summary>
    <Persistent("ClientGUID"), Association("Client-ClientSupplements")>
    Public Client As Client

    <Persistent("SupplementGUID"), Association("Supplements-ClientSupplements")>
    Public Property Supplements() As Supplements
        Get
            Return fSupplements
        End Get

        Set(ByVal value As Supplements)

            ' Routes the change through XPO so the new reference is tracked; the string must match
            ' the property name.
            SetPropertyValue("Supplements", fSupplements, value)

        End Set
    End Property

    <Size(400)>
    Public Property SupplementQty() As String
        Get
            Return fSupplementQty
        End Get

        Set(ByVal Value As String)
            SetPropertyValue("SupplementQty", fSupplementQty, Value)
        End Set

    End Property

    <PersistentAlias("fClientSupplementGUID")>
    Public ReadOnly Property ClientSupplementGUID() As Guid
        Get
            Return fClientSupplementGUID
        End Get

    End Property
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Creates the key when a new supplement link is built, not when one is loaded.
        fClientSupplementGUID = Guid.NewGuid()

    End Sub

    Private Shared _fields As FieldsClass
    ''' <summary>
    ''' Created on the first read and reused after that, with an empty path prefix.
    ''' </summary>
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If Object.ReferenceEquals(_fields, Nothing) Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        ''' <summary>
        ''' SupplementQty is the only name kept as a constant. The GUID operand properties below
        ''' pass their names as literal strings, so renaming either key member means editing those
        ''' strings.
        ''' </summary>
        Public Const SupplementQtyFieldName As String = "SupplementQty"

        Public Sub New()

        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Nests the supplement's own FieldsClass under the "Supplements" prefix.
        ''' </summary>
        Public ReadOnly Property Supplements As Supplements.FieldsClass
            Get
                Return New Supplements.FieldsClass(GetNestedName("Supplements"))
            End Get
        End Property

        Public ReadOnly Property SupplementQty As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Fields.SupplementQtyFieldName))
            End Get
        End Property

        Public ReadOnly Property fClientSupplementGUID As OperandProperty
            Get
                ' The literal must match the private key field's name, or criteria built from it
                ' will not resolve.
                Return New OperandProperty(GetNestedName("fClientSupplementGUID"))
            End Get
        End Property

        Public ReadOnly Property ClientSupplementGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientSupplementGUID"))
            End Get
        End Property

        Public ReadOnly Property Client As Client.FieldsClass
            Get
                ' Lets criteria reach the client's properties through this link, under the
                ' "Client" prefix.
                Return New Client.FieldsClass(GetNestedName("Client"))
            End Get
        End Property
    End Class
End Class
