' Stores document permission entries as a lookup, each with an XPO-generated integer id and a name
' of up to 50 characters. A single shared FieldsClass, created on the first read of Fields,
' supplies OperandProperty handles for both so queries can filter or sort on them.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo

Public Class DocumentPermission
    Inherits MPBaseObject

    Public Sub New(Byval session As session)
    MyBase.New (session)
    End Sub

    Protected Sub New
    End Sub

    Protected Sub New(Byval session As Session, Byval classInfo As DevExpress.Xpo.Metadata.XpClassInfo)
    MyBase.New(session,classinfo)
    End Sub

    Private _documentPermissionId As Integer
    ''' <summary>
    ''' Because Key(True) auto-generates the id, it is zero on a new object and gets its value only
    ''' when the object is first saved, so it cannot serve as a reference before then.
    ''' </summary>
    <Key(True)> _
    public Property DocumentPermissionId() As Integer
        Get
            Return _documentPermissionId
        End Get
        Set (ByVal value As Integer)
            SetPropertyValue("DocumentPermissionId",_documentPermissionId, value)
        End Set
    End Property

    Dim _documentPermission As String

    <Size(50)> _
    public Property DocumentPermission() As string
        Get
            Return _documentPermission
        End Get
        Set (ByVal value As String)
            SetPropertyValue("DocumentPermission",_documentPermission, value)
        End Set
    End Property


    #Region "Fields Class"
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
        Inherits MPBaseObject.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property DocumentPermissionId() As OperandProperty
            Get
                ' The name passes through the base FieldsClass GetNestedName; the string must
                ' equal the property name, or criteria built from it fail to resolve.
                Return New OperandProperty(MyBase.GetNestedName("DocumentPermissionId"))
            End Get
        End Property

        Public ReadOnly Property DocumentPermission() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName("DocumentPermission"))
            End Get
        End Property

    End Class
    #End Region

End Class
