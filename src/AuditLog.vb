''' <summary>
''' Holds one audit entry per row: a user ID, an item name, a client Guid, a one-character action
''' code, a timestamp, a field name, and that field's value before and after. It derives from
''' XPLiteObject, not from the MPBaseObject used by the other classes, so it has no
''' optimistic-locking column and deleting it removes the row outright. XPO generates the Guid key,
''' and every setter routes through SetPropertyValue. The shared Fields object turns the name
''' constants in FieldsClass into criteria operands.
''' </summary>
Public Class AuditLog
    Inherits DevExpress.Xpo.XPLiteObject

    Private fAuditID As System.Guid
    ''' <summary>
    ''' Key(True) lets XPO create the Guid when the record is saved, so callers need not assign
    ''' AuditID.
    ''' </summary>
    <DevExpress.Xpo.Key(True)>
    Public Property AuditID As System.Guid
        Get
            Return fAuditID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue(Of System.Guid)("AuditID", fAuditID, value)
        End Set
    End Property
    Private fAuditUserID As Integer
    Public Property AuditUserID As Integer
        Get
            Return fAuditUserID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("AuditUserID", fAuditUserID, value)
        End Set
    End Property
    Private fAuditItem As String
    <DevExpress.Xpo.Size(50)>
    Public Property AuditItem As String
        Get
            Return fAuditItem
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AuditItem", fAuditItem, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as a single Char rather than text, so an action code longer than one character cannot
    ''' be held here.
    ''' </summary>
    Private fAuditAction As Char
    Public Property AuditAction As Char
        Get
            Return fAuditAction
        End Get
        Set(ByVal value As Char)
            SetPropertyValue(Of Char)("AuditAction", fAuditAction, value)
        End Set
    End Property
    ''' <summary>
    ''' Nothing in this class fills this in, so the code writing the entry must set it.
    ''' </summary>
    Private fAuditDateTime As Date
    Public Property AuditDateTime As Date
        Get
            Return fAuditDateTime
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("AuditDateTime", fAuditDateTime, value)
        End Set
    End Property
    Private fAuditClientGUID As System.Guid
    Public Property AuditClientGUID As System.Guid
        Get
            Return fAuditClientGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue(Of System.Guid)("AuditClientGUID", fAuditClientGUID, value)
        End Set
    End Property
    ''' <summary>
    ''' AuditFieldName has no Size attribute and takes XPO's default string length, while AuditItem
    ''' above is capped at 50.
    ''' </summary>
    Private fAuditFieldName As String
    Public Property AuditFieldName As String
        Get
            Return fAuditFieldName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AuditFieldName", fAuditFieldName, value)
        End Set
    End Property
    ''' <summary>
    ''' Unlimited maps to an unbounded text column, so the whole value is kept however long it is,
    ''' and the same holds for AuditCurrValue below.
    ''' </summary>
    Private fAuditOrigValue As String
    <DevExpress.Xpo.Size(DevExpress.Xpo.SizeAttribute.Unlimited)>
    Public Property AuditOrigValue As String
        Get
            Return fAuditOrigValue
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AuditOrigValue", fAuditOrigValue, value)
        End Set
    End Property
    Private fAuditCurrValue As String
    <DevExpress.Xpo.Size(DevExpress.Xpo.SizeAttribute.Unlimited)>
    Public Property AuditCurrValue As String
        Get
            Return fAuditCurrValue
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AuditCurrValue", fAuditCurrValue, value)
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' The parameterless form uses Session.DefaultSession. Entries made this way are tracked and
    ''' saved by that shared session, not by a caller's unit of work.
    ''' </summary>
    Public Sub New()
        Me.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' Adds no defaults: every column starts at its .NET default until the writer fills it in.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If _Fields Is Nothing Then
                _Fields = New FieldsClass()
            End If

            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' The constants let callers build string criteria from the same names the operands use, and
    ''' each must equal its property name exactly.
    ''' </summary>
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        ''' <summary>
        ''' Renaming a property means changing its constant here, because both the operand getters
        ''' and any string criteria depend on it.
        ''' </summary>
        Public Const AuditIDFieldName As String = "AuditID"
        Public Const AuditUserIDFieldName As String = "AuditUserID"
        Public Const AuditItemFieldName As String = "AuditItem"
        Public Const AuditActionFieldName As String = "AuditAction"
        Public Const AuditDateTimeFieldName As String = "AuditDateTime"
        Public Const AuditClientGUIDFieldName As String = "AuditClientGUID"
        Public Const AuditFieldNameFieldName As String = "AuditFieldName"
        Public Const AuditOrigValueFieldName As String = "AuditOrigValue"
        Public Const AuditCurrValueFieldName As String = "AuditCurrValue"

        Sub New()
        End Sub
        Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property AuditID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(AuditLog.FieldsClass.AuditIDFieldName))
            End Get
        End Property
        Public ReadOnly Property AuditUserID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(AuditLog.FieldsClass.AuditUserIDFieldName))
            End Get
        End Property
        Public ReadOnly Property AuditItem As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(AuditLog.FieldsClass.AuditItemFieldName))
            End Get
        End Property
        Public ReadOnly Property AuditAction As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(AuditLog.FieldsClass.AuditActionFieldName))
            End Get
        End Property
        Public ReadOnly Property AuditDateTime As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(AuditLog.FieldsClass.AuditDateTimeFieldName))
            End Get
        End Property
        Public ReadOnly Property AuditClientGUID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(AuditLog.FieldsClass.AuditClientGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property AuditFieldName As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(AuditLog.FieldsClass.AuditFieldNameFieldName))
            End Get
        End Property
        Public ReadOnly Property AuditOrigValue As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(AuditLog.FieldsClass.AuditOrigValueFieldName))
            End Get
        End Property
        Public ReadOnly Property AuditCurrValue As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(AuditLog.FieldsClass.AuditCurrValueFieldName))
            End Get
        End Property

    End Class

End Class
