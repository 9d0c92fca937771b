' Defines a persisted name/value option record with an integer key, an indexed option name and a
' value, each string up to 50 characters. New records get their key in AfterConstruction, which
' reads the current maximum key from the DBOptions table, adds one and passes the result through
' AbovePendingKeys. The constructors that take a name and value write those fields after the base
' constructor has run.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports MPLicense.Config

Public Class DBOptions
    Inherits MPBaseObject
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
        Public Const DBOptionIDFieldName As String = "DBOptionID"
        Public Const DBOptionFieldName As String = "DBOption"
        Public Const DBOptionValueFieldName As String = "DBOptionValue"


        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property DBOptionID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.DBOptionIDFieldName))
            End Get
        End Property

        Public ReadOnly Property DBOption() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.DBOptionFieldName))
            End Get
        End Property

        Public ReadOnly Property DBOptionValue() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.DBOptionValueFieldName))
            End Get
        End Property
    End Class

    Private fDBOptionID As Integer
    Private fDBOption As String
    Private fDBOptionValue As String

    ''' <summary>
    ''' Key(True) marks the key as XPO-generated, yet AfterConstruction assigns it explicitly for
    ''' every new option.
    ''' </summary>
    <Key(True)> _
    Public Property DBOptionID() As Integer
        Get
            Return fDBOptionID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DBOptionID", fDBOptionID, value)
        End Set
    End Property

    ''' <summary>
    ''' Indexed adds a database index on the option name, which lookups by name can use.
    ''' </summary>
    <Size(50), Indexed()> _
    Public Property DBOption() As String
        Get
            Return fDBOption
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DBOption", fDBOption, value)
        End Set
    End Property

    <Size(50)> _
    Public Property DBOptionValue() As String
        Get
            Return fDBOptionValue
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DBOptionValue", fDBOptionValue, value)
        End Set
    End Property


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
    End Sub
    Public Sub New(ByVal session As Session, ByVal dbOption As String, ByVal dbOptionValue As String)
        MyBase.New(session)
        ' Writes the fields directly, bypassing SetPropertyValue, after the base constructor has
        ' already run AfterConstruction and chosen the next key.
        fDBOption = dbOption
        fDBOptionValue = dbOptionValue
    End Sub
    Public Sub New(ByVal session As Session, ByVal _dboptionid As Integer, ByVal dbOption As String, ByVal dbOptionValue As String)
        MyBase.New(session)
        ' Set through the property after the base constructor, so this explicit ID replaces the
        ' one AfterConstruction computed.
        DBOptionID = _dboptionid
        fDBOption = dbOption
        fDBOptionValue = dbOptionValue
    End Sub
    ''' <summary>
    ''' Private, so outside code must pass a session; this one binds to XPO's default session.
    ''' </summary>
    Private Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:

    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Dim MaxID As Integer
        ' Reads the largest DBOptionID already stored in the table straight from the database.
        MaxID = CInt(Session.ExecuteScalar("SELECT MAX(DBOptionID) FROM DBOptions"))
        ' With keys 1 to 7 saved, MAX returns 7 and the candidate key becomes 8.
        DBOptionID = MaxID + 1
        ' The candidate and a selector for DBOptionID go to AbovePendingKeys, and its result
        ' becomes the final key.
        DBOptionID = AbovePendingKeys(Of DBOptions)(DBOptionID, Function(o) o.DBOptionID)

    End Sub

#Region "Base"

    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Built on first access and reused by every caller afterwards.
    ''' </summary>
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
