Imports DevExpress.Xpo

Public Class Ethnicity
    Inherits MPBaseObject

    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        ''' <summary>
        ''' The constant names the property "Ethnicity_". The database column itself is named
        ''' Ethnicity, per the Persistent attribute below.
        ''' </summary>
        Public Const Ethnicity_FieldName As String = "Ethnicity_"
        Public Const fEthnicityGUIDFieldName As String = "fEthnicityGUID"
        Public Const EthnicityGUIDFieldName As String = "EthnicityGUID"


        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property Ethnicity_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.Ethnicity_FieldName))
            End Get
        End Property

        Public ReadOnly Property fEthnicityGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.fEthnicityGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property EthnicityGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.EthnicityGUIDFieldName))
            End Get
        End Property

    End Class

    Private fEthnicity_ As String
    ''' <summary>
    ''' The private field is stored in the EthnicityGUID column and is the key. Nothing
    ''' generates it, so AfterConstruction assigns it.
    ''' </summary>
    <Persistent("EthnicityGUID")> _
    <Key()> _
    Private fEthnicityGUID As Guid


    ''' <summary>
    ''' The property is mapped to the Ethnicity column, so criteria use "Ethnicity_" while SQL
    ''' sees "Ethnicity".
    ''' </summary>
    <Persistent("Ethnicity"), Size(50)> _
    Public Property Ethnicity_() As String
        Get
            Return fEthnicity_
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Ethnicity_", fEthnicity_, value)
        End Set
    End Property
    ''' <summary>
    ''' The alias lets the read-only EthnicityGUID be used in criteria and sorting, evaluated
    ''' against the private key field.
    ''' </summary>
    <PersistentAlias("fEthnicityGUID")> _
    Public ReadOnly Property EthnicityGUID() As Guid
        Get
            Return fEthnicityGUID
        End Get
    End Property


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
    End Sub

    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:

    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Runs only for new objects, so loaded rows keep their stored GUID. Without it, new
        ' rows would all share Guid.Empty as their key.
        fEthnicityGUID = Guid.NewGuid()
    End Sub
#Region "Base"

    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

#End Region

End Class
