' Persists a named medication keyed by a GUID that is generated when a new object is constructed,
' and links it to the ClientMedications rows that reference it. The nested FieldsClass supplies
' property names and criteria operands, so queries can be built without string literals. The
' shared Fields instance is created on first use and then reused.
Option Explicit On
Option Strict On

Imports System
Imports MPLicense
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class Medications
  Inherits MPBaseObject

  ''' <summary>
  ''' Key() leaves automatic generation off, so this field stays empty until AfterConstruction
  ''' assigns a new GUID; it is stored in the MedicationGUID column.
  ''' </summary>
  <Key(), Persistent("MedicationGUID")> _
  Private fMedicationGUID As System.Guid
  ''' <summary>
  ''' The alias lets criteria and views refer to MedicationGUID while the value itself lives in the
  ''' private field.
  ''' </summary>
  <PersistentAlias("fMedicationGUID")> _
  Public ReadOnly Property MedicationGUID() As System.Guid
    Get
      Return fMedicationGUID
    End Get
  End Property
  <Persistent("Medication"), Size(100)> _
  Public Property Medication As String
    Get
      Return fMedication
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("Medication", fMedication, value)
    End Set
  End Property
  Private fMedication As String
  ''' <summary>
  ''' The association name must match the one declared on ClientMedications. Delayed defers loading
  ''' the collection until it is first read.
  ''' </summary>
  <Association("Medications-ClientMedications", GetType(ClientMedications)), Delayed> _
  Public ReadOnly Property ClientMedications() As XPCollection(Of ClientMedications)
    Get
      Return GetCollection(Of ClientMedications)("ClientMedications")
    End Get
  End Property

#Region " Constructors "

  Private Sub New()
    MyBase.new()
  End Sub

  Public Sub New(ByVal session As Session)
    MyBase.new(session)
  End Sub

  ''' <summary>
  ''' XPO calls this only for newly created objects, so a loaded medication keeps its stored GUID.
  ''' </summary>
  Public Overrides Sub AfterConstruction()
    MyBase.AfterConstruction()
    fMedicationGUID = System.Guid.NewGuid()
  End Sub

#End Region

  Public Shared ReadOnly Property Fields() As FieldsClass
    Get
      If ReferenceEquals(_Fields, Nothing) Then
        _Fields = New FieldsClass()
      End If
      Return _Fields
    End Get
  End Property

  Private Shared _Fields As FieldsClass

  Public Class FieldsClass
    Inherits DevExpress.Xpo.PersistentBase.FieldsClass

    Public Const fMedicationGUIDFieldName As String = "fMedicationGUID"
    Public Const MedicationGUIDFieldName As String = "MedicationGUID"
    Public Const MedicationFieldName As String = "Medication"
    Public Const ClientMedicationsFieldName As String = "ClientMedications"

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The name passed here becomes a prefix that GetNestedName puts before each field name, so New
    ''' FieldsClass("Medications").Medication yields "Medications.Medication".
    ''' </summary>
    Public Sub New(ByVal propertyName As String)
      MyBase.New(propertyName)
    End Sub

    Public ReadOnly Property fMedicationGUID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(fMedicationGUIDFieldName))
      End Get
    End Property

    Public ReadOnly Property MedicationGUID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(MedicationGUIDFieldName))
      End Get
    End Property

    Public ReadOnly Property Medication() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(MedicationFieldName))
      End Get
    End Property

    Public ReadOnly Property ClientMedications() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(ClientMedicationsFieldName))
      End Get
    End Property

  End Class

End Class
