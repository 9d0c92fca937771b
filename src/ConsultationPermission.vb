Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo

Public Class ConsultationPermission
    Inherits MPBaseObject

    Public Sub New(Byval session As session)
    MyBase.New (session)
    End Sub

    Protected Sub New
    End Sub

    Protected Sub New(Byval session As Session, Byval classInfo As DevExpress.Xpo.Metadata.XpClassInfo)
    MyBase.New(session,classinfo)
    End Sub

    Private _consultationPermissionId As Integer
    ''' <summary>
    ''' Key(True) makes XPO generate the id when the object is first saved, so callers leave it
    ''' unset; a new, unsaved object reads zero.
    ''' </summary>
    <Key(True)> _
    public Property ConsultationPermissionId() As Integer
        Get
            Return _consultationPermissionId
        End Get
        Set (ByVal value As Integer)
            SetPropertyValue("ConsultationPermissionId",_consultationPermissionId, value)
        End Set
    End Property

    Dim _consultationPermission As String
    <Size(50)> _
    public Property ConsultationPermission() As string
        Get
            Return _consultationPermission
        End Get
        Set (ByVal value As String)
            SetPropertyValue("ConsultationPermission",_consultationPermission, value)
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
        Public ReadOnly Property ConsultationPermissionId() As OperandProperty
            Get
                ' This literal must match the property name exactly, because criteria resolve by
                ' property name; renaming the property without changing this string breaks queries
                ' built from it.
                Return New OperandProperty(MyBase.GetNestedName("ConsultationPermissionId"))
            End Get
        End Property

        Public ReadOnly Property ConsultationPermission() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName("ConsultationPermission"))
            End Get
        End Property

    End Class
    #End Region

End Class
