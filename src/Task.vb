' Defines Task, an XPO persistent object that links a Client and optionally a TaskTemplate to a
' message, dates, the creating user's ID and three flags. AfterConstruction gives new tasks their
' key, creation date and false flags. All later edits go through SetPropertyValue so the Session
' tracks them for commit. The nested FieldsClass exposes criteria operands. For the two reference
' properties it returns the related class's FieldsClass, so queries can reach members of the
' linked object.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Metadata
Imports MPLicense

''' <summary>
''' Asks XPO to create one composite index over the Client reference column and Completed, which
''' matches queries that filter a client's tasks by completion state.
''' </summary>
<Indices("Client;Completed")>
Public Class Task
    Inherits MPBaseObject

    Private fTaskGUID As System.Guid
    Private fTaskTemplate As TaskTemplate
    Private fClient As Client
    Private fUserIDs As String
    Private fDateCreated As System.DateTime
    Private fDateDue As System.DateTime
    Private fDateCompleted As System.DateTime
    Private fCreatedByUserID As System.Int32
    Private fMessage As String
    Private fCompleted As System.Boolean
    Private fFileAttachment As String
    Private fPrivateTask As System.Boolean
    Private fIsSMSReply As System.Boolean
    Private fContactGUID As System.Guid

    ''' <summary>
    ''' The Key attribute has no auto-generation; AfterConstruction supplies a new Guid for each new
    ''' task.
    ''' </summary>
    <Key()>
    Public Property TaskGUID() As System.Guid
        Get
            Return fTaskGUID
        End Get
        Set(ByVal Value As System.Guid)
            SetPropertyValue("TaskGUID", fTaskGUID, Value)
        End Set
    End Property

    ''' <summary>
    ''' Reference side of Task-TaskTemplate; TaskTemplate.Task is the collection side, and both
    ''' association names must stay identical for XPO to pair them.
    ''' </summary>
    <Association("Task-TaskTemplate")>
    Public Property TaskTemplate() As TaskTemplate
        Get
            Return fTaskTemplate
        End Get
        Set(ByVal Value As TaskTemplate)
            SetPropertyValue("TaskTemplate", fTaskTemplate, Value)
        End Set
    End Property

    ''' <summary>
    ''' The name Client-Task must match the Association on the matching collection in Client for XPO
    ''' to keep both ends in step.
    ''' </summary>
    <Association("Client-Task")>
    Public Property Client() As Client
        Get
            Return fClient
        End Get
        Set(ByVal Value As Client)
            SetPropertyValue("Client", fClient, Value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as a single string of at most 256 characters; nothing here splits or checks the IDs
    ''' inside it.
    ''' </summary>
    <Size(256)> Public Property UserIDs() As String
        Get
            Return fUserIDs
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("UserIDs", fUserIDs, Value)
        End Set
    End Property

    Public Property DateCreated() As System.DateTime
        Get
            Return fDateCreated
        End Get
        Set(ByVal Value As System.DateTime)
            SetPropertyValue("DateCreated", fDateCreated, Value)
        End Set
    End Property

    ''' <summary>
    ''' DateDue and DateCompleted are not set on construction, so a new task holds DateTime.MinValue
    ''' in both until assigned.
    ''' </summary>
    Public Property DateDue() As System.DateTime
        Get
            Return fDateDue
        End Get
        Set(ByVal Value As System.DateTime)
            SetPropertyValue("DateDue", fDateDue, Value)
        End Set
    End Property

    Public Property DateCompleted() As System.DateTime
        Get
            Return fDateCompleted
        End Get
        Set(ByVal Value As System.DateTime)
            SetPropertyValue("DateCompleted", fDateCompleted, Value)
        End Set
    End Property

    Public Property CreatedByUserID() As System.Int32
        Get
            Return fCreatedByUserID
        End Get
        Set(ByVal Value As System.Int32)
            SetPropertyValue("CreatedByUserID", fCreatedByUserID, Value)
        End Set
    End Property

    ''' <summary>
    ''' Size(-1) makes this column unlimited in length, unlike the 256-character limits on UserIDs
    ''' and FileAttachment.
    ''' </summary>
    <Size(-1)> Public Property Message() As String
        Get
            Return fMessage
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Message", fMessage, Value)
        End Set
    End Property

    ''' <summary>
    ''' Independent of DateCompleted in this class; setting one does not change the other.
    ''' </summary>
    Public Property Completed() As System.Boolean
        Get
            Return fCompleted
        End Get
        Set(ByVal Value As System.Boolean)
            SetPropertyValue("Completed", fCompleted, Value)
        End Set
    End Property

    <Size(256)> Public Property FileAttachment() As String
        Get
            Return fFileAttachment
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("FileAttachment", fFileAttachment, Value)
        End Set
    End Property

    Public Property PrivateTask() As System.Boolean
        Get
            Return fPrivateTask
        End Get
        Set(ByVal Value As System.Boolean)
            SetPropertyValue("PrivateTask", fPrivateTask, Value)
        End Set
    End Property

    Public Property IsSMSReply() As System.Boolean
        Get
            Return fIsSMSReply
        End Get
        Set(ByVal Value As System.Boolean)
            SetPropertyValue("IsSMSReply", fIsSMSReply, Value)
        End Set
    End Property

    ''' <summary>
    ''' A plain Guid, not an association, so XPO keeps no reference for it and criteria cannot
    ''' navigate through it.
    ''' </summary>
    Public Property ContactGUID() As System.Guid
        Get
            Return fContactGUID
        End Get
        Set(ByVal Value As System.Guid)
            SetPropertyValue("ContactGUID", fContactGUID, Value)
        End Set
    End Property

    ''' <summary>
    ''' Runs only for newly created objects. DateCreated takes Today, the current date with time
    ''' 00:00, so a task created at 15:40 stores that day at midnight. The three flags are set to
    ''' False explicitly, matching the Boolean default. DateDue, DateCompleted and both references
    ''' are left unset.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.TaskGUID = Guid.NewGuid()
        Me.DateCreated = Today
        Me.Completed = False
        Me.PrivateTask = False
        Me.IsSMSReply = False
    End Sub

    ''' <summary>
    ''' This is the only constructor declared, so every Task is created inside a Session.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Created on first access and reused; it has no path prefix, so its operands name Task
    ''' properties directly.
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
    ''' <summary>
    ''' Inherits MPBaseObject.FieldsClass, so any operands declared there are also available through
    ''' Task.Fields.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public Const TaskGUIDFieldName As String = "TaskGUID"
        Public ReadOnly Property TaskGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.TaskGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Returns TaskTemplate.FieldsClass built with the prefix TaskTemplate, so
        ''' Task.Fields.TaskTemplate.Name yields the operand TaskTemplate.Name, a condition on the
        ''' linked template's column.
        ''' </summary>
        Public Const TaskTemplateFieldName As String = "TaskTemplate"
        Public ReadOnly Property TaskTemplate() As TaskTemplate.FieldsClass
            Get
                Return New TaskTemplate.FieldsClass(GetNestedName(FieldsClass.TaskTemplateFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Same nesting for Client: every operand taken from the returned Client.FieldsClass is
        ''' prefixed with Client.
        ''' </summary>
        Public Const ClientFieldName As String = "Client"
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName(FieldsClass.ClientFieldName))
            End Get
        End Property

        Public Const UserIDsFieldName As String = "UserIDs"
        Public ReadOnly Property UserIDs() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.UserIDsFieldName))
            End Get
        End Property

        Public Const DateCreatedFieldName As String = "DateCreated"
        Public ReadOnly Property DateCreated() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.DateCreatedFieldName))
            End Get
        End Property

        Public Const DateDueFieldName As String = "DateDue"
        Public ReadOnly Property DateDue() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.DateDueFieldName))
            End Get
        End Property

        Public Const DateCompletedFieldName As String = "DateCompleted"
        Public ReadOnly Property DateCompleted() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.DateCompletedFieldName))
            End Get
        End Property

        Public Const CreatedByUserIDFieldName As String = "CreatedByUserID"
        Public ReadOnly Property CreatedByUserID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.CreatedByUserIDFieldName))
            End Get
        End Property

        Public Const MessageFieldName As String = "Message"
        Public ReadOnly Property Message() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.MessageFieldName))
            End Get
        End Property

        Public Const CompletedFieldName As String = "Completed"
        Public ReadOnly Property Completed() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.CompletedFieldName))
            End Get
        End Property

        Public Const FileAttachmentFieldName As String = "FileAttachment"
        Public ReadOnly Property FileAttachment() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.FileAttachmentFieldName))
            End Get
        End Property

        Public Const PrivateTaskFieldName As String = "PrivateTask"
        Public ReadOnly Property PrivateTask() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.PrivateTaskFieldName))
            End Get
        End Property

        Public Const IsSMSReplyFieldName As String = "IsSMSReply"
        Public ReadOnly Property IsSMSReply() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.IsSMSReplyFieldName))
            End Get
        End Property

        Public Const ContactGUIDFieldName As String = "ContactGUID"
        Public ReadOnly Property ContactGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.ContactGUIDFieldName))
            End Get
        End Property

    End Class

End Class
