' Defines two XPO persistent classes: HIServiceAuditLog keeps one row per operation, and
' HIServiceErrorLog keeps one row per error with its number and message. Both follow the same
' pattern. A Guid primary key is assigned in AfterConstruction when a new object is created in a
' Session. Every setter goes through SetPropertyValue so the Session tracks the change until
' commit. A nested FieldsClass builds typed criteria operands. The classes share no state at run
' time, but SentMessageID, ReceivedMessageID and BatchID have matching names and widths in both,
' so callers can match audit rows to error rows by value.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports MPLicense
Imports DevExpress.Data.Filtering

''' <summary>
''' Each setter passes its own property name to SetPropertyValue, which stores the value in the
''' backing field and raises XPO's change notification so the object is written on the next commit;
''' a mismatched name string would notify the wrong member.
''' </summary>
Public Class HIServiceAuditLog
    Inherits MPBaseObject

    ''' <summary>
    ''' Stays Guid.Empty until AfterConstruction runs, which XPO calls only for newly created
    ''' objects, not for rows it loads from the database.
    ''' </summary>
    Private fHIServiceAuditGUID As System.Guid
    Private fHealthIdentifier As String
    ''' <summary>
    ''' A plain Guid column rather than an XPO association, so XPO keeps no reference for it and
    ''' criteria cannot navigate through it to another object.
    ''' </summary>
    Private fClientGUID As System.Guid
    Private fOperator As String
    Private fHPII As String
    Private fHPIO As String
    Private fOperation As String
    Private fReceivedmessageID As String
    Private fBatchID As String
    Private fVersion As String
    Private fTimestamp As System.DateTime
    Private fSentmessageID As String

    ''' <summary>
    ''' The Key attribute has no auto-generation, so the value must come from code;
    ''' AfterConstruction supplies it before the first save.
    ''' </summary>
    <Key()>
    Public Property HIServiceAuditGUID() As System.Guid
        Get
            Return fHIServiceAuditGUID
        End Get
        Set(ByVal Value As System.Guid)
            SetPropertyValue("HIServiceAuditGUID", fHIServiceAuditGUID, Value)
        End Set
    End Property

    <Size(100)> Public Property HealthIdentifier() As String
        Get
            Return fHealthIdentifier
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("HealthIdentifier", fHealthIdentifier, Value)
        End Set
    End Property

    Public Property ClientGUID() As System.Guid
        Get
            Return fClientGUID
        End Get
        Set(ByVal Value As System.Guid)
            SetPropertyValue("ClientGUID", fClientGUID, Value)
        End Set
    End Property

    ''' <summary>
    ''' Operator is a Visual Basic keyword, so the property is named Operator_ while the Persistent
    ''' attribute keeps the column named Operator. The SetPropertyValue call and the FieldsClass
    ''' constant must both use Operator_, because XPO resolves change notifications and criteria by
    ''' property name, not column name.
    ''' </summary>
    <Size(50)>
    <Persistent("Operator")>
    Public Property Operator_() As String
        Get
            Return fOperator
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Operator_", fOperator, Value)
        End Set
    End Property

    ''' <summary>
    ''' Size(16) limits this column and HPIO to 16 characters, the narrowest string columns in the
    ''' class.
    ''' </summary>
    <Size(16)> Public Property HPII() As String
        Get
            Return fHPII
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("HPII", fHPII, Value)
        End Set
    End Property

    <Size(16)> Public Property HPIO() As String
        Get
            Return fHPIO
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("HPIO", fHPIO, Value)
        End Set
    End Property

    <Size(100)> Public Property Operation() As String
        Get
            Return fOperation
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Operation", fOperation, Value)
        End Set
    End Property

    ''' <summary>
    ''' ReceivedMessageID, SentMessageID and BatchID each allow 200 characters, the same widths as
    ''' the matching columns in HIServiceErrorLog.
    ''' </summary>
    <Size(200)> Public Property ReceivedMessageID() As String
        Get
            Return fReceivedmessageID
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ReceivedMessageID", fReceivedmessageID, Value)
        End Set
    End Property

    <Size(200)> Public Property BatchID() As String
        Get
            Return fBatchID
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("BatchID", fBatchID, Value)
        End Set
    End Property

    <Size(50)> Public Property Version() As String
        Get
            Return fVersion
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Version", fVersion, Value)
        End Set
    End Property

    ''' <summary>
    ''' Not set on construction; it stays DateTime.MinValue unless the caller assigns it before
    ''' saving.
    ''' </summary>
    Public Property Timestamp() As System.DateTime
        Get
            Return fTimestamp
        End Get
        Set(ByVal Value As System.DateTime)
            SetPropertyValue("Timestamp", fTimestamp, Value)
        End Set
    End Property

    <Size(200)> Public Property SentMessageID() As String
        Get
            Return fSentmessageID
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("SentMessageID", fSentmessageID, Value)
        End Set
    End Property


    ''' <summary>
    ''' Runs once, after the constructor, when a new object is created in a Session; XPO does not
    ''' call it when loading a stored row, so loaded rows keep their key instead of receiving a new
    ''' one. MyBase runs first so the base class finishes its own setup before the key is assigned.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.HIServiceAuditGUID = Guid.NewGuid()
    End Sub

    ''' <summary>
    ''' The parameterless constructor and the classInfo constructor are private, so code outside the
    ''' class creates rows only through New(session), which binds each object to the Session that
    ''' saves it.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Private Sub New(ByVal session As Session, ByVal classInfo As XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    ''' <summary>
    ''' Created on the first read of Fields and reused afterwards. It is built without a path
    ''' prefix, so its operands name this class's properties directly.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' GetNestedName joins the path given to the constructor with each property name. With the
    ''' parameterless constructor, Fields.HPII yields the operand HPII. An instance built with a
    ''' path p would yield p.HPII.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Each constant repeats its property name exactly; renaming a property without updating
        ''' its constant leaves criteria pointing at a member that no longer exists.
        ''' </summary>
        Public Const HIServiceAuditGUIDFieldName As String = "HIServiceAuditGUID"
        Public ReadOnly Property HIServiceAuditGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.HIServiceAuditGUIDFieldName))
            End Get
        End Property

        Public Const HealthIdentifierFieldName As String = "HealthIdentifier"
        Public ReadOnly Property HealthIdentifier() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.HealthIdentifierFieldName))
            End Get
        End Property

        Public Const ClientGUIDFieldName As String = "ClientGUID"
        Public ReadOnly Property ClientGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.ClientGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Holds Operator_, the property name, not the column name Operator, because criteria are
        ''' resolved against properties.
        ''' </summary>
        Public Const Operator_FieldName As String = "Operator_"
        Public ReadOnly Property Operator_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.Operator_FieldName))
            End Get
        End Property

        Public Const HPIIFieldName As String = "HPII"
        Public ReadOnly Property HPII() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.HPIIFieldName))
            End Get
        End Property

        Public Const HPIOFieldName As String = "HPIO"
        Public ReadOnly Property HPIO() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.HPIOFieldName))
            End Get
        End Property

        Public Const OperationFieldName As String = "Operation"
        Public ReadOnly Property Operation() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.OperationFieldName))
            End Get
        End Property

        Public Const ReceivedMessageIDFieldName As String = "ReceivedMessageID"
        Public ReadOnly Property ReceivedMessageID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.ReceivedMessageIDFieldName))
            End Get
        End Property

        Public Const BatchIDFieldName As String = "BatchID"
        Public ReadOnly Property BatchID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.BatchIDFieldName))
            End Get
        End Property

        Public Const VersionFieldName As String = "Version"
        Public ReadOnly Property Version() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.VersionFieldName))
            End Get
        End Property

        Public Const TimestampFieldName As String = "Timestamp"
        Public ReadOnly Property Timestamp() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.TimestampFieldName))
            End Get
        End Property

        Public Const SentMessageIDFieldName As String = "SentMessageID"
        Public ReadOnly Property SentMessageID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.SentMessageIDFieldName))
            End Get
        End Property


    End Class

