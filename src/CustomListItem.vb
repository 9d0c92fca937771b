' Persists one named entry of a list, tied to that list only by a Guid, and offers a shared Fields
' object that builds typed criteria operands for these columns.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports Microsoft.VisualBasic

Public Class CustomListItem
    Inherits MPBaseObject

    <Key>
    Public Property CustomListItemGUID As Guid

    <Indexed(Unique:=False)>
    Public Property CustomListGUID As Guid

    <Size(255)>
    Public Property ItemName As String

#Region "Field Class"
    Public Sub New()
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        CustomListItemGUID = Guid.NewGuid
    End Sub
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' The Fields object is created on first access and reused afterward. With no prefix,
    ''' Fields.CustomListGUID yields the plain path CustomListGUID, so Fields.CustomListGUID =
    ''' someGuid filters the items of one list.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property CustomListItemGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("CustomListItemGUID"))
            End Get
        End Property
        Public ReadOnly Property CustomListGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("CustomListGUID"))
            End Get
        End Property
        Public ReadOnly Property ItemName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemName"))
            End Get
        End Property
    End Class
#End Region

End Class
