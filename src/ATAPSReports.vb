' Holds one row per report kind: ReportType is the key string, and ReportSQL carries up to 8000
' characters of SQL text for that kind. Both setters go through SetPropertyValue, so the session
' sees each change and a later save writes it. The shared Fields object gives typed
' OperandProperty handles for building criteria against these two properties.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo

Public Class ATAPSReports
    Inherits MPBaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Sub New()
    End Sub

    Protected Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    Private _reportSQL As String
    <DevExpress.Xpo.SizeAttribute(8000)> _
    Public Property ReportSQL() As String
        Get
            Return _reportSQL
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReportSQL", _reportSQL, value)
        End Set
    End Property

    Private _reportType As String
    ''' <summary>
    ''' KeyAttribute() without arguments does not auto-generate the key, so each new instance needs
    ''' a ReportType set before saving, and two rows with the same ReportType would collide on the
    ''' key.
    ''' </summary>
    <DevExpress.Xpo.SizeAttribute(50), KeyAttribute()> _
    Public Property ReportType() As String
        Get
            Return _reportType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReportType", _reportType, value)
        End Set
    End Property

    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' Created on the first read and then reused for every later call.
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
        Public Const ReportTypeFieldName As String = "ReportType"
        Public Const ReportSQLFieldName As String = "ReportSQL"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property ReportType() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(ReportTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property ReportSQL() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(ReportSQLFieldName))
            End Get
        End Property

    End Class


End Class
