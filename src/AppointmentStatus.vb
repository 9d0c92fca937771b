Imports DevExpress.Xpo

Public Class AppointmentStatus
    Inherits MPBaseObject

    ''' <summary>
    ''' Friend, so only code in the same assembly can construct a status directly.
    ''' </summary>
    Friend Sub New(session As Session)
        MyBase.New(session)
    End Sub

    Private _id As Integer
    ''' <summary>
    ''' Key(True) lets XPO generate the Id when a new status is first saved, so new statuses need no
    ''' Id assigned.
    ''' </summary>
    <Key(True)>
    Public Property Id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("Id", _id, value)
        End Set
    End Property

    Private _displayName As String
    ''' <summary>
    ''' Size(50) makes the stored column 50 characters wide, which bounds DisplayName and Color
    ''' alike.
    ''' </summary>
    <Size(50)>
    Public Property DisplayName() As String
        Get
            Return _displayName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DisplayName", _displayName, value)
        End Set
    End Property

    Private _color As String
    <Size(50)>
    Public Property Color() As String
        Get
            Return _color
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Color", _color, value)
        End Set
    End Property

    Private _inactive As Boolean
    Public Property Inactive() As Boolean
        Get
            Return _inactive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inactive", _inactive, value)
        End Set
    End Property

    Private _system As Boolean
    Public Property System() As Boolean
        Get
            Return _system
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("System", _system, value)
        End Set
    End Property

    ''' <summary>
    ''' Runs only for statuses created in code, not on load, so stored Inactive and System values
    ''' are left alone.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.Inactive = False
        Me.System = False
    End Sub

#Region "Static Fields class for generation of field names to be used by XPO queries"
    ''' <summary>
    ''' Lazily creates one FieldsClass on first read and hands back that same instance afterwards.
    ''' </summary>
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

        Public Const DisplayNameFieldName As String = "DisplayName"
        Public Const ColorFieldName As String = "Color"

        Sub New()
        End Sub

        Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Id, Inactive and System use literal names instead of constants, so renaming those
        ''' properties means editing these strings too.
        ''' </summary>
        Public ReadOnly Property Id() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(MyBase.GetNestedName("Id"))
            End Get
        End Property

        Public ReadOnly Property DisplayName() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(MyBase.GetNestedName(DisplayNameFieldName))
            End Get
        End Property

        Public ReadOnly Property Color() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(MyBase.GetNestedName(ColorFieldName))
            End Get
        End Property

        Public ReadOnly Property Inactive() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(MyBase.GetNestedName("Inactive"))
            End Get
        End Property

        Public ReadOnly Property System() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(MyBase.GetNestedName("System"))
            End Get
        End Property
    End Class
    Private Shared _Fields As FieldsClass
#End Region
End Class
