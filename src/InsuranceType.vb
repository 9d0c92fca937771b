' Maps a lookup table of insurance types. Each row holds an auto-incremented integer key and a
' name of up to 50 characters. The nested FieldsClass offers criteria operands for both
' properties, built from literal property names rather than shared constants.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Public Class InsuranceType : Inherits MPBaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub


    Private fInsuranceTypeID As System.Int32
    ''' <summary>
    ''' Key(True) on an Int32 makes XPO treat the key as generated by the database, so a new object
    ''' receives its value only when it is saved.
    ''' </summary>
    <Key(True)> _
    Public Property InsuranceTypeID() As System.Int32
        Get
            Return fInsuranceTypeID
        End Get
        Set(ByVal value As System.Int32)
            SetPropertyValue("InsuranceTypeID", fInsuranceTypeID, value)
        End Set
    End Property

    Private fInsuranceType_ As String
    ''' <summary>
    ''' The value is stored in a column named InsuranceType. Criteria and SetPropertyValue still use
    ''' the property name, InsuranceType_, with the underscore.
    ''' </summary>
    <Persistent("InsuranceType")> _
    <Size(50)> _
    Public Property InsuranceType_() As String
        Get
            Return fInsuranceType_
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InsuranceType_", fInsuranceType_, value)
        End Set
    End Property


    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Shared _Fields As FieldsClass
    ''' <summary>
    ''' Derives directly from XPO's PersistentBase.FieldsClass, unlike the field helpers in the
    ''' other classes here, which derive from MPBaseObject.FieldsClass. Its operands name
    ''' InsuranceType_, the property, not the column.
    ''' </summary>
    Public Class FieldsClass : Inherits DevExpress.Xpo.PersistentBase.FieldsClass


        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property InsuranceTypeID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("InsuranceTypeID"))
            End Get
        End Property
        Public ReadOnly Property InsuranceType_() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("InsuranceType_"))
            End Get
        End Property
    End Class
End Class