End Class

''' <summary>
''' One row per error, built on the same pattern as HIServiceAuditLog, but its key property is
''' HIServiceGUID and it adds Number and a 200-character Message.
''' </summary>
Public Class HIServiceErrorLog
    Inherits MPBaseObject

    ''' <summary>
    ''' Empty until AfterConstruction assigns a new Guid to a newly created object.
    ''' </summary>
    Private fHIServiceGUID As System.Guid
    Private fTimestamp As System.DateTime
    Private fNumber As String
    Private fMessage As String
    Private fReceivedmessageID As String
    Private fSentmessageID As String
    Private fBatchID As String

    <Key()>
    Public Property HIServiceGUID() As System.Guid
        Get
            Return fHIServiceGUID
        End Get
        Set(ByVal Value As System.Guid)
            SetPropertyValue("HIServiceGUID", fHIServiceGUID, Value)
        End Set
    End Property

    ''' <summary>
    ''' Like the audit log's Timestamp, left at DateTime.MinValue until the caller assigns it.
    ''' </summary>
    Public Property Timestamp() As System.DateTime
        Get
            Return fTimestamp
        End Get
        Set(ByVal Value As System.DateTime)
            SetPropertyValue("Timestamp", fTimestamp, Value)
        End Set
    End Property

    ''' <summary>
    ''' Number is stored as text of up to 50 characters, so ordering and comparison in criteria are
    ''' string-based: "10" sorts before "9".
    ''' </summary>
    <Size(50)> Public Property Number() As String
        Get
            Return fNumber
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Number", fNumber, Value)
        End Set
    End Property

    <Size(200)> Public Property Message() As String
        Get
            Return fMessage
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Message", fMessage, Value)
        End Set
    End Property

    <Size(200)> Public Property ReceivedMessageID() As String
        Get
            Return fReceivedmessageID
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ReceivedMessageID", fReceivedmessageID, Value)
        End Set
    End Property


    <Size(200)> Public Property SentMessageID() As String
        Get
            Return fSentmessageID
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("SentMessageID", fSentmessageID, Value)
        End Set
    End Property

    <Size(200)> Public Property BatchID() As String
        Get
            Return fBatchID
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("BatchID", fBatchID, Value)
        End Set
    End Property

    ''' <summary>
    ''' Assigns only the key; every other column starts at its type default until the caller fills
    ''' it.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.HIServiceGUID = Guid.NewGuid()
    End Sub

    Private Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Private Sub New(ByVal session As Session, ByVal classInfo As XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    ''' <summary>
    ''' Same lazily created, prefix-free instance as HIServiceAuditLog.Fields.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Criteria on this class must use HIServiceGUID; the audit log's key name
        ''' HIServiceAuditGUID does not exist here.
        ''' </summary>
        Public Const HIServiceGUIDFieldName As String = "HIServiceGUID"
        Public ReadOnly Property HIServiceGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.HIServiceGUIDFieldName))
            End Get
        End Property

        Public Const TimestampFieldName As String = "Timestamp"
        Public ReadOnly Property Timestamp() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.TimestampFieldName))
            End Get
        End Property

        Public Const NumberFieldName As String = "Number"
        Public ReadOnly Property Number() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.NumberFieldName))
            End Get
        End Property

        Public Const MessageFieldName As String = "Message"
        Public ReadOnly Property Message() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.MessageFieldName))
            End Get
        End Property

        Public Const ReceivedMessageIDFieldName As String = "ReceivedMessageID"
        Public ReadOnly Property ReceivedMessageID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.ReceivedMessageIDFieldName))
            End Get
        End Property

        Public Const SentMessageIDFieldName As String = "SentMessageID"
        Public ReadOnly Property SentMessageID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.SentMessageIDFieldName))
            End Get
        End Property

        Public Const BatchIDFieldName As String = "BatchID"
        Public ReadOnly Property BatchID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.BatchIDFieldName))
            End Get
        End Property


    End Class

End Class
