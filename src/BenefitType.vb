' Stores a benefit type as a single text value under a Guid key. The key is filled in as soon as
' the object is created rather than left until save time. The property is named BenefitType_ but
' maps to a column named BenefitType, and Fields exposes operands under the property name.
Imports DevExpress.Xpo

Public Class BenefitType
    Inherits MPBaseObject

    Private fBenefitType_ As String
    ''' <summary>
    ''' No Size attribute, so XPO's default string length applies. Criteria must use BenefitType_,
    ''' not the column name.
    ''' </summary>
    <DevExpress.Xpo.Persistent("BenefitType")>
    Public Property BenefitType_ As String
        Get
            Return fBenefitType_
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("BenefitType_", fBenefitType_, value)
        End Set
    End Property

    Private fBenefitTypeGUID As Guid
    <DevExpress.Xpo.Key(True)>
    Public Property BenefitTypeGUID As Guid
        Get
            Return fBenefitTypeGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("BenefitTypeGUID", fBenefitTypeGUID, value)
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Private, so outside code cannot use it: a new BenefitType can only be made with an explicit
    ''' session.
    ''' </summary>
    Private Sub New()
        Me.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' Assigned here even though Key(True) would also generate one on save, so the Guid is
        ' usable before the first save.
        Me.BenefitTypeGUID = Guid.NewGuid
    End Sub

    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If _Fields Is Nothing Then
                _Fields = New FieldsClass()
            End If

            Return _Fields
        End Get
    End Property
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Const BenefitType_FieldName As String = "BenefitType_"
        Public Const BenefitTypeGUIDFieldName As String = "BenefitTypeGUID"

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property BenefitType_ As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(BenefitType.FieldsClass.BenefitType_FieldName))
            End Get
        End Property

        Public ReadOnly Property BenefitTypeGUID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(BenefitType.FieldsClass.BenefitTypeGUIDFieldName))
            End Get
        End Property

    End Class

End Class
