' Stores maintenance item entries. Each has an integer ID generated by XPO, short and long
' descriptions, an AppComponent string, an image index and a visibility flag. Setters go through
' SetPropertyValue so XPO tracks changes, and AfterConstruction adds no defaults. FieldsClass,
' reached through the shared Fields property, gives criteria operands built from literal property
' names.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Public Class MaintenanceItems : Inherits MPBaseObject

    Private _itemVisible As Boolean
    Private _imageIndex As Integer
    Private fMaintenanceItemID As Integer
    Private fMaintenanceItemDescription As String
    Private fAppComponent As String
    Private fMaintenanceItemDescriptionLong As String
    Private Shared _Fields As FieldsClass

#Region "Persistent Properties"

    ''' <summary>
    ''' Key(True) makes XPO generate this integer key, which is why AfterConstruction assigns no ID
    ''' here, unlike Locations.
    ''' </summary>
    <Key(True)>
    Public Property MaintenanceItemID As Integer
        Get
            Return fMaintenanceItemID
        End Get
        Set(value As Integer)
            SetPropertyValue("MaintenanceItemID", fMaintenanceItemID, value)
        End Set
    End Property

    <Size(50)>
    Public Property MaintenanceItemDescription As String
        Get
            Return fMaintenanceItemDescription
        End Get
        Set(value As String)
            SetPropertyValue("MaintenanceItemDescription", fMaintenanceItemDescription, value)
        End Set
    End Property

    <Size(50)>
    Public Property AppComponent As String
        Get
            Return fAppComponent
        End Get
        Set(value As String)
            SetPropertyValue("AppComponent", fAppComponent, value)
        End Set
    End Property

    ''' <summary>
    ''' Size(200) allows the long description four times the 50 characters of the short one.
    ''' </summary>
    <Size(200)>
    Public Property MaintenanceItemDescriptionLong As String
        Get
            Return fMaintenanceItemDescriptionLong
        End Get
        Set(value As String)
            SetPropertyValue("MaintenanceItemDescriptionLong", fMaintenanceItemDescriptionLong, value)
        End Set
    End Property

    Public Property ImageIndex As Integer
        Get
            Return _imageIndex
        End Get
        Set(value As Integer)
            SetPropertyValue("ImageIndex", _imageIndex, value)
        End Set
    End Property

    Public Property ItemVisible As Boolean
        Get
            Return _itemVisible
        End Get
        Set(value As Boolean)
            ' NameOf keeps the tracked name tied to the property on a rename, whereas the other
            ' setters here pass literal strings.
            SetPropertyValue(NameOf(ItemVisible), _itemVisible, value)
        End Set
    End Property

#End Region

#Region "Collections"
#End Region

#Region "Non Persistent Properties"
#End Region

#Region "Constructor"
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
#End Region

#Region "Events"
    Public Overrides Sub AfterConstruction()
        ' Only the base setup runs, so a new item starts with ItemVisible False, ImageIndex 0 and
        ' null strings until a caller sets them.
        MyBase.AfterConstruction()
    End Sub
#End Region

#Region "Methods"
#End Region

#Region "Helpers"
#End Region

#Region "Static Functions"

    Public Overloads Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' This is built on the first read and then reused, with no parent path, so its
            ' operands are bare property names.
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' These members pass string literals straight to GetNestedName instead of named constants.
    ''' Each literal therefore has to be edited by hand whenever its property is renamed.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property MaintenanceItemID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MaintenanceItemID"))
            End Get
        End Property

        Public ReadOnly Property MaintenanceItemDescription() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MaintenanceItemDescription"))
            End Get
        End Property

        Public ReadOnly Property AppComponent() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppComponent"))
            End Get
        End Property

        Public ReadOnly Property MaintenanceItemDescriptionLong() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MaintenanceItemDescriptionLong"))
            End Get
        End Property

        Public ReadOnly Property ImageIndex() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ImageIndex"))
            End Get
        End Property

        Public ReadOnly Property ItemVisible() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemVisible"))
            End Get
        End Property
    End Class

#End Region

End Class
