' Defines a referral source with a Guid key and a name of up to 50 characters. The key lives in a
' private field that is itself the persistent member, stored in a column named ReferralSourceGUID,
' and is exposed only through a read-only alias property, so other code can read it but not change
' it. The key is created with Guid.NewGuid when a new object is constructed.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class ReferralSource
    Inherits MPBaseObject
    Private Sub New()
    End Sub
    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub
    Private Sub New(session As Session, classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    ''' <summary>
    ''' PersistentAlias lets criteria written against ReferralSourceGUID be evaluated using the
    ''' fReferralSourceGUID field.
    ''' </summary>
    <PersistentAlias("fReferralSourceGUID")> _
    Public ReadOnly Property ReferralSourceGUID() As Guid
    Get            
        Return fReferralSourceGUID
    End Get
    End Property
    
    ''' <summary>
    ''' Key() without auto-generation means XPO will not create this value, so it must be set in
    ''' AfterConstruction before saving.
    ''' </summary>
    <Key(), PersistentAttribute("ReferralSourceGUID")> _
    Private fReferralSourceGUID As Guid

    <Size(50)> _
    Public Property ReferralSource() As String
        Get
            Return _referralSource
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferralSource", _referralSource, value)
        End Set
    End Property
    Private _referralSource As String
    
    
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Assigns the field directly rather than through SetPropertyValue, since the property has
        ' no setter; loaded objects skip this and keep their stored key.
        fReferralSourceGUID = Guid.NewGuid()
    End Sub

    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If ReferenceEquals(_Fields,Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
    
        Public Sub New()
        End Sub
        
        Public Sub New(propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Operands exist for both the field name and the alias, so filters can target either
        ''' member.
        ''' </summary>
        Public ReadOnly Property fReferralSourceGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("fReferralSourceGUID"))
            End Get
        End Property


        Public ReadOnly Property ReferralSourceGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ReferralSourceGUID"))
            End Get
        End Property

        Public ReadOnly Property ReferralSource As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralSourceFieldName))
            End Get
        End Property

        Public Const ReferralSourceFieldName As String = "ReferralSource"
        
    End Class
    
    Private Shared _Fields As FieldsClass
    
End Class
