Imports DevExpress.Xpo

''' <summary>
''' One changed property of an audited save or delete, with its old and new value as text.
''' </summary>
Public Class ModificationInfo
    Inherits XPLiteObject

    Private _modificationInfoID As Guid
    Private _audit As Audit
    Private _propertyName As String
    Private _oldValue As String
    Private _newValue As String

    ''' <summary>
    ''' As an XPLiteObject it has no optimistic-locking or deferred-deletion column, so a delete
    ''' removes the row and a save does not check for a concurrent change.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' The key is not generated by the database; AfterConstruction gives each new row a fresh Guid.
    ''' </summary>
    <Key(False)>
    Public Property ModificationInfoID() As Guid
        Get
            Return _modificationInfoID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("ModificationInfoID", _modificationInfoID, value)
        End Set
    End Property

    ''' <summary>
    ''' Ties this change to its Audit; the Audit side must declare an association of the same name,
    ''' or its collection of changes will not include this row.
    ''' </summary>
    <Association("Audit-ModificationInfo")>
    Public Property Audit() As Audit
        Get
            Return _audit
        End Get
        Set(ByVal value As Audit)
            SetPropertyValue(Of Audit)("Audit", _audit, value)
        End Set
    End Property

    <Size(255)>
    Public Property PropertyName() As String
        Get
            Return _propertyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("PropertyName", _propertyName, value)
        End Set
    End Property

    ''' <summary>
    ''' Unlimited size gives a text column with no length cap, so long old or new values are stored
    ''' whole rather than cut to a fixed width.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)>
    Public Property OldValue() As String
        Get
            Return _oldValue
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("OldValue", _oldValue, value)
        End Set
    End Property

    <Size(SizeAttribute.Unlimited)>
    Public Property NewValue() As String
        Get
            Return _newValue
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NewValue", _newValue, value)
        End Set
    End Property

    ''' <summary>
    ''' Runs only for newly created objects, not loaded ones; the key goes through the property
    ''' setter and so through SetPropertyValue.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.ModificationInfoID = Guid.NewGuid()
    End Sub

End Class
