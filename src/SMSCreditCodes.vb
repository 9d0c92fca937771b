' Persists credit code strings of up to 200 characters, each with an XPO-generated integer id.
' Criteria operands for both are exposed through a lazily created shared FieldsClass.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo

Public Class SMSCreditCodes
    Inherits MPBaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' This parameterless constructor is Public and binds the object to Session.DefaultSession, so
    ''' objects made this way are tracked and saved by the shared default session rather than the
    ''' caller's.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' Only calls the base, so a new object starts with an id of zero until it is saved and a
    ''' credit code of Nothing.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    Private fSMSCreditCodeID As Integer
    <Key(True)> Public Property SMSCreditCodeID() As Integer
        Get
            Return fSMSCreditCodeID
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("SMSCreditCodeID", fSMSCreditCodeID, Value)
        End Set
    End Property

    Private fCreditCode As String
    <Size(200)> Public Property CreditCode() As String
        Get
            Return fCreditCode
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("CreditCode", fCreditCode, Value)
        End Set
    End Property
#Region "Fields Class"
    ''' <summary>
    ''' Built on first access and kept for the life of the process.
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
        Inherits MPBaseObject.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property SMSCreditCodeID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName("SMSCreditCodeID"))
            End Get
        End Property
        Public ReadOnly Property CreditCode() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName("CreditCode"))
            End Get
        End Property
    End Class
#End Region
End Class
