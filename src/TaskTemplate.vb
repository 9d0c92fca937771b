' Defines TaskTemplate, an XPO persistent object holding a name, description, colour, file name,
' default delay and default message. It also exposes the collection of Task objects that reference
' it. AfterConstruction assigns the key for new objects. The Task collection is the many side of
' the Task-TaskTemplate association, whose reference side is Task.TaskTemplate. The nested
' FieldsClass supplies criteria operands, including one for that collection.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Metadata
Imports MPLicense

Public Class TaskTemplate
    Inherits MPBaseObject

    Private fTaskTemplateGUID As System.Guid
    Private fColour As System.Int32
    Private fName As String
    Private fDescription As String
    Private fFileName As String
    Private fDefaultDelay As System.Int32
    Private fDefaultMessage As String

    <Key()>
    Public Property TaskTemplateGUID() As System.Guid
        Get
            Return fTaskTemplateGUID
        End Get
        Set(ByVal Value As System.Guid)
            SetPropertyValue("TaskTemplateGUID", fTaskTemplateGUID, Value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as a plain Int32; no conversion to or from a colour type happens in this class.
    ''' </summary>
    Public Property Colour() As System.Int32
        Get
            Return fColour
        End Get
        Set(ByVal Value As System.Int32)
            SetPropertyValue("Colour", fColour, Value)
        End Set
    End Property

    <Size(256)> Public Property Name() As String
        Get
            Return fName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Name", fName, Value)
        End Set
    End Property

    <Size(1024)> Public Property Description() As String
        Get
            Return fDescription
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Description", fDescription, Value)
        End Set
    End Property

    <Size(256)> Public Property FileName() As String
        Get
            Return fFileName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("FileName", fFileName, Value)
        End Set
    End Property

    ''' <summary>
    ''' An Int32 with no unit or range check here, so any value, including a negative one, is stored
    ''' as given.
    ''' </summary>
    Public Property DefaultDelay() As System.Int32
        Get
            Return fDefaultDelay
        End Get
        Set(ByVal Value As System.Int32)
            SetPropertyValue("DefaultDelay", fDefaultDelay, Value)
        End Set
    End Property

    ''' <summary>
    ''' Size(-1) makes this column unlimited in length, matching Task.Message.
    ''' </summary>
    <Size(-1)> Public Property DefaultMessage() As String
        Get
            Return fDefaultMessage
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("DefaultMessage", fDefaultMessage, Value)
        End Set
    End Property

    ''' <summary>
    ''' Collection side of Task-TaskTemplate: GetCollection returns the Task objects whose
    ''' TaskTemplate points to this template, and the string Task must equal this property's name.
    ''' NoForeignKey tells XPO not to create a database foreign-key constraint for the association.
    ''' </summary>
    <Association("Task-TaskTemplate", GetType(Task)), NoForeignKey> Public ReadOnly Property Task() As XPCollection(Of Task)
        Get
            Return GetCollection(Of Task)("Task")
        End Get
    End Property

    ''' <summary>
    ''' Both constructors are public, so callers may also build a template from explicit class
    ''' metadata.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Sub New(ByVal session As Session, ByVal classInfo As XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    ''' <summary>
    ''' Assigns a new key only for newly created templates; loaded templates keep their stored key.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        TaskTemplateGUID = Guid.NewGuid
    End Sub

    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Operand names here are string literals rather than constants, so renaming a property means
    ''' editing its matching string as well.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property TaskTemplateGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("TaskTemplateGUID"))
            End Get
        End Property

        Public ReadOnly Property Colour() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Colour"))
            End Get
        End Property

        Public ReadOnly Property Name() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Name"))
            End Get
        End Property

        Public ReadOnly Property Description() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Description"))
            End Get
        End Property

        Public ReadOnly Property FileName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("FileName"))
            End Get
        End Property

        Public ReadOnly Property DefaultDelay() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DefaultDelay"))
            End Get
        End Property

        Public ReadOnly Property DefaultMessage() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DefaultMessage"))
            End Get
        End Property

        ''' <summary>
        ''' Names the Task collection, so criteria can aggregate over a template's tasks, for
        ''' example Task[Completed = False].Count().
        ''' </summary>
        Public ReadOnly Property Task() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Task"))
            End Get
        End Property

    End Class

End Class
