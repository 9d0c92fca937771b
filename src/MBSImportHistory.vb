' Records one MBS import as an XPO object. It holds the file's date as text, when the file was
' imported and by which user number, an ItemsUpdated time with its own user number, and a short
' ImportType code. XPO produces the Guid key. Every setter goes through SetPropertyValue, so the
' session tracks changes. The shared Fields property hands out a FieldsClass whose OperandProperty
' members build criteria against these columns.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class MBSImportHistory
    Inherits MPBaseObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Protected Sub New()
        MyBase.New()
    End Sub
    Protected Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    Private _mBSGUID As Guid
    ''' <summary>
    ''' Key(True) on a Guid makes XPO supply a new Guid when the object is first saved, so code does
    ''' not assign one.
    ''' </summary>
    <Key(True)>
    Public Property MBSGUID() As Guid
        Get
            Return _mBSGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("MBSGUID", _mBSGUID, value)
        End Set
    End Property

    Private _fileDate As String
    ''' <summary>
    ''' The file date is kept as up to 20 characters of text, not as a DateTime, so sorting and
    ''' comparing follow string order rather than calendar order.
    ''' </summary>
    <Size(20)>
    Public Property FileDate() As String
        Get
            Return _fileDate
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("FileDate", _fileDate, value)
        End Set
    End Property

    Private _fileImported As DateTime
    Public Property FileImported() As DateTime
        Get
            Return _fileImported
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of DateTime)("FileImported", _fileImported, value)
        End Set
    End Property

    Private _importedByUser As Integer
    ''' <summary>
    ''' User numbers are plain integers with no reference object, so XPO keeps no link or constraint
    ''' to a user table for this column or UpdatedByUser.
    ''' </summary>
    Public Property ImportedByUser() As Integer
        Get
            Return _importedByUser
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("ImportedByUser", _importedByUser, value)
        End Set
    End Property

    Private _itemsUpdated As DateTime
    Public Property ItemsUpdated() As DateTime
        Get
            Return _itemsUpdated
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of DateTime)("ItemsUpdated", _itemsUpdated, value)
        End Set
    End Property

    Private _updatedByUser As Integer
    Public Property UpdatedByUser() As Integer
        Get
            Return _updatedByUser
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("UpdatedByUser", _updatedByUser, value)
        End Set
    End Property

    Private _importType As String
    ''' <summary>
    ''' Size(3) makes the column three characters wide, so a longer code will not fit.
    ''' </summary>
    <Size(3)>
    Public Property ImportType() As String
        Get
            Return _importType
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ImportType", _importType, value)
        End Set
    End Property

#Region "FieldsClass"
    Shared _Fields As FieldsClass
    ''' <summary>
    ''' Created on first use and reused, with no prefix on its paths.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If _Fields Is Nothing Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' Here the paths are string literals with no FieldName constants, so each literal must stay
    ''' equal to its property name or the criteria will not resolve.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        ''' <summary>
        ''' GetNestedName puts this name in front, so an instance built with "History" gives
        ''' "History.FileDate".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property MBSGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MBSGUID"))
            End Get
        End Property
        Public ReadOnly Property FileDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("FileDate"))
            End Get
        End Property
        Public ReadOnly Property FileImported() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("FileImported"))
            End Get
        End Property
        Public ReadOnly Property ImportedByUser() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ImportedByUser"))
            End Get
        End Property
        Public ReadOnly Property ItemsUpdated() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ItemsUpdated"))
            End Get
        End Property
        Public ReadOnly Property UpdatedByUser() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("UpdatedByUser"))
            End Get
        End Property
        Public ReadOnly Property ImportType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ImportType"))
            End Get
        End Property
    End Class
#End Region
End Class
