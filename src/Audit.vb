#Region "References"
Imports DevExpress.Xpo
Imports System.Data.SqlClient
Imports System
#End Region

''' <summary>
''' Each string defines one index, and "AuditDate;AuditedRecord" makes a single composite index that
''' serves queries filtering on both columns together.
''' </summary>
<Indices("UserID", "AuditDate", "AuditedRecord", "AuditDate;AuditedRecord", "RecordKey")> _
Public Class Audit
    Inherits XPLiteObject

    ' Fields...
    Private _auditID As Guid
    Private fUserID As Integer
    Private fDate As DateTime
    Private fAction As Action
    Private fAuditedRecord As String
    Private _recordKey As String
    Private _client As Client
    Private _recordName As String

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Key(False) tells XPO not to generate this value, so code must assign it before the object is
    ''' saved.
    ''' </summary>
    <Key(False)>
    Public Property AuditID() As Guid
        Get
            Return _auditID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("AuditID", _auditID, value)
        End Set
    End Property
    Public Property UserID() As Integer
        Get
            Return fUserID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("UserID", fUserID, value)
        End Set
    End Property
    Public Property AuditDate() As DateTime
        Get
            Return fDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("AuditDate", fDate, value)
        End Set
    End Property
    Public Property Action() As Action
        Get
            Return fAction
        End Get
        Set(ByVal value As Action)
            SetPropertyValue(Of Action)("Action", fAction, value)
        End Set
    End Property
    <Size(255)> _
    Public Property AuditedRecord() As String
        Get
            Return fAuditedRecord
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AuditedRecord", fAuditedRecord, value)
        End Set
    End Property
    <Size(32)>
    Public Property RecordKey() As String
        Get
            Return _recordKey
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("RecordKey", _recordKey, value)
        End Set
    End Property
    ''' <summary>
    ''' NoForeignKey stops XPO from creating a database constraint for this reference, so the
    ''' database does not check that the Client exists; Indexed still adds an index for lookups by
    ''' client.
    ''' </summary>
    <NoForeignKey(), Indexed()>
    Public Property Client() As Client
        Get
            Return _client
        End Get
        Set(ByVal value As Client)
            SetPropertyValue(Of Client)("Client", _client, value)
        End Set
    End Property

    Public ReadOnly Property RecordName() As String
        Get
            Return _recordName
        End Get
    End Property
    <Association("Audit-ModificationInfo")>
    Public ReadOnly Property Modifications() As XPCollection(Of ModificationInfo)
        Get
            Return GetCollection(Of ModificationInfo)("Modifications")
        End Get
    End Property

    ''' <summary>
    ''' AfterConstruction runs for objects created in code, not for objects loaded from the
    ''' database, so only new entries get a fresh Guid and stored keys are kept.
    ''' </summary>
    Public Overloads Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.AuditID = Guid.NewGuid()
    End Sub

#Region "Fields Class"
    ''' <summary>
    ''' Created on first access and then reused. It has no prefix, so Fields.UserID yields the path
    ''' UserID.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If _Fields Is Nothing Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' A property name passed to the constructor becomes a prefix through GetNestedName, so an
    ''' instance built with "Audit" turns UserID into "Audit.UserID" for criteria on objects that
    ''' reference an audit.
    ''' </summary>
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass


        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub


        Public Const AuditIDFieldName As String = "AuditID"
        Public ReadOnly Property AuditID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(AuditIDFieldName))
            End Get
        End Property
        Public Const UserIDFieldName As String = "UserID"
        Public ReadOnly Property UserID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(UserIDFieldName))
            End Get
        End Property

        Public Const AuditDateFieldName As String = "AuditDate"
        Public ReadOnly Property AuditDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(AuditDateFieldName))
            End Get
        End Property

        Public Const ActionFieldName As String = "Action"
        Public ReadOnly Property Action() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ActionFieldName))
            End Get
        End Property

        Public Const AuditedRecordFieldName As String = "AuditedRecord"
        Public ReadOnly Property AuditedRecord() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(AuditedRecordFieldName))
            End Get
        End Property

        Public Const ModificationsFieldName As String = "Modifications"
        Public ReadOnly Property Modifications() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ModificationsFieldName))
            End Get
        End Property

    End Class
#End Region

End Class
