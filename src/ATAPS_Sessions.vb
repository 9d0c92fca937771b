''' <summary>
''' Persists one record per consultation that holds a copayment amount, a session modality and type
''' text, two free-text fields and eleven Boolean flags, all mapped by XPO. Each setter passes its
''' backing field to SetPropertyValue with the property's own name, so XPO sees the change and saves
''' it later. AfterConstruction runs only for objects created in code, not for ones loaded from the
''' database, and gives every flag a known starting value. The shared Fields object and the nested
''' FieldsClass supply typed operands for building query criteria over the same property names.
''' </summary>
Public Class ATAPS_Sessions
    Inherits MPBaseObject

    ''' <summary>
    ''' The session passed in owns the object: loading, change tracking and saving all go through
    ''' it, so the record must be saved through that same session.
    ''' </summary>
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' After their .NET defaults, these fields are written only through SetPropertyValue in the
    ''' setters below. AfterConstruction also goes through those setters.
    ''' </summary>
    Private _consultationGUID As System.Guid
    Private _appointmentGUID As System.Guid
    Private _copayment As Decimal
    Private _st_diagnosis As Boolean
    Private _st_psycho_ed As Boolean
    Private _st_cbt_behaviour As Boolean
    Private _st_cbt_cognitive As Boolean
    Private _st_cbt_relaxation As Boolean
    Private _st_cbt_skills As Boolean
    Private _st_interpersonal As Boolean
    Private _st_narrative As Boolean
    Private _st_cbt_other As String
    Private _st_other As String
    Private _session_modality As String
    Private _st_family_therapy As Boolean
    Private _st_play_therapy As Boolean
    Private _st_parent_behaviour As Boolean
    Private _type As String

    ''' <summary>
    ''' Key(False) makes ConsultationGUID the primary key but turns off XPO's key generation. Code
    ''' creating a record must assign it before saving, and two records with the same value cannot
    ''' both be stored.
    ''' </summary>
    <DevExpress.Xpo.Key(False)> _
    Public Property ConsultationGUID() As System.Guid
        Get
            Return _consultationGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue(Of Guid)("ConsultationGUID", _consultationGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' AppointmentGUID is a plain column, not a key or a reference. Nothing here checks that it
    ''' matches an appointment or that it is unique.
    ''' </summary>
    Public Property AppointmentGUID() As System.Guid
        Get
            Return _appointmentGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue(Of Guid)("AppointmentGUID", _appointmentGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' The Of type argument is left off here. VB infers Decimal from the field, so the call behaves
    ''' like the typed ones around it.
    ''' </summary>
    Public Property copayment() As Decimal
        Get
            Return _copayment
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("copayment", _copayment, value)
        End Set
    End Property

    ''' <summary>
    ''' The st_ flags are independent Booleans. Nothing in this class makes them exclusive, so any
    ''' combination can be saved, from none of them to all of them.
    ''' </summary>
    Public Property st_diagnosis() As Boolean
        Get
            Return _st_diagnosis
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_diagnosis", _st_diagnosis, value)
        End Set
    End Property


    Public Property st_psycho_ed() As Boolean
        Get
            Return _st_psycho_ed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_psycho_ed", _st_psycho_ed, value)
        End Set
    End Property


    Public Property st_cbt_behaviour() As Boolean
        Get
            Return _st_cbt_behaviour
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_behaviour", _st_cbt_behaviour, value)
        End Set
    End Property

    Public Property st_cbt_cognitive() As Boolean
        Get
            Return _st_cbt_cognitive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_cognitive", _st_cbt_cognitive, value)
        End Set
    End Property

    Public Property st_cbt_relaxation() As Boolean
        Get
            Return _st_cbt_relaxation
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_relaxation", _st_cbt_relaxation, value)
        End Set
    End Property

    Public Property st_cbt_skills() As Boolean
        Get
            Return _st_cbt_skills
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_skills", _st_cbt_skills, value)
        End Set
    End Property


    Public Property st_interpersonal() As Boolean
        Get
            Return _st_interpersonal
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_interpersonal", _st_interpersonal, value)
        End Set
    End Property

    Public Property st_narrative() As Boolean
        Get
            Return _st_narrative
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_narrative", _st_narrative, value)
        End Set
    End Property

    ''' <summary>
    ''' Free-text companions to the flags. With no Size attribute they take XPO's default string
    ''' length, unlike Session_modality and type, which are capped at 50.
    ''' </summary>
    Public Property st_cbt_other() As String
        Get
            Return _st_cbt_other
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("st_cbt_other", _st_cbt_other, value)
        End Set
    End Property

    Public Property st_other() As String
        Get
            Return _st_other
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("st_other", _st_other, value)
        End Set
    End Property
    ''' <summary>
    ''' Size(50) sets the column width XPO uses for the schema, so a value must fit in 50 characters
    ''' to be stored whole.
    ''' </summary>
    <DevExpress.Xpo.Size(50)>
    Public Property Session_modality() As String
        Get
            Return _session_modality
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Session_modality", _session_modality, value)
        End Set
    End Property

    Public Property st_family_therapy() As Boolean
        Get
            Return _st_family_therapy
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_family_therapy", _st_family_therapy, value)
        End Set
    End Property
    Public Property st_play_therapy() As Boolean
        Get
            Return _st_play_therapy
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_play_therapy", _st_play_therapy, value)
        End Set
    End Property
    Public Property st_parent_behaviour() As Boolean
        Get
            Return _st_parent_behaviour
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_parent_behaviour", _st_parent_behaviour, value)
        End Set
    End Property


    ''' <summary>
    ''' The name type appears both in SetPropertyValue and in Fields.type. Renaming the property
    ''' means changing the string in both places.
    ''' </summary>
    <DevExpress.Xpo.Size(50)>
    Public Property type() As String
        Get
            Return _type
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("type", _type, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored records never pass through here, so their saved flags are not overwritten. The flags
    ''' are set through their setters rather than the fields, which keeps these writes on the same
    ''' path as any other change. copayment and the text fields get no default and stay 0 or Nothing
    ''' until assigned.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        st_diagnosis = False
        st_psycho_ed = False
        st_cbt_behaviour = False
        st_cbt_cognitive = False
        st_cbt_relaxation = False
        st_cbt_skills = False
        st_interpersonal = False
        st_narrative = False
        st_family_therapy = False
        st_play_therapy = False
        st_parent_behaviour = False
    End Sub


    ''' <summary>
    ''' Shared by all instances; it is created the first time Fields is read and reused afterwards.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If _Fields Is Nothing Then
                _Fields = New FieldsClass()
            End If

            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' Builds on XPO's FieldsClass. Created with no argument, its operands name top-level
    ''' properties. Given a property path, GetNestedName prefixes that path, so the same class can
    ''' describe these fields when they are reached through a reference. Each getter returns a new
    ''' OperandProperty, usable in expressions such as Fields.copayment &gt; 0.
    ''' </summary>
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        ''' <summary>
        ''' Root instance; this is the one the shared Fields property creates.
        ''' </summary>
        Sub New()
        End Sub
        ''' <summary>
        ''' Nested instance: propertyName becomes the prefix that GetNestedName adds to each field
        ''' name.
        ''' </summary>
        Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Each string passed to GetNestedName must match a persistent property name above exactly.
        ''' Otherwise the criteria name a member XPO cannot find.
        ''' </summary>
        Public ReadOnly Property ConsultationGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ConsultationGUID"))
            End Get
        End Property
        Public ReadOnly Property AppointmentGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("AppointmentGUID"))
            End Get
        End Property
        Public ReadOnly Property copayment() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("copayment"))
            End Get
        End Property
        Public ReadOnly Property st_diagnosis() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_diagnosis"))
            End Get
        End Property
        Public ReadOnly Property st_psycho_ed() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_psycho_ed"))
            End Get
        End Property
        Public ReadOnly Property st_cbt_behaviour() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_cbt_behaviour"))
            End Get
        End Property
        Public ReadOnly Property st_cbt_cognitive() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_cbt_cognitive"))
            End Get
        End Property
        Public ReadOnly Property st_cbt_relaxation() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_cbt_relaxation"))
            End Get
        End Property
        Public ReadOnly Property st_cbt_skills() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_cbt_skills"))
            End Get
        End Property
        Public ReadOnly Property st_interpersonal() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_interpersonal"))
            End Get
        End Property
        Public ReadOnly Property st_narrative() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_narrative"))
            End Get
        End Property
        Public ReadOnly Property st_cbt_other() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_cbt_other"))
            End Get
        End Property
        Public ReadOnly Property st_other() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_other"))
            End Get
        End Property
        Public ReadOnly Property Session_modality() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Session_modality"))
            End Get
        End Property
        Public ReadOnly Property st_family_therapy() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_family_therapy"))
            End Get
        End Property
        Public ReadOnly Property st_play_therapy() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_play_therapy"))
            End Get
        End Property
        Public ReadOnly Property st_parent_behaviour() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("st_parent_behaviour"))
            End Get
        End Property
        ''' <summary>
        ''' There is one getter per persistent property, so a new property needs a matching getter
        ''' here.
        ''' </summary>
        Public ReadOnly Property type() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("type"))
            End Get
        End Property
    End Class

End Class
