' A saved state or region record with an integer key and a name, linked one-to-many to Postcode
' records. A new object picks its own key in AfterConstruction: it reads the highest saved
' StateID, adds one, then hands that value to AbovePendingKeys. The nested FieldsClass builds
' query operands from the property names.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Xpo

Public Class StateRegion
    Inherits MPBaseObject


    Private fStateID As Integer
    <Key(True), Persistent("StateID")> _
    Public Property StateID() As Integer
        Get
            Return fStateID
        End Get
        Set(ByVal value As Integer)
            ' Unlike StateRegion_, the value is stored directly, so no property-change
            ' notification is raised.
            fStateID = value
        End Set
    End Property

    Private fStateRegion_ As String
    <Persistent("StateRegion")> _
    Public Property StateRegion_() As String
        Get
            Return fStateRegion_
        End Get
        Set(ByVal value As String)
            ' The name given here matches the property, so XPO change tracking records the edit
            ' under StateRegion_.
            SetPropertyValue("StateRegion_", fStateRegion_, value)
        End Set
    End Property

    'Association
    <Association("StateRegion-Postcode")> _
    Public ReadOnly Property Postcode() As XPCollection(Of Postcode)
        Get
            ' The string must match this property's name, because the association collection is
            ' looked up by it.
            Return GetCollection(Of Postcode)("Postcode")
        End Get
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Private Sub New()
        ' Objects made through this constructor use the shared default session.
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' A separate session on the shared data layer reads only saved rows; unsaved
        ' records in the caller's session are counted after it.
        Using s As New Session(XpoDefault.DataLayer)
        Dim srt As New SortProperty("StateID", DevExpress.Xpo.DB.SortingDirection.Descending)
        Dim selSt As New XPCollection(Of StateRegion)(s, Nothing, srt)
        ' The descending sort with one returned row fetches only the highest saved key, so a saved
        ' maximum of 7 gives 8.
        selSt.TopReturnedObjects = 1

        If selSt.Count > 0 Then
            fStateID = CInt(selSt(0).StateID) + 1
        Else
            ' With no saved rows, numbering starts at 1.
            fStateID = 1
        End If
        End Using
        fStateID = AbovePendingKeys(Of StateRegion)(fStateID, Function(o) o.StateID)

    End Sub
    Private Shared _Fields As FieldsClass

    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' The instance is created on the first access and then reused.
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass
        Public Const StateIDFieldName As String = "StateID"
        Public Const StateRegionFieldName As String = "StateRegion_"
        Public Const PostcodeFieldName As String = "Postcode"
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property StateID() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' GetNestedName prefixes the field name with any path passed to the string
                ' constructor, so nested criteria paths resolve.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(StateIDFieldName))
            End Get
        End Property
        Public ReadOnly Property StateRegion() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(StateRegionFieldName))
            End Get
        End Property
        Public ReadOnly Property Postcode() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(PostcodeFieldName))
            End Get
        End Property

    End Class

End Class
