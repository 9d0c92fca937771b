Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering

''' <summary>
''' The index on AppointmentGUID serves lookups of a consultation by its appointment. It is not
''' declared unique, so nothing in this class stops two consultations from pointing at the same
''' appointment.
''' </summary>
<Indices("AppointmentGUID")> _
Public Class Consultation
    Inherits MPBaseObject

    ''' <summary>
    ''' Cache for the shared Fields instance. It stays empty until Fields is first read.
    ''' </summary>
    Private Shared _Fields As FieldsClass

    ''' <summary>
    ''' Binds the new object to XPO's default session. Objects that must be saved or queried
    ''' together should come from the same session, so prefer the session-taking constructor when a
    ''' unit of work is in use.
    ''' </summary>
    Public Sub New()
        ' The default session is chosen here at construction time, not when the object is saved.
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' Use this constructor to create or load the object inside a specific Session or UnitOfWork.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        ' The given session owns this object from here on, so its changes are written when that
        ' session or unit of work commits, together with the other objects loaded or created in
        ' it.
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' XPO calls AfterConstruction only for newly created objects, not for objects loaded from the
    ''' database, so loaded records keep their stored key.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        ' The base class finishes its own set-up before this class assigns its key.
        MyBase.AfterConstruction()
        ' The key is declared without auto-generation, so it has to be set here. Without this line
        ' every new consultation would carry the same default Guid, and the second insert would
        ' collide on the key.
        fConsultationGUID = Guid.NewGuid()
    End Sub

    ''' <summary>
    ''' Returns True when none of CText1 to CText65 holds any text. Flags and numeric values are not
    ''' looked at, so a record with only ticked flags or entered numbers still counts as empty.
    ''' </summary>
    Public Function TextFieldsAreEmpty() As Boolean
        ' The upper bound must equal the number of CText properties. Adding CText66 without
        ' raising it leaves the new field out of the check.
        For i As Integer = 1 To 65
            ' The member names are built at runtime, so the compiler does not catch a renamed
            ' CText property. For i = 7 the name is "CText7".
            Dim fn As String = String.Format("CText{0}", i)
            ' Null and "" both count as empty, but whitespace-only text counts as content. The
            ' loop stops at the first non-empty field, so the remaining delayed fields are not
            ' read. Reading a delayed field may fetch its value from the database.
            If Not String.IsNullOrEmpty(CStr(GetMemberValue(fn))) Then Return False
        Next
        ' Reached only after all 65 text fields were found empty.
        Return True
    End Function

    ''' <summary>
    ''' The primary key column is named ConsultationGUID. The field has no setter, so it gets a
    ''' value only in AfterConstruction or when XPO loads the record.
    ''' </summary>
    <Key(), _
     Persistent("ConsultationGUID")> _
    Private fConsultationGUID As Guid
    ''' <summary>
    ''' The alias lets criteria and sorting on ConsultationGUID resolve to the private key field.
    ''' The property itself stays read-only.
    ''' </summary>
    <PersistentAlias("fConsultationGUID")> _
    Public ReadOnly Property ConsultationGUID() As Guid
        Get
            ' The returned value is the persisted key. Code outside this class cannot change it.
            Return fConsultationGUID
        End Get
    End Property

    ''' <summary>
    ''' This holds the appointment's Guid only, not a reference to an appointment object. This class
    ''' does not check that an appointment with this Guid exists.
    ''' </summary>
    Private fAppointmentGUID As Guid
    ''' <summary>
    ''' Links the consultation to its appointment. This is the column covered by the class-level
    ''' index.
    ''' </summary>
    Public Property AppointmentGUID() As Guid
        Get
            ' A new consultation returns Guid.Empty here until a value is assigned, because
            ' AfterConstruction sets only the key. A loaded consultation returns the appointment
            ' Guid it was stored with.
            Return fAppointmentGUID
        End Get
        Set(ByVal value As Guid)
            ' SetPropertyValue raises the change notification and marks the object modified.
            ' Writing the field directly would change the value without XPO saving it.
            SetPropertyValue("AppointmentGUID", fAppointmentGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Delayed fields are loaded on first access rather than with the rest of the object, which
    ''' keeps loading a consultation cheap when its long texts are not needed. Unlimited size maps
    ''' the column to the database's large-text type, so no length limit applies here.
    ''' </summary>
    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText1]() As String
        Get
            ' The string must match the property name exactly. XPO stores the delayed value under
            ' this name, and TextFieldsAreEmpty reads it through the same name.
            Return GetDelayedPropertyValue(Of String)("CText1")
        End Get
        Set(ByVal value As String)
            ' Uses the same name as the getter. A mismatch would read and write different members.
            SetDelayedPropertyValue("CText1", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText2]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 2, and only when CText1 came back null
            ' or empty.
            Return GetDelayedPropertyValue(Of String)("CText2")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 2nd read, so CText3 to CText65 are not read.
            SetDelayedPropertyValue("CText2", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText3]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 3, and only when CText1 and CText2 were
            ' both null or empty.
            Return GetDelayedPropertyValue(Of String)("CText3")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 3rd read, so CText4 to CText65 are not read.
            SetDelayedPropertyValue("CText3", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText4]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 4, and only when CText1 to CText3 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText4")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 4th read, so CText5 to CText65 are not read.
            SetDelayedPropertyValue("CText4", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText5]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 5, and only when CText1 to CText4 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText5")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 5th read, so CText6 to CText65 are not read.
            SetDelayedPropertyValue("CText5", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText6]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 6, and only when CText1 to CText5 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText6")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 6th read, so CText7 to CText65 are not read.
            SetDelayedPropertyValue("CText6", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText7]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 7, and only when CText1 to CText6 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText7")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 7th read, so CText8 to CText65 are not read.
            SetDelayedPropertyValue("CText7", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText8]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 8, and only when CText1 to CText7 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText8")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 8th read, so CText9 to CText65 are not read.
            SetDelayedPropertyValue("CText8", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText9]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 9, and only when CText1 to CText8 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText9")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 9th read, so CText10 to CText65 are not read.
            SetDelayedPropertyValue("CText9", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText10]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 10, and only when CText1 to CText9 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText10")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 10th read, so CText11 to CText65 are not read.
            SetDelayedPropertyValue("CText10", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText11]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 11, and only when CText1 to CText10 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText11")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 11th read, so CText12 to CText65 are not read.
            SetDelayedPropertyValue("CText11", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText12]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 12, and only when CText1 to CText11 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText12")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 12th read, so CText13 to CText65 are not read.
            SetDelayedPropertyValue("CText12", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText13]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 13, and only when CText1 to CText12 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText13")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 13th read, so CText14 to CText65 are not read.
            SetDelayedPropertyValue("CText13", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText14]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 14, and only when CText1 to CText13 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText14")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 14th read, so CText15 to CText65 are not read.
            SetDelayedPropertyValue("CText14", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText15]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 15, and only when CText1 to CText14 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText15")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 15th read, so CText16 to CText65 are not read.
            SetDelayedPropertyValue("CText15", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText16]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 16, and only when CText1 to CText15 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText16")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 16th read, so CText17 to CText65 are not read.
            SetDelayedPropertyValue("CText16", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText17]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 17, and only when CText1 to CText16 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText17")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 17th read, so CText18 to CText65 are not read.
            SetDelayedPropertyValue("CText17", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText18]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 18, and only when CText1 to CText17 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText18")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 18th read, so CText19 to CText65 are not read.
            SetDelayedPropertyValue("CText18", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText19]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 19, and only when CText1 to CText18 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText19")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 19th read, so CText20 to CText65 are not read.
            SetDelayedPropertyValue("CText19", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText20]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 20, and only when CText1 to CText19 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText20")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 20th read, so CText21 to CText65 are not read.
            SetDelayedPropertyValue("CText20", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText21]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 21, and only when CText1 to CText20 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText21")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 21st read, so CText22 to CText65 are not read.
            SetDelayedPropertyValue("CText21", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText22]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 22, and only when CText1 to CText21 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText22")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 22nd read, so CText23 to CText65 are not read.
            SetDelayedPropertyValue("CText22", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText23]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 23, and only when CText1 to CText22 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText23")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 23rd read, so CText24 to CText65 are not read.
            SetDelayedPropertyValue("CText23", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText24]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 24, and only when CText1 to CText23 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText24")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 24th read, so CText25 to CText65 are not read.
            SetDelayedPropertyValue("CText24", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText25]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 25, and only when CText1 to CText24 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText25")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 25th read, so CText26 to CText65 are not read.
            SetDelayedPropertyValue("CText25", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText26]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 26, and only when CText1 to CText25 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText26")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 26th read, so CText27 to CText65 are not read.
            SetDelayedPropertyValue("CText26", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText27]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 27, and only when CText1 to CText26 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText27")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 27th read, so CText28 to CText65 are not read.
            SetDelayedPropertyValue("CText27", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText28]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 28, and only when CText1 to CText27 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText28")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 28th read, so CText29 to CText65 are not read.
            SetDelayedPropertyValue("CText28", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText29]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 29, and only when CText1 to CText28 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText29")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 29th read, so CText30 to CText65 are not read.
            SetDelayedPropertyValue("CText29", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText30]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 30, and only when CText1 to CText29 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText30")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 30th read, so CText31 to CText65 are not read.
            SetDelayedPropertyValue("CText30", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText31]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 31, and only when CText1 to CText30 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText31")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 31st read, so CText32 to CText65 are not read.
            SetDelayedPropertyValue("CText31", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText32]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 32, and only when CText1 to CText31 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText32")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 32nd read, so CText33 to CText65 are not read.
            SetDelayedPropertyValue("CText32", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText33]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 33, and only when CText1 to CText32 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText33")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 33rd read, so CText34 to CText65 are not read.
            SetDelayedPropertyValue("CText33", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText34]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 34, and only when CText1 to CText33 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText34")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 34th read, so CText35 to CText65 are not read.
            SetDelayedPropertyValue("CText34", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText35]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 35, and only when CText1 to CText34 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText35")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 35th read, so CText36 to CText65 are not read.
            SetDelayedPropertyValue("CText35", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText36]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 36, and only when CText1 to CText35 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText36")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 36th read, so CText37 to CText65 are not read.
            SetDelayedPropertyValue("CText36", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText37]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 37, and only when CText1 to CText36 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText37")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 37th read, so CText38 to CText65 are not read.
            SetDelayedPropertyValue("CText37", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText38]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 38, and only when CText1 to CText37 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText38")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 38th read, so CText39 to CText65 are not read.
            SetDelayedPropertyValue("CText38", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText39]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 39, and only when CText1 to CText38 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText39")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 39th read, so CText40 to CText65 are not read.
            SetDelayedPropertyValue("CText39", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText40]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 40, and only when CText1 to CText39 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText40")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 40th read, so CText41 to CText65 are not read.
            SetDelayedPropertyValue("CText40", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText41]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 41, and only when CText1 to CText40 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText41")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 41st read, so CText42 to CText65 are not read.
            SetDelayedPropertyValue("CText41", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText42]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 42, and only when CText1 to CText41 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText42")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 42nd read, so CText43 to CText65 are not read.
            SetDelayedPropertyValue("CText42", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText43]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 43, and only when CText1 to CText42 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText43")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 43rd read, so CText44 to CText65 are not read.
            SetDelayedPropertyValue("CText43", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText44]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 44, and only when CText1 to CText43 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText44")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 44th read, so CText45 to CText65 are not read.
            SetDelayedPropertyValue("CText44", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText45]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 45, and only when CText1 to CText44 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText45")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 45th read, so CText46 to CText65 are not read.
            SetDelayedPropertyValue("CText45", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText46]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 46, and only when CText1 to CText45 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText46")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 46th read, so CText47 to CText65 are not read.
            SetDelayedPropertyValue("CText46", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText47]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 47, and only when CText1 to CText46 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText47")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 47th read, so CText48 to CText65 are not read.
            SetDelayedPropertyValue("CText47", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText48]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 48, and only when CText1 to CText47 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText48")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 48th read, so CText49 to CText65 are not read.
            SetDelayedPropertyValue("CText48", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText49]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 49, and only when CText1 to CText48 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText49")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 49th read, so CText50 to CText65 are not read.
            SetDelayedPropertyValue("CText49", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText50]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 50, and only when CText1 to CText49 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText50")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 50th read, so CText51 to CText65 are not read.
            SetDelayedPropertyValue("CText50", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText51]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 51, and only when CText1 to CText50 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText51")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 51st read, so CText52 to CText65 are not read.
            SetDelayedPropertyValue("CText51", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText52]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 52, and only when CText1 to CText51 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText52")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 52nd read, so CText53 to CText65 are not read.
            SetDelayedPropertyValue("CText52", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText53]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 53, and only when CText1 to CText52 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText53")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 53rd read, so CText54 to CText65 are not read.
            SetDelayedPropertyValue("CText53", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText54]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 54, and only when CText1 to CText53 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText54")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 54th read, so CText55 to CText65 are not read.
            SetDelayedPropertyValue("CText54", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText55]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 55, and only when CText1 to CText54 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText55")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 55th read, so CText56 to CText65 are not read.
            SetDelayedPropertyValue("CText55", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText56]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 56, and only when CText1 to CText55 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText56")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 56th read, so CText57 to CText65 are not read.
            SetDelayedPropertyValue("CText56", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText57]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 57, and only when CText1 to CText56 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText57")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 57th read, so CText58 to CText65 are not read.
            SetDelayedPropertyValue("CText57", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText58]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 58, and only when CText1 to CText57 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText58")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 58th read, so CText59 to CText65 are not read.
            SetDelayedPropertyValue("CText58", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText59]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 59, and only when CText1 to CText58 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText59")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 59th read, so CText60 to CText65 are not read.
            SetDelayedPropertyValue("CText59", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText60]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 60, and only when CText1 to CText59 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText60")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 60th read, so CText61 to CText65 are not read.
            SetDelayedPropertyValue("CText60", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText61]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 61, and only when CText1 to CText60 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText61")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 61st read, so CText62 to CText65 are not read.
            SetDelayedPropertyValue("CText61", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText62]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 62, and only when CText1 to CText61 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText62")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 62nd read, so CText63 to CText65 are not read.
            SetDelayedPropertyValue("CText62", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText63]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 63, and only when CText1 to CText62 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText63")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 63rd read, so CText64 and CText65 are not read.
            SetDelayedPropertyValue("CText63", value)
        End Set
    End Property

    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText64]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 64, and only when CText1 to CText63 were
            ' all null or empty.
            Return GetDelayedPropertyValue(Of String)("CText64")
        End Get
        Set(ByVal value As String)
            ' With non-empty text stored here, TextFieldsAreEmpty returns False at or before its
            ' 64th read, so CText65 is not read.
            SetDelayedPropertyValue("CText64", value)
        End Set
    End Property

    ''' <summary>
    ''' This is the last text field. TextFieldsAreEmpty counts up to 65, and the Fields class below
    ''' lists CText1 to CText65, so a new text field needs all three places updated.
    ''' </summary>
    <DelayedAttribute(True)> _
    <DevExpress.Xpo.Size(SizeAttribute.Unlimited)> _
    Public Property [CText65]() As String
        Get
            ' TextFieldsAreEmpty reaches this read at i = 65 only when all 64 earlier texts were
            ' null or empty, and then this value alone decides the result: null or "" gives True,
            ' anything else gives False.
            Return GetDelayedPropertyValue(Of String)("CText65")
        End Get
        Set(ByVal value As String)
            ' Text set here changes the result of TextFieldsAreEmpty only for a consultation whose
            ' other 64 texts are all null or empty; otherwise the loop returns before it reaches
            ' this field.
            SetDelayedPropertyValue("CText65", value)
        End Set
    End Property

    ''' <summary>
    ''' The flags are plain Boolean, not nullable. An unset flag and one set to False look the same
    ''' in memory and in the database.
    ''' </summary>
    Private fCBool1 As Boolean
    ''' <summary>
    ''' First of 140 flags, CBool1 to CBool140, which run without gaps and each pair one Boolean
    ''' field with one property of this same shape.
    ''' </summary>
    Public Property [CBool1]() As Boolean
        Get
            ' A new consultation reads False here until CBool1 is assigned, because
            ' AfterConstruction sets only the key.
            Return fCBool1
        End Get
        Set(ByVal value As Boolean)
            ' The name passed to SetPropertyValue must match the property name so that change
            ' notification and persistence refer to the same member. The same holds for every flag
            ' and number below.
            SetPropertyValue("CBool1", fCBool1, value)
        End Set
    End Property

    Private fCBool2 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool2, built from CBool2FieldName, so both must
    ''' keep the text "CBool2".
    ''' </summary>
    Public Property [CBool2]() As Boolean
        Get
            Return fCBool2
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool2", fCBool2, value)
        End Set
    End Property

    Private fCBool3 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool3 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool3]() As Boolean
        Get
            Return fCBool3
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool3", fCBool3, value)
        End Set
    End Property

    Private fCBool4 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool4, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool4]() As Boolean
        Get
            Return fCBool4
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool4", fCBool4, value)
        End Set
    End Property

    Private fCBool5 As Boolean
    ''' <summary>
    ''' Renaming CBool5 also needs its setter literal, the operand Fields.CBool5 and the constant
    ''' CBool5FieldName changed to match.
    ''' </summary>
    Public Property [CBool5]() As Boolean
        Get
            Return fCBool5
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool5", fCBool5, value)
        End Set
    End Property

    Private fCBool6 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool6, built from CBool6FieldName, so both must
    ''' keep the text "CBool6".
    ''' </summary>
    Public Property [CBool6]() As Boolean
        Get
            Return fCBool6
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool6", fCBool6, value)
        End Set
    End Property

    Private fCBool7 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool7 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool7]() As Boolean
        Get
            Return fCBool7
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool7", fCBool7, value)
        End Set
    End Property

    Private fCBool8 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool8, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool8]() As Boolean
        Get
            Return fCBool8
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool8", fCBool8, value)
        End Set
    End Property

    Private fCBool9 As Boolean
    ''' <summary>
    ''' Renaming CBool9 also needs its setter literal, the operand Fields.CBool9 and the constant
    ''' CBool9FieldName changed to match.
    ''' </summary>
    Public Property [CBool9]() As Boolean
        Get
            Return fCBool9
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool9", fCBool9, value)
        End Set
    End Property

    Private fCBool10 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool10, built from CBool10FieldName, so both must
    ''' keep the text "CBool10".
    ''' </summary>
    Public Property [CBool10]() As Boolean
        Get
            Return fCBool10
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool10", fCBool10, value)
        End Set
    End Property

    Private fCBool11 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool11 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool11]() As Boolean
        Get
            Return fCBool11
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool11", fCBool11, value)
        End Set
    End Property

    Private fCBool12 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool12, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool12]() As Boolean
        Get
            Return fCBool12
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool12", fCBool12, value)
        End Set
    End Property

    Private fCBool13 As Boolean
    ''' <summary>
    ''' Renaming CBool13 also needs its setter literal, the operand Fields.CBool13 and the constant
    ''' CBool13FieldName changed to match.
    ''' </summary>
    Public Property [CBool13]() As Boolean
        Get
            Return fCBool13
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool13", fCBool13, value)
        End Set
    End Property

    Private fCBool14 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool14, built from CBool14FieldName, so both must
    ''' keep the text "CBool14".
    ''' </summary>
    Public Property [CBool14]() As Boolean
        Get
            Return fCBool14
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool14", fCBool14, value)
        End Set
    End Property

    Private fCBool15 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool15 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool15]() As Boolean
        Get
            Return fCBool15
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool15", fCBool15, value)
        End Set
    End Property

    Private fCBool16 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool16, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool16]() As Boolean
        Get
            Return fCBool16
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool16", fCBool16, value)
        End Set
    End Property

    Private fCBool17 As Boolean
    ''' <summary>
    ''' Renaming CBool17 also needs its setter literal, the operand Fields.CBool17 and the constant
    ''' CBool17FieldName changed to match.
    ''' </summary>
    Public Property [CBool17]() As Boolean
        Get
            Return fCBool17
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool17", fCBool17, value)
        End Set
    End Property

    Private fCBool18 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool18, built from CBool18FieldName, so both must
    ''' keep the text "CBool18".
    ''' </summary>
    Public Property [CBool18]() As Boolean
        Get
            Return fCBool18
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool18", fCBool18, value)
        End Set
    End Property

    Private fCBool19 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool19 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool19]() As Boolean
        Get
            Return fCBool19
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool19", fCBool19, value)
        End Set
    End Property

    Private fCBool20 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool20, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool20]() As Boolean
        Get
            Return fCBool20
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool20", fCBool20, value)
        End Set
    End Property

    Private fCBool21 As Boolean
    ''' <summary>
    ''' Renaming CBool21 also needs its setter literal, the operand Fields.CBool21 and the constant
    ''' CBool21FieldName changed to match.
    ''' </summary>
    Public Property [CBool21]() As Boolean
        Get
            Return fCBool21
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool21", fCBool21, value)
        End Set
    End Property

    Private fCBool22 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool22, built from CBool22FieldName, so both must
    ''' keep the text "CBool22".
    ''' </summary>
    Public Property [CBool22]() As Boolean
        Get
            Return fCBool22
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool22", fCBool22, value)
        End Set
    End Property

    Private fCBool23 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool23 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool23]() As Boolean
        Get
            Return fCBool23
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool23", fCBool23, value)
        End Set
    End Property

    Private fCBool24 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool24, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool24]() As Boolean
        Get
            Return fCBool24
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool24", fCBool24, value)
        End Set
    End Property

    Private fCBool25 As Boolean
    ''' <summary>
    ''' Renaming CBool25 also needs its setter literal, the operand Fields.CBool25 and the constant
    ''' CBool25FieldName changed to match.
    ''' </summary>
    Public Property [CBool25]() As Boolean
        Get
            Return fCBool25
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool25", fCBool25, value)
        End Set
    End Property

    Private fCBool26 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool26, built from CBool26FieldName, so both must
    ''' keep the text "CBool26".
    ''' </summary>
    Public Property [CBool26]() As Boolean
        Get
            Return fCBool26
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool26", fCBool26, value)
        End Set
    End Property

    Private fCBool27 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool27 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool27]() As Boolean
        Get
            Return fCBool27
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool27", fCBool27, value)
        End Set
    End Property

    Private fCBool28 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool28, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool28]() As Boolean
        Get
            Return fCBool28
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool28", fCBool28, value)
        End Set
    End Property

    Private fCBool29 As Boolean
    ''' <summary>
    ''' Renaming CBool29 also needs its setter literal, the operand Fields.CBool29 and the constant
    ''' CBool29FieldName changed to match.
    ''' </summary>
    Public Property [CBool29]() As Boolean
        Get
            Return fCBool29
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool29", fCBool29, value)
        End Set
    End Property

    Private fCBool30 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool30, built from CBool30FieldName, so both must
    ''' keep the text "CBool30".
    ''' </summary>
    Public Property [CBool30]() As Boolean
        Get
            Return fCBool30
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool30", fCBool30, value)
        End Set
    End Property

    Private fCBool31 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool31 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool31]() As Boolean
        Get
            Return fCBool31
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool31", fCBool31, value)
        End Set
    End Property

    Private fCBool32 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool32, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool32]() As Boolean
        Get
            Return fCBool32
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool32", fCBool32, value)
        End Set
    End Property

    Private fCBool33 As Boolean
    ''' <summary>
    ''' Renaming CBool33 also needs its setter literal, the operand Fields.CBool33 and the constant
    ''' CBool33FieldName changed to match.
    ''' </summary>
    Public Property [CBool33]() As Boolean
        Get
            Return fCBool33
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool33", fCBool33, value)
        End Set
    End Property

    Private fCBool34 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool34, built from CBool34FieldName, so both must
    ''' keep the text "CBool34".
    ''' </summary>
    Public Property [CBool34]() As Boolean
        Get
            Return fCBool34
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool34", fCBool34, value)
        End Set
    End Property

    Private fCBool35 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool35 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool35]() As Boolean
        Get
            Return fCBool35
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool35", fCBool35, value)
        End Set
    End Property

    Private fCBool36 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool36, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool36]() As Boolean
        Get
            Return fCBool36
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool36", fCBool36, value)
        End Set
    End Property

    Private fCBool37 As Boolean
    ''' <summary>
    ''' Renaming CBool37 also needs its setter literal, the operand Fields.CBool37 and the constant
    ''' CBool37FieldName changed to match.
    ''' </summary>
    Public Property [CBool37]() As Boolean
        Get
            Return fCBool37
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool37", fCBool37, value)
        End Set
    End Property

    Private fCBool38 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool38, built from CBool38FieldName, so both must
    ''' keep the text "CBool38".
    ''' </summary>
    Public Property [CBool38]() As Boolean
        Get
            Return fCBool38
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool38", fCBool38, value)
        End Set
    End Property

    Private fCBool39 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool39 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool39]() As Boolean
        Get
            Return fCBool39
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool39", fCBool39, value)
        End Set
    End Property

    Private fCBool40 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool40, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool40]() As Boolean
        Get
            Return fCBool40
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool40", fCBool40, value)
        End Set
    End Property

    Private fCBool41 As Boolean
    ''' <summary>
    ''' Renaming CBool41 also needs its setter literal, the operand Fields.CBool41 and the constant
    ''' CBool41FieldName changed to match.
    ''' </summary>
    Public Property [CBool41]() As Boolean
        Get
            Return fCBool41
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool41", fCBool41, value)
        End Set
    End Property

    Private fCBool42 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool42, built from CBool42FieldName, so both must
    ''' keep the text "CBool42".
    ''' </summary>
    Public Property [CBool42]() As Boolean
        Get
            Return fCBool42
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool42", fCBool42, value)
        End Set
    End Property

    Private fCBool43 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool43 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool43]() As Boolean
        Get
            Return fCBool43
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool43", fCBool43, value)
        End Set
    End Property

    Private fCBool44 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool44, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool44]() As Boolean
        Get
            Return fCBool44
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool44", fCBool44, value)
        End Set
    End Property

    Private fCBool45 As Boolean
    ''' <summary>
    ''' Renaming CBool45 also needs its setter literal, the operand Fields.CBool45 and the constant
    ''' CBool45FieldName changed to match.
    ''' </summary>
    Public Property [CBool45]() As Boolean
        Get
            Return fCBool45
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool45", fCBool45, value)
        End Set
    End Property

    Private fCBool46 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool46, built from CBool46FieldName, so both must
    ''' keep the text "CBool46".
    ''' </summary>
    Public Property [CBool46]() As Boolean
        Get
            Return fCBool46
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool46", fCBool46, value)
        End Set
    End Property

    Private fCBool47 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool47 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool47]() As Boolean
        Get
            Return fCBool47
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool47", fCBool47, value)
        End Set
    End Property

    Private fCBool48 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool48, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool48]() As Boolean
        Get
            Return fCBool48
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool48", fCBool48, value)
        End Set
    End Property

    Private fCBool49 As Boolean
    ''' <summary>
    ''' Renaming CBool49 also needs its setter literal, the operand Fields.CBool49 and the constant
    ''' CBool49FieldName changed to match.
    ''' </summary>
    Public Property [CBool49]() As Boolean
        Get
            Return fCBool49
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool49", fCBool49, value)
        End Set
    End Property

    Private fCBool50 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool50, built from CBool50FieldName, so both must
    ''' keep the text "CBool50".
    ''' </summary>
    Public Property [CBool50]() As Boolean
        Get
            Return fCBool50
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool50", fCBool50, value)
        End Set
    End Property

    Private fCBool51 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool51 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool51]() As Boolean
        Get
            Return fCBool51
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool51", fCBool51, value)
        End Set
    End Property

    Private fCBool52 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool52, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool52]() As Boolean
        Get
            Return fCBool52
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool52", fCBool52, value)
        End Set
    End Property

    Private fCBool53 As Boolean
    ''' <summary>
    ''' Renaming CBool53 also needs its setter literal, the operand Fields.CBool53 and the constant
    ''' CBool53FieldName changed to match.
    ''' </summary>
    Public Property [CBool53]() As Boolean
        Get
            Return fCBool53
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool53", fCBool53, value)
        End Set
    End Property

    Private fCBool54 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool54, built from CBool54FieldName, so both must
    ''' keep the text "CBool54".
    ''' </summary>
    Public Property [CBool54]() As Boolean
        Get
            Return fCBool54
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool54", fCBool54, value)
        End Set
    End Property

    Private fCBool55 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool55 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool55]() As Boolean
        Get
            Return fCBool55
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool55", fCBool55, value)
        End Set
    End Property

    Private fCBool56 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool56, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool56]() As Boolean
        Get
            Return fCBool56
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool56", fCBool56, value)
        End Set
    End Property

    Private fCBool57 As Boolean
    ''' <summary>
    ''' Renaming CBool57 also needs its setter literal, the operand Fields.CBool57 and the constant
    ''' CBool57FieldName changed to match.
    ''' </summary>
    Public Property [CBool57]() As Boolean
        Get
            Return fCBool57
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool57", fCBool57, value)
        End Set
    End Property

    Private fCBool58 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool58, built from CBool58FieldName, so both must
    ''' keep the text "CBool58".
    ''' </summary>
    Public Property [CBool58]() As Boolean
        Get
            Return fCBool58
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool58", fCBool58, value)
        End Set
    End Property

    Private fCBool59 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool59 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool59]() As Boolean
        Get
            Return fCBool59
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool59", fCBool59, value)
        End Set
    End Property

    Private fCBool60 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool60, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool60]() As Boolean
        Get
            Return fCBool60
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool60", fCBool60, value)
        End Set
    End Property

    Private fCBool61 As Boolean
    ''' <summary>
    ''' Renaming CBool61 also needs its setter literal, the operand Fields.CBool61 and the constant
    ''' CBool61FieldName changed to match.
    ''' </summary>
    Public Property [CBool61]() As Boolean
        Get
            Return fCBool61
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool61", fCBool61, value)
        End Set
    End Property

    Private fCBool62 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool62, built from CBool62FieldName, so both must
    ''' keep the text "CBool62".
    ''' </summary>
    Public Property [CBool62]() As Boolean
        Get
            Return fCBool62
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool62", fCBool62, value)
        End Set
    End Property

    Private fCBool63 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool63 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool63]() As Boolean
        Get
            Return fCBool63
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool63", fCBool63, value)
        End Set
    End Property

    Private fCBool64 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool64, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool64]() As Boolean
        Get
            Return fCBool64
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool64", fCBool64, value)
        End Set
    End Property

    Private fCBool65 As Boolean
    ''' <summary>
    ''' Renaming CBool65 also needs its setter literal, the operand Fields.CBool65 and the constant
    ''' CBool65FieldName changed to match.
    ''' </summary>
    Public Property [CBool65]() As Boolean
        Get
            Return fCBool65
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool65", fCBool65, value)
        End Set
    End Property

    Private fCBool66 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool66, built from CBool66FieldName, so both must
    ''' keep the text "CBool66".
    ''' </summary>
    Public Property [CBool66]() As Boolean
        Get
            Return fCBool66
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool66", fCBool66, value)
        End Set
    End Property

    Private fCBool67 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool67 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool67]() As Boolean
        Get
            Return fCBool67
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool67", fCBool67, value)
        End Set
    End Property

    Private fCBool68 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool68, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool68]() As Boolean
        Get
            Return fCBool68
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool68", fCBool68, value)
        End Set
    End Property

    Private fCBool69 As Boolean
    ''' <summary>
    ''' Renaming CBool69 also needs its setter literal, the operand Fields.CBool69 and the constant
    ''' CBool69FieldName changed to match.
    ''' </summary>
    Public Property [CBool69]() As Boolean
        Get
            Return fCBool69
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool69", fCBool69, value)
        End Set
    End Property

    Private fCBool70 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool70, built from CBool70FieldName, so both must
    ''' keep the text "CBool70".
    ''' </summary>
    Public Property [CBool70]() As Boolean
        Get
            Return fCBool70
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool70", fCBool70, value)
        End Set
    End Property

    Private fCBool71 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool71 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool71]() As Boolean
        Get
            Return fCBool71
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool71", fCBool71, value)
        End Set
    End Property

    Private fCBool72 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool72, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool72]() As Boolean
        Get
            Return fCBool72
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool72", fCBool72, value)
        End Set
    End Property

    Private fCBool73 As Boolean
    ''' <summary>
    ''' Renaming CBool73 also needs its setter literal, the operand Fields.CBool73 and the constant
    ''' CBool73FieldName changed to match.
    ''' </summary>
    Public Property [CBool73]() As Boolean
        Get
            Return fCBool73
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool73", fCBool73, value)
        End Set
    End Property

    Private fCBool74 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool74, built from CBool74FieldName, so both must
    ''' keep the text "CBool74".
    ''' </summary>
    Public Property [CBool74]() As Boolean
        Get
            Return fCBool74
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool74", fCBool74, value)
        End Set
    End Property

    Private fCBool75 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool75 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool75]() As Boolean
        Get
            Return fCBool75
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool75", fCBool75, value)
        End Set
    End Property

    Private fCBool76 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool76, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool76]() As Boolean
        Get
            Return fCBool76
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool76", fCBool76, value)
        End Set
    End Property

    Private fCBool77 As Boolean
    ''' <summary>
    ''' Renaming CBool77 also needs its setter literal, the operand Fields.CBool77 and the constant
    ''' CBool77FieldName changed to match.
    ''' </summary>
    Public Property [CBool77]() As Boolean
        Get
            Return fCBool77
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool77", fCBool77, value)
        End Set
    End Property

    Private fCBool78 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool78, built from CBool78FieldName, so both must
    ''' keep the text "CBool78".
    ''' </summary>
    Public Property [CBool78]() As Boolean
        Get
            Return fCBool78
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool78", fCBool78, value)
        End Set
    End Property

    Private fCBool79 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool79 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool79]() As Boolean
        Get
            Return fCBool79
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool79", fCBool79, value)
        End Set
    End Property

    Private fCBool80 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool80, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool80]() As Boolean
        Get
            Return fCBool80
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool80", fCBool80, value)
        End Set
    End Property

    Private fCBool81 As Boolean
    ''' <summary>
    ''' Renaming CBool81 also needs its setter literal, the operand Fields.CBool81 and the constant
    ''' CBool81FieldName changed to match.
    ''' </summary>
    Public Property [CBool81]() As Boolean
        Get
            Return fCBool81
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool81", fCBool81, value)
        End Set
    End Property

    Private fCBool82 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool82, built from CBool82FieldName, so both must
    ''' keep the text "CBool82".
    ''' </summary>
    Public Property [CBool82]() As Boolean
        Get
            Return fCBool82
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool82", fCBool82, value)
        End Set
    End Property

    Private fCBool83 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool83 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool83]() As Boolean
        Get
            Return fCBool83
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool83", fCBool83, value)
        End Set
    End Property

    Private fCBool84 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool84, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool84]() As Boolean
        Get
            Return fCBool84
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool84", fCBool84, value)
        End Set
    End Property

    Private fCBool85 As Boolean
    ''' <summary>
    ''' Renaming CBool85 also needs its setter literal, the operand Fields.CBool85 and the constant
    ''' CBool85FieldName changed to match.
    ''' </summary>
    Public Property [CBool85]() As Boolean
        Get
            Return fCBool85
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool85", fCBool85, value)
        End Set
    End Property

    Private fCBool86 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool86, built from CBool86FieldName, so both must
    ''' keep the text "CBool86".
    ''' </summary>
    Public Property [CBool86]() As Boolean
        Get
            Return fCBool86
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool86", fCBool86, value)
        End Set
    End Property

    Private fCBool87 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool87 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool87]() As Boolean
        Get
            Return fCBool87
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool87", fCBool87, value)
        End Set
    End Property

    Private fCBool88 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool88, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool88]() As Boolean
        Get
            Return fCBool88
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool88", fCBool88, value)
        End Set
    End Property

    Private fCBool89 As Boolean
    ''' <summary>
    ''' Renaming CBool89 also needs its setter literal, the operand Fields.CBool89 and the constant
    ''' CBool89FieldName changed to match.
    ''' </summary>
    Public Property [CBool89]() As Boolean
        Get
            Return fCBool89
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool89", fCBool89, value)
        End Set
    End Property

    Private fCBool90 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool90, built from CBool90FieldName, so both must
    ''' keep the text "CBool90".
    ''' </summary>
    Public Property [CBool90]() As Boolean
        Get
            Return fCBool90
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool90", fCBool90, value)
        End Set
    End Property

    Private fCBool91 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool91 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool91]() As Boolean
        Get
            Return fCBool91
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool91", fCBool91, value)
        End Set
    End Property

    Private fCBool92 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool92, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool92]() As Boolean
        Get
            Return fCBool92
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool92", fCBool92, value)
        End Set
    End Property

    Private fCBool93 As Boolean
    ''' <summary>
    ''' Renaming CBool93 also needs its setter literal, the operand Fields.CBool93 and the constant
    ''' CBool93FieldName changed to match.
    ''' </summary>
    Public Property [CBool93]() As Boolean
        Get
            Return fCBool93
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool93", fCBool93, value)
        End Set
    End Property

    Private fCBool94 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool94, built from CBool94FieldName, so both must
    ''' keep the text "CBool94".
    ''' </summary>
    Public Property [CBool94]() As Boolean
        Get
            Return fCBool94
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool94", fCBool94, value)
        End Set
    End Property

    Private fCBool95 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool95 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool95]() As Boolean
        Get
            Return fCBool95
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool95", fCBool95, value)
        End Set
    End Property

    Private fCBool96 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool96, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool96]() As Boolean
        Get
            Return fCBool96
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool96", fCBool96, value)
        End Set
    End Property

    Private fCBool97 As Boolean
    ''' <summary>
    ''' Renaming CBool97 also needs its setter literal, the operand Fields.CBool97 and the constant
    ''' CBool97FieldName changed to match.
    ''' </summary>
    Public Property [CBool97]() As Boolean
        Get
            Return fCBool97
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool97", fCBool97, value)
        End Set
    End Property

    Private fCBool98 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool98, built from CBool98FieldName, so both must
    ''' keep the text "CBool98".
    ''' </summary>
    Public Property [CBool98]() As Boolean
        Get
            Return fCBool98
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool98", fCBool98, value)
        End Set
    End Property

    Private fCBool99 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool99 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool99]() As Boolean
        Get
            Return fCBool99
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool99", fCBool99, value)
        End Set
    End Property

    Private fCBool100 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool100, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool100]() As Boolean
        Get
            Return fCBool100
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool100", fCBool100, value)
        End Set
    End Property

    Private fCBool101 As Boolean
    ''' <summary>
    ''' Renaming CBool101 also needs its setter literal, the operand Fields.CBool101 and the
    ''' constant CBool101FieldName changed to match.
    ''' </summary>
    Public Property [CBool101]() As Boolean
        Get
            Return fCBool101
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool101", fCBool101, value)
        End Set
    End Property

    Private fCBool102 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool102, built from CBool102FieldName, so both must
    ''' keep the text "CBool102".
    ''' </summary>
    Public Property [CBool102]() As Boolean
        Get
            Return fCBool102
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool102", fCBool102, value)
        End Set
    End Property

    Private fCBool103 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool103 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool103]() As Boolean
        Get
            Return fCBool103
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool103", fCBool103, value)
        End Set
    End Property

    Private fCBool104 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool104, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool104]() As Boolean
        Get
            Return fCBool104
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool104", fCBool104, value)
        End Set
    End Property

    Private fCBool105 As Boolean
    ''' <summary>
    ''' Renaming CBool105 also needs its setter literal, the operand Fields.CBool105 and the
    ''' constant CBool105FieldName changed to match.
    ''' </summary>
    Public Property [CBool105]() As Boolean
        Get
            Return fCBool105
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool105", fCBool105, value)
        End Set
    End Property

    Private fCBool106 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool106, built from CBool106FieldName, so both must
    ''' keep the text "CBool106".
    ''' </summary>
    Public Property [CBool106]() As Boolean
        Get
            Return fCBool106
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool106", fCBool106, value)
        End Set
    End Property

    Private fCBool107 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool107 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool107]() As Boolean
        Get
            Return fCBool107
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool107", fCBool107, value)
        End Set
    End Property

    Private fCBool108 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool108, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool108]() As Boolean
        Get
            Return fCBool108
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool108", fCBool108, value)
        End Set
    End Property

    Private fCBool109 As Boolean
    ''' <summary>
    ''' Renaming CBool109 also needs its setter literal, the operand Fields.CBool109 and the
    ''' constant CBool109FieldName changed to match.
    ''' </summary>
    Public Property [CBool109]() As Boolean
        Get
            Return fCBool109
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool109", fCBool109, value)
        End Set
    End Property

    Private fCBool110 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool110, built from CBool110FieldName, so both must
    ''' keep the text "CBool110".
    ''' </summary>
    Public Property [CBool110]() As Boolean
        Get
            Return fCBool110
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool110", fCBool110, value)
        End Set
    End Property

    Private fCBool111 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool111 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool111]() As Boolean
        Get
            Return fCBool111
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool111", fCBool111, value)
        End Set
    End Property

    Private fCBool112 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool112, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool112]() As Boolean
        Get
            Return fCBool112
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool112", fCBool112, value)
        End Set
    End Property

    Private fCBool113 As Boolean
    ''' <summary>
    ''' Renaming CBool113 also needs its setter literal, the operand Fields.CBool113 and the
    ''' constant CBool113FieldName changed to match.
    ''' </summary>
    Public Property [CBool113]() As Boolean
        Get
            Return fCBool113
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool113", fCBool113, value)
        End Set
    End Property

    Private fCBool114 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool114, built from CBool114FieldName, so both must
    ''' keep the text "CBool114".
    ''' </summary>
    Public Property [CBool114]() As Boolean
        Get
            Return fCBool114
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool114", fCBool114, value)
        End Set
    End Property

    Private fCBool115 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool115 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool115]() As Boolean
        Get
            Return fCBool115
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool115", fCBool115, value)
        End Set
    End Property

    Private fCBool116 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool116, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool116]() As Boolean
        Get
            Return fCBool116
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool116", fCBool116, value)
        End Set
    End Property

    Private fCBool117 As Boolean
    ''' <summary>
    ''' Renaming CBool117 also needs its setter literal, the operand Fields.CBool117 and the
    ''' constant CBool117FieldName changed to match.
    ''' </summary>
    Public Property [CBool117]() As Boolean
        Get
            Return fCBool117
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool117", fCBool117, value)
        End Set
    End Property

    Private fCBool118 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool118, built from CBool118FieldName, so both must
    ''' keep the text "CBool118".
    ''' </summary>
    Public Property [CBool118]() As Boolean
        Get
            Return fCBool118
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool118", fCBool118, value)
        End Set
    End Property

    Private fCBool119 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool119 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool119]() As Boolean
        Get
            Return fCBool119
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool119", fCBool119, value)
        End Set
    End Property

    Private fCBool120 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool120, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool120]() As Boolean
        Get
            Return fCBool120
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool120", fCBool120, value)
        End Set
    End Property

    Private fCBool121 As Boolean
    ''' <summary>
    ''' Renaming CBool121 also needs its setter literal, the operand Fields.CBool121 and the
    ''' constant CBool121FieldName changed to match.
    ''' </summary>
    Public Property [CBool121]() As Boolean
        Get
            Return fCBool121
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool121", fCBool121, value)
        End Set
    End Property

    Private fCBool122 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool122, built from CBool122FieldName, so both must
    ''' keep the text "CBool122".
    ''' </summary>
    Public Property [CBool122]() As Boolean
        Get
            Return fCBool122
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool122", fCBool122, value)
        End Set
    End Property

    Private fCBool123 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool123 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool123]() As Boolean
        Get
            Return fCBool123
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool123", fCBool123, value)
        End Set
    End Property

    Private fCBool124 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool124, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool124]() As Boolean
        Get
            Return fCBool124
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool124", fCBool124, value)
        End Set
    End Property

    Private fCBool125 As Boolean
    ''' <summary>
    ''' Renaming CBool125 also needs its setter literal, the operand Fields.CBool125 and the
    ''' constant CBool125FieldName changed to match.
    ''' </summary>
    Public Property [CBool125]() As Boolean
        Get
            Return fCBool125
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool125", fCBool125, value)
        End Set
    End Property

    Private fCBool126 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool126, built from CBool126FieldName, so both must
    ''' keep the text "CBool126".
    ''' </summary>
    Public Property [CBool126]() As Boolean
        Get
            Return fCBool126
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool126", fCBool126, value)
        End Set
    End Property

    Private fCBool127 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool127 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool127]() As Boolean
        Get
            Return fCBool127
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool127", fCBool127, value)
        End Set
    End Property

    Private fCBool128 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool128, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool128]() As Boolean
        Get
            Return fCBool128
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool128", fCBool128, value)
        End Set
    End Property

    Private fCBool129 As Boolean
    ''' <summary>
    ''' Renaming CBool129 also needs its setter literal, the operand Fields.CBool129 and the
    ''' constant CBool129FieldName changed to match.
    ''' </summary>
    Public Property [CBool129]() As Boolean
        Get
            Return fCBool129
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool129", fCBool129, value)
        End Set
    End Property

    Private fCBool130 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool130, built from CBool130FieldName, so both must
    ''' keep the text "CBool130".
    ''' </summary>
    Public Property [CBool130]() As Boolean
        Get
            Return fCBool130
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool130", fCBool130, value)
        End Set
    End Property

    Private fCBool131 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool131 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool131]() As Boolean
        Get
            Return fCBool131
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool131", fCBool131, value)
        End Set
    End Property

    Private fCBool132 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool132, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool132]() As Boolean
        Get
            Return fCBool132
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool132", fCBool132, value)
        End Set
    End Property

    Private fCBool133 As Boolean
    ''' <summary>
    ''' Renaming CBool133 also needs its setter literal, the operand Fields.CBool133 and the
    ''' constant CBool133FieldName changed to match.
    ''' </summary>
    Public Property [CBool133]() As Boolean
        Get
            Return fCBool133
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool133", fCBool133, value)
        End Set
    End Property

    Private fCBool134 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool134, built from CBool134FieldName, so both must
    ''' keep the text "CBool134".
    ''' </summary>
    Public Property [CBool134]() As Boolean
        Get
            Return fCBool134
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool134", fCBool134, value)
        End Set
    End Property

    Private fCBool135 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool135 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool135]() As Boolean
        Get
            Return fCBool135
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool135", fCBool135, value)
        End Set
    End Property

    Private fCBool136 As Boolean
    ''' <summary>
    ''' TextFieldsAreEmpty never reads CBool136, so ticking it alone still leaves the consultation
    ''' counted as empty.
    ''' </summary>
    Public Property [CBool136]() As Boolean
        Get
            Return fCBool136
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool136", fCBool136, value)
        End Set
    End Property

    Private fCBool137 As Boolean
    ''' <summary>
    ''' Renaming CBool137 also needs its setter literal, the operand Fields.CBool137 and the
    ''' constant CBool137FieldName changed to match.
    ''' </summary>
    Public Property [CBool137]() As Boolean
        Get
            Return fCBool137
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool137", fCBool137, value)
        End Set
    End Property

    Private fCBool138 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool138, built from CBool138FieldName, so both must
    ''' keep the text "CBool138".
    ''' </summary>
    Public Property [CBool138]() As Boolean
        Get
            Return fCBool138
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool138", fCBool138, value)
        End Set
    End Property

    Private fCBool139 As Boolean
    ''' <summary>
    ''' A new consultation reads False here until CBool139 is assigned, since AfterConstruction sets
    ''' only the key.
    ''' </summary>
    Public Property [CBool139]() As Boolean
        Get
            Return fCBool139
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CBool139", fCBool139, value)
        End Set
    End Property

    ''' <summary>
    ''' This is the last flag. The Fields class exposes CBool1 to CBool140, so a new flag needs a
    ''' matching operand and name constant there.
    ''' </summary>
    Private fCBool140 As Boolean
    ''' <summary>
    ''' Criteria on this flag go through Fields.CBool140, built from CBool140FieldName, so both must
    ''' keep the text "CBool140".
    ''' </summary>
    Public Property [CBool140]() As Boolean
        Get
            Return fCBool140
        End Get
        Set(ByVal value As Boolean)
            ' The literal "CBool140" here is the text the constant CBool140FieldName must equal,
            ' so criteria and change tracking name the same member.
            SetPropertyValue("CBool140", fCBool140, value)
        End Set
    End Property

    ''' <summary>
    ''' The numeric values are plain Decimal, not nullable. A value never entered and a value
    ''' entered as 0 are stored the same way.
    ''' </summary>
    Private fCNumeric1 As Decimal
    ''' <summary>
    ''' First of 70 numeric values, CNumeric1 to CNumeric70, which run without gaps and each pair
    ''' one Decimal field with one property of this same shape.
    ''' </summary>
    Public Property [CNumeric1]() As Decimal
        Get
            ' A new consultation returns 0 here until a value is assigned, because
            ' AfterConstruction sets only the key.
            Return fCNumeric1
        End Get
        Set(ByVal value As Decimal)
            ' Change tracking works as for the flags. Assigning the field directly would bypass
            ' it.
            SetPropertyValue("CNumeric1", fCNumeric1, value)
        End Set
    End Property

    Private fCNumeric2 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric2 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric2 was never set.
    ''' </summary>
    Public Property [CNumeric2]() As Decimal
        Get
            Return fCNumeric2
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric2", fCNumeric2, value)
        End Set
    End Property

    Private fCNumeric3 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric3]() As Decimal
        Get
            Return fCNumeric3
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric3", fCNumeric3, value)
        End Set
    End Property

    Private fCNumeric4 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric4, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric4]() As Decimal
        Get
            Return fCNumeric4
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric4", fCNumeric4, value)
        End Set
    End Property

    Private fCNumeric5 As Decimal
    ''' <summary>
    ''' Renaming CNumeric5 needs the same change in its setter literal, Fields.CNumeric5 and
    ''' CNumeric5FieldName.
    ''' </summary>
    Public Property [CNumeric5]() As Decimal
        Get
            Return fCNumeric5
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric5", fCNumeric5, value)
        End Set
    End Property

    Private fCNumeric6 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric6 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric6 was never set.
    ''' </summary>
    Public Property [CNumeric6]() As Decimal
        Get
            Return fCNumeric6
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric6", fCNumeric6, value)
        End Set
    End Property

    Private fCNumeric7 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric7]() As Decimal
        Get
            Return fCNumeric7
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric7", fCNumeric7, value)
        End Set
    End Property

    Private fCNumeric8 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric8, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric8]() As Decimal
        Get
            Return fCNumeric8
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric8", fCNumeric8, value)
        End Set
    End Property

    Private fCNumeric9 As Decimal
    ''' <summary>
    ''' Renaming CNumeric9 needs the same change in its setter literal, Fields.CNumeric9 and
    ''' CNumeric9FieldName.
    ''' </summary>
    Public Property [CNumeric9]() As Decimal
        Get
            Return fCNumeric9
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric9", fCNumeric9, value)
        End Set
    End Property

    Private fCNumeric10 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric10 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric10 was never set.
    ''' </summary>
    Public Property [CNumeric10]() As Decimal
        Get
            Return fCNumeric10
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric10", fCNumeric10, value)
        End Set
    End Property

    Private fCNumeric11 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric11]() As Decimal
        Get
            Return fCNumeric11
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric11", fCNumeric11, value)
        End Set
    End Property

    Private fCNumeric12 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric12, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric12]() As Decimal
        Get
            Return fCNumeric12
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric12", fCNumeric12, value)
        End Set
    End Property

    Private fCNumeric13 As Decimal
    ''' <summary>
    ''' Renaming CNumeric13 needs the same change in its setter literal, Fields.CNumeric13 and
    ''' CNumeric13FieldName.
    ''' </summary>
    Public Property [CNumeric13]() As Decimal
        Get
            Return fCNumeric13
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric13", fCNumeric13, value)
        End Set
    End Property

    Private fCNumeric14 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric14 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric14 was never set.
    ''' </summary>
    Public Property [CNumeric14]() As Decimal
        Get
            Return fCNumeric14
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric14", fCNumeric14, value)
        End Set
    End Property

    Private fCNumeric15 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric15]() As Decimal
        Get
            Return fCNumeric15
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric15", fCNumeric15, value)
        End Set
    End Property

    Private fCNumeric16 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric16, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric16]() As Decimal
        Get
            Return fCNumeric16
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric16", fCNumeric16, value)
        End Set
    End Property

    Private fCNumeric17 As Decimal
    ''' <summary>
    ''' Renaming CNumeric17 needs the same change in its setter literal, Fields.CNumeric17 and
    ''' CNumeric17FieldName.
    ''' </summary>
    Public Property [CNumeric17]() As Decimal
        Get
            Return fCNumeric17
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric17", fCNumeric17, value)
        End Set
    End Property

    Private fCNumeric18 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric18 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric18 was never set.
    ''' </summary>
    Public Property [CNumeric18]() As Decimal
        Get
            Return fCNumeric18
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric18", fCNumeric18, value)
        End Set
    End Property

    Private fCNumeric19 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric19]() As Decimal
        Get
            Return fCNumeric19
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric19", fCNumeric19, value)
        End Set
    End Property

    Private fCNumeric20 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric20, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric20]() As Decimal
        Get
            Return fCNumeric20
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric20", fCNumeric20, value)
        End Set
    End Property

    Private fCNumeric21 As Decimal
    ''' <summary>
    ''' Renaming CNumeric21 needs the same change in its setter literal, Fields.CNumeric21 and
    ''' CNumeric21FieldName.
    ''' </summary>
    Public Property [CNumeric21]() As Decimal
        Get
            Return fCNumeric21
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric21", fCNumeric21, value)
        End Set
    End Property

    Private fCNumeric22 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric22 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric22 was never set.
    ''' </summary>
    Public Property [CNumeric22]() As Decimal
        Get
            Return fCNumeric22
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric22", fCNumeric22, value)
        End Set
    End Property

    Private fCNumeric23 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric23]() As Decimal
        Get
            Return fCNumeric23
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric23", fCNumeric23, value)
        End Set
    End Property

    Private fCNumeric24 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric24, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric24]() As Decimal
        Get
            Return fCNumeric24
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric24", fCNumeric24, value)
        End Set
    End Property

    Private fCNumeric25 As Decimal
    ''' <summary>
    ''' Renaming CNumeric25 needs the same change in its setter literal, Fields.CNumeric25 and
    ''' CNumeric25FieldName.
    ''' </summary>
    Public Property [CNumeric25]() As Decimal
        Get
            Return fCNumeric25
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric25", fCNumeric25, value)
        End Set
    End Property

    Private fCNumeric26 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric26 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric26 was never set.
    ''' </summary>
    Public Property [CNumeric26]() As Decimal
        Get
            Return fCNumeric26
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric26", fCNumeric26, value)
        End Set
    End Property

    Private fCNumeric27 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric27]() As Decimal
        Get
            Return fCNumeric27
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric27", fCNumeric27, value)
        End Set
    End Property

    Private fCNumeric28 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric28, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric28]() As Decimal
        Get
            Return fCNumeric28
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric28", fCNumeric28, value)
        End Set
    End Property

    Private fCNumeric29 As Decimal
    ''' <summary>
    ''' Renaming CNumeric29 needs the same change in its setter literal, Fields.CNumeric29 and
    ''' CNumeric29FieldName.
    ''' </summary>
    Public Property [CNumeric29]() As Decimal
        Get
            Return fCNumeric29
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric29", fCNumeric29, value)
        End Set
    End Property

    Private fCNumeric30 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric30 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric30 was never set.
    ''' </summary>
    Public Property [CNumeric30]() As Decimal
        Get
            Return fCNumeric30
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric30", fCNumeric30, value)
        End Set
    End Property

    Private fCNumeric31 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric31]() As Decimal
        Get
            Return fCNumeric31
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric31", fCNumeric31, value)
        End Set
    End Property

    Private fCNumeric32 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric32, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric32]() As Decimal
        Get
            Return fCNumeric32
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric32", fCNumeric32, value)
        End Set
    End Property

    Private fCNumeric33 As Decimal
    ''' <summary>
    ''' Renaming CNumeric33 needs the same change in its setter literal, Fields.CNumeric33 and
    ''' CNumeric33FieldName.
    ''' </summary>
    Public Property [CNumeric33]() As Decimal
        Get
            Return fCNumeric33
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric33", fCNumeric33, value)
        End Set
    End Property

    Private fCNumeric34 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric34 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric34 was never set.
    ''' </summary>
    Public Property [CNumeric34]() As Decimal
        Get
            Return fCNumeric34
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric34", fCNumeric34, value)
        End Set
    End Property

    Private fCNumeric35 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric35]() As Decimal
        Get
            Return fCNumeric35
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric35", fCNumeric35, value)
        End Set
    End Property

    Private fCNumeric36 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric36, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric36]() As Decimal
        Get
            Return fCNumeric36
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric36", fCNumeric36, value)
        End Set
    End Property

    Private fCNumeric37 As Decimal
    ''' <summary>
    ''' Renaming CNumeric37 needs the same change in its setter literal, Fields.CNumeric37 and
    ''' CNumeric37FieldName.
    ''' </summary>
    Public Property [CNumeric37]() As Decimal
        Get
            Return fCNumeric37
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric37", fCNumeric37, value)
        End Set
    End Property

    Private fCNumeric38 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric38 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric38 was never set.
    ''' </summary>
    Public Property [CNumeric38]() As Decimal
        Get
            Return fCNumeric38
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric38", fCNumeric38, value)
        End Set
    End Property

    Private fCNumeric39 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric39]() As Decimal
        Get
            Return fCNumeric39
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric39", fCNumeric39, value)
        End Set
    End Property

    Private fCNumeric40 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric40, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric40]() As Decimal
        Get
            Return fCNumeric40
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric40", fCNumeric40, value)
        End Set
    End Property

    Private fCNumeric41 As Decimal
    ''' <summary>
    ''' Renaming CNumeric41 needs the same change in its setter literal, Fields.CNumeric41 and
    ''' CNumeric41FieldName.
    ''' </summary>
    Public Property [CNumeric41]() As Decimal
        Get
            Return fCNumeric41
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric41", fCNumeric41, value)
        End Set
    End Property

    Private fCNumeric42 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric42 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric42 was never set.
    ''' </summary>
    Public Property [CNumeric42]() As Decimal
        Get
            Return fCNumeric42
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric42", fCNumeric42, value)
        End Set
    End Property

    Private fCNumeric43 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric43]() As Decimal
        Get
            Return fCNumeric43
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric43", fCNumeric43, value)
        End Set
    End Property

    Private fCNumeric44 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric44, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric44]() As Decimal
        Get
            Return fCNumeric44
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric44", fCNumeric44, value)
        End Set
    End Property

    Private fCNumeric45 As Decimal
    ''' <summary>
    ''' Renaming CNumeric45 needs the same change in its setter literal, Fields.CNumeric45 and
    ''' CNumeric45FieldName.
    ''' </summary>
    Public Property [CNumeric45]() As Decimal
        Get
            Return fCNumeric45
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric45", fCNumeric45, value)
        End Set
    End Property

    Private fCNumeric46 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric46 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric46 was never set.
    ''' </summary>
    Public Property [CNumeric46]() As Decimal
        Get
            Return fCNumeric46
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric46", fCNumeric46, value)
        End Set
    End Property

    Private fCNumeric47 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric47]() As Decimal
        Get
            Return fCNumeric47
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric47", fCNumeric47, value)
        End Set
    End Property

    Private fCNumeric48 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric48, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric48]() As Decimal
        Get
            Return fCNumeric48
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric48", fCNumeric48, value)
        End Set
    End Property

    Private fCNumeric49 As Decimal
    ''' <summary>
    ''' Renaming CNumeric49 needs the same change in its setter literal, Fields.CNumeric49 and
    ''' CNumeric49FieldName.
    ''' </summary>
    Public Property [CNumeric49]() As Decimal
        Get
            Return fCNumeric49
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric49", fCNumeric49, value)
        End Set
    End Property

    Private fCNumeric50 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric50 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric50 was never set.
    ''' </summary>
    Public Property [CNumeric50]() As Decimal
        Get
            Return fCNumeric50
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric50", fCNumeric50, value)
        End Set
    End Property

    Private fCNumeric51 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric51]() As Decimal
        Get
            Return fCNumeric51
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric51", fCNumeric51, value)
        End Set
    End Property

    Private fCNumeric52 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric52, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric52]() As Decimal
        Get
            Return fCNumeric52
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric52", fCNumeric52, value)
        End Set
    End Property

    Private fCNumeric53 As Decimal
    ''' <summary>
    ''' Renaming CNumeric53 needs the same change in its setter literal, Fields.CNumeric53 and
    ''' CNumeric53FieldName.
    ''' </summary>
    Public Property [CNumeric53]() As Decimal
        Get
            Return fCNumeric53
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric53", fCNumeric53, value)
        End Set
    End Property

    Private fCNumeric54 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric54 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric54 was never set.
    ''' </summary>
    Public Property [CNumeric54]() As Decimal
        Get
            Return fCNumeric54
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric54", fCNumeric54, value)
        End Set
    End Property

    Private fCNumeric55 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric55]() As Decimal
        Get
            Return fCNumeric55
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric55", fCNumeric55, value)
        End Set
    End Property

    Private fCNumeric56 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric56, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric56]() As Decimal
        Get
            Return fCNumeric56
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric56", fCNumeric56, value)
        End Set
    End Property

    Private fCNumeric57 As Decimal
    ''' <summary>
    ''' Renaming CNumeric57 needs the same change in its setter literal, Fields.CNumeric57 and
    ''' CNumeric57FieldName.
    ''' </summary>
    Public Property [CNumeric57]() As Decimal
        Get
            Return fCNumeric57
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric57", fCNumeric57, value)
        End Set
    End Property

    Private fCNumeric58 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric58 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric58 was never set.
    ''' </summary>
    Public Property [CNumeric58]() As Decimal
        Get
            Return fCNumeric58
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric58", fCNumeric58, value)
        End Set
    End Property

    Private fCNumeric59 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric59]() As Decimal
        Get
            Return fCNumeric59
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric59", fCNumeric59, value)
        End Set
    End Property

    Private fCNumeric60 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric60, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric60]() As Decimal
        Get
            Return fCNumeric60
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric60", fCNumeric60, value)
        End Set
    End Property

    Private fCNumeric61 As Decimal
    ''' <summary>
    ''' Renaming CNumeric61 needs the same change in its setter literal, Fields.CNumeric61 and
    ''' CNumeric61FieldName.
    ''' </summary>
    Public Property [CNumeric61]() As Decimal
        Get
            Return fCNumeric61
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric61", fCNumeric61, value)
        End Set
    End Property

    Private fCNumeric62 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric62 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric62 was never set.
    ''' </summary>
    Public Property [CNumeric62]() As Decimal
        Get
            Return fCNumeric62
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric62", fCNumeric62, value)
        End Set
    End Property

    Private fCNumeric63 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric63]() As Decimal
        Get
            Return fCNumeric63
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric63", fCNumeric63, value)
        End Set
    End Property

    Private fCNumeric64 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric64, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric64]() As Decimal
        Get
            Return fCNumeric64
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric64", fCNumeric64, value)
        End Set
    End Property

    Private fCNumeric65 As Decimal
    ''' <summary>
    ''' Renaming CNumeric65 needs the same change in its setter literal, Fields.CNumeric65 and
    ''' CNumeric65FieldName.
    ''' </summary>
    Public Property [CNumeric65]() As Decimal
        Get
            Return fCNumeric65
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric65", fCNumeric65, value)
        End Set
    End Property

    Private fCNumeric66 As Decimal
    ''' <summary>
    ''' A criterion such as Fields.CNumeric66 = 0 matches both a consultation with 0 entered and one
    ''' where CNumeric66 was never set.
    ''' </summary>
    Public Property [CNumeric66]() As Decimal
        Get
            Return fCNumeric66
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric66", fCNumeric66, value)
        End Set
    End Property

    Private fCNumeric67 As Decimal
    ''' <summary>
    ''' Starts at 0 on a new consultation, since AfterConstruction assigns only the key.
    ''' </summary>
    Public Property [CNumeric67]() As Decimal
        Get
            Return fCNumeric67
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric67", fCNumeric67, value)
        End Set
    End Property

    Private fCNumeric68 As Decimal
    ''' <summary>
    ''' TextFieldsAreEmpty ignores CNumeric68, so a consultation with only this value entered still
    ''' counts as empty.
    ''' </summary>
    Public Property [CNumeric68]() As Decimal
        Get
            Return fCNumeric68
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric68", fCNumeric68, value)
        End Set
    End Property

    Private fCNumeric69 As Decimal
    ''' <summary>
    ''' Renaming CNumeric69 needs the same change in its setter literal, Fields.CNumeric69 and
    ''' CNumeric69FieldName.
    ''' </summary>
    Public Property [CNumeric69]() As Decimal
        Get
            Return fCNumeric69
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("CNumeric69", fCNumeric69, value)
        End Set
    End Property

    ''' <summary>
    ''' This is the last numeric value. The Fields class exposes CNumeric1 to CNumeric70.
    ''' </summary>
    Private fCNumeric70 As Decimal
    ''' <summary>
    ''' Renaming CNumeric70 needs the same change in its setter literal, Fields.CNumeric70 and
    ''' CNumeric70FieldName.
    ''' </summary>
    Public Property [CNumeric70]() As Decimal
        Get
            Return fCNumeric70
        End Get
        Set(ByVal value As Decimal)
            ' The literal "CNumeric70" here is the text the constant CNumeric70FieldName must
            ' equal, so criteria and change tracking name the same member.
            SetPropertyValue("CNumeric70", fCNumeric70, value)
        End Set
    End Property


    ''' <summary>
    ''' Typed field names for building criteria, such as Consultation.Fields.AppointmentGUID in a
    ''' CriteriaOperator. One instance is shared by all callers.
    ''' </summary>
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            ' The instance is created on first read and reused afterwards. It is built with no
            ' path, so its operands name the fields of Consultation itself.
            If Object.ReferenceEquals(_Fields, Nothing) Then
                ' Reached only while _Fields is still Nothing, so in the usual case the
                ' FieldsClass is built once and kept for all later reads.
                _Fields = New FieldsClass()
            End If
            ' Later reads return this same object, so Object.ReferenceEquals(Consultation.Fields,
            ' Consultation.Fields) is True once the first read has run.
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Provides one OperandProperty and one name constant per persistent member. It adds no
    ''' behaviour of its own beyond the base FieldsClass.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        ''' <summary>
        ''' Root instance, as used by the shared Fields property.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The name given here is handed to the base class. Every operand below is built through
        ''' GetNestedName, so the base class decides how this name combines with each field name.
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            ' The shared Fields property does not call this constructor; it uses the parameterless
            ' one, so any FieldsClass built here is a separate instance from Consultation.Fields.
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Names the private key field itself. ConsultationGUID below reaches the same key through
        ''' its persistent alias.
        ''' </summary>
        Public ReadOnly Property fConsultationGUID() As OperandProperty
            Get
                ' The operand carries the private field name held by fConsultationGUIDFieldName,
                ' not the public alias.
                Return New OperandProperty(GetNestedName(fConsultationGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Prefer this operand over fConsultationGUID in criteria, since it uses the public alias.
        ''' </summary>
        Public ReadOnly Property ConsultationGUID() As OperandProperty
            Get
                ' Built from ConsultationGUIDFieldName, so criteria name the alias
                ' ConsultationGUID, which maps to fConsultationGUID.
                Return New OperandProperty(GetNestedName(ConsultationGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Operand for filtering consultations by appointment, which can use the index on this
        ''' column.
        ''' </summary>
        Public ReadOnly Property AppointmentGUID() As OperandProperty
            Get
                ' A criterion such as Fields.AppointmentGUID = someGuid returns every consultation
                ' linked to that appointment, which may be more than one because the index is not
                ' unique.
                Return New OperandProperty(GetNestedName(AppointmentGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Each getter builds a new OperandProperty on every call, so callers may change or keep
        ''' the result without affecting other callers.
        ''' </summary>
        Public ReadOnly Property CBool1() As OperandProperty
            Get
                ' First flag operand; CBool10 follows it here, not CBool2.
                Return New OperandProperty(GetNestedName(CBool1FieldName))
            End Get
        End Property

        ''' <summary>
        ''' The operands are listed in string order (CBool1, CBool10, CBool100, …), not numeric
        ''' order. Look for a field alphabetically.
        ''' </summary>
        Public ReadOnly Property CBool10() As OperandProperty
            Get
                ' Sits between CBool1 and CBool100, because "CBool10" is a prefix of "CBool100"
                ' and so sorts first.
                Return New OperandProperty(GetNestedName(CBool10FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool100() As OperandProperty
            Get
                ' Follows CBool10 and opens the run CBool100 to CBool109, which comes before
                ' CBool11.
                Return New OperandProperty(GetNestedName(CBool100FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool101() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool101FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool102() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool102FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool103() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool103FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool104() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool104FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool105() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool105FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool106() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool106FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool107() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool107FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool108() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool108FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool109() As OperandProperty
            Get
                ' Last of the CBool100 to CBool109 run; CBool11 comes next, and CBool110 only
                ' after that.
                Return New OperandProperty(GetNestedName(CBool109FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool11() As OperandProperty
            Get
                ' Placed after CBool109 and before CBool110, because "CBool11" is a prefix of
                ' "CBool110".
                Return New OperandProperty(GetNestedName(CBool11FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool110() As OperandProperty
            Get
                ' Opens the run CBool110 to CBool119.
                Return New OperandProperty(GetNestedName(CBool110FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool111() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool111FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool112() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool112FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool113() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool113FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool114() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool114FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool115() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool115FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool116() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool116FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool117() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool117FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool118() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool118FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool119() As OperandProperty
            Get
                ' Last of the CBool110 run; CBool12 follows, then CBool120.
                Return New OperandProperty(GetNestedName(CBool119FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool12() As OperandProperty
            Get
                ' Sits between CBool119 and CBool120.
                Return New OperandProperty(GetNestedName(CBool12FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool120() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool120FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool121() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool121FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool122() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool122FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool123() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool123FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool124() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool124FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool125() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool125FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool126() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool126FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool127() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool127FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool128() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool128FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool129() As OperandProperty
            Get
                ' Last of the CBool120 run; CBool13 follows.
                Return New OperandProperty(GetNestedName(CBool129FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool13() As OperandProperty
            Get
                ' Sits between CBool129 and CBool130.
                Return New OperandProperty(GetNestedName(CBool13FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool130() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool130FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool131() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool131FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool132() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool132FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool133() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool133FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool134() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool134FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool135() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool135FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool136() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool136FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool137() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool137FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool138() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool138FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool139() As OperandProperty
            Get
                ' Last of the CBool130 run; CBool14 follows, then CBool140.
                Return New OperandProperty(GetNestedName(CBool139FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool14() As OperandProperty
            Get
                ' Sits between CBool139 and CBool140.
                Return New OperandProperty(GetNestedName(CBool14FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool140() As OperandProperty
            Get
                ' Highest flag number, yet placed before CBool15, because "CBool140" sorts right
                ' after "CBool14".
                Return New OperandProperty(GetNestedName(CBool140FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool15() As OperandProperty
            Get
                ' From here CBool15 to CBool19 follow in numeric order, since no flag number runs
                ' from 150 upward.
                Return New OperandProperty(GetNestedName(CBool15FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool16() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool16FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool17() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool17FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool18() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool18FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool19() As OperandProperty
            Get
                ' Followed by CBool2, not CBool20.
                Return New OperandProperty(GetNestedName(CBool19FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool2() As OperandProperty
            Get
                ' Sits after CBool19 and before CBool20.
                Return New OperandProperty(GetNestedName(CBool2FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool20() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool20FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool21() As OperandProperty
            Get
                ' A criterion such as Fields.CBool21 = False also matches consultations that never
                ' had this flag set, because both store False.
                Return New OperandProperty(GetNestedName(CBool21FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool22() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool22FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool23() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool23FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool24() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool24FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool25() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool25FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool26() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool26FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool27() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool27FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool28() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool28FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool29() As OperandProperty
            Get
                ' Followed by CBool3, not CBool30.
                Return New OperandProperty(GetNestedName(CBool29FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool3() As OperandProperty
            Get
                ' Sits after CBool29 and before CBool30.
                Return New OperandProperty(GetNestedName(CBool3FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool30() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool30FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool31() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool31FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool32() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool32FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool33() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool33FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool34() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool34FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool35() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool35FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool36() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool36FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool37() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool37FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool38() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool38FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool39() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool39FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool4() As OperandProperty
            Get
                ' Sits after CBool39 and before CBool40.
                Return New OperandProperty(GetNestedName(CBool4FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool40() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool40FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool41() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool41FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool42() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool42FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool43() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool43FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool44() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool44FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool45() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool45FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool46() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool46FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool47() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool47FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool48() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool48FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool49() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool49FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool5() As OperandProperty
            Get
                ' Sits after CBool49 and before CBool50.
                Return New OperandProperty(GetNestedName(CBool5FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool50() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool50FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool51() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool51FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool52() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool52FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool53() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool53FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool54() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool54FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool55() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool55FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool56() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool56FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool57() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool57FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool58() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool58FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool59() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool59FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool6() As OperandProperty
            Get
                ' Sits after CBool59 and before CBool60.
                Return New OperandProperty(GetNestedName(CBool6FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool60() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool60FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool61() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool61FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool62() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool62FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool63() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool63FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool64() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool64FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool65() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool65FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool66() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool66FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool67() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool67FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool68() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool68FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool69() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool69FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool7() As OperandProperty
            Get
                ' Sits after CBool69 and before CBool70.
                Return New OperandProperty(GetNestedName(CBool7FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool70() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool70FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool71() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool71FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool72() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool72FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool73() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool73FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool74() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool74FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool75() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool75FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool76() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool76FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool77() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool77FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool78() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool78FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool79() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool79FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool8() As OperandProperty
            Get
                ' Sits after CBool79 and before CBool80.
                Return New OperandProperty(GetNestedName(CBool8FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool80() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool80FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool81() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool81FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool82() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool82FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool83() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool83FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool84() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool84FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool85() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool85FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool86() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool86FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool87() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool87FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool88() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool88FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool89() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool89FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool9() As OperandProperty
            Get
                ' Sits after CBool89 and before CBool90.
                Return New OperandProperty(GetNestedName(CBool9FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool90() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool90FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool91() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool91FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool92() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool92FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool93() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool93FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool94() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool94FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool95() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool95FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool96() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool96FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool97() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool97FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool98() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CBool98FieldName))
            End Get
        End Property

        Public ReadOnly Property CBool99() As OperandProperty
            Get
                ' Last flag operand in string order; CNumeric1 follows.
                Return New OperandProperty(GetNestedName(CBool99FieldName))
            End Get
        End Property

        ''' <summary>
        ''' Numeric operands, in the same string order as the flags.
        ''' </summary>
        Public ReadOnly Property CNumeric1() As OperandProperty
            Get
                ' First numeric operand, directly after CBool99; CNumeric10 follows, not
                ' CNumeric2.
                Return New OperandProperty(GetNestedName(CNumeric1FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric10() As OperandProperty
            Get
                ' Sits between CNumeric1 and CNumeric11.
                Return New OperandProperty(GetNestedName(CNumeric10FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric11() As OperandProperty
            Get
                ' A criterion such as Fields.CNumeric11 > 0 leaves out both consultations with 0
                ' entered and those where the value was never set, since both store 0.
                Return New OperandProperty(GetNestedName(CNumeric11FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric12() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric12FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric13() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric13FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric14() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric14FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric15() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric15FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric16() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric16FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric17() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric17FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric18() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric18FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric19() As OperandProperty
            Get
                ' Followed by CNumeric2, not CNumeric20.
                Return New OperandProperty(GetNestedName(CNumeric19FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric2() As OperandProperty
            Get
                ' Sits after CNumeric19 and before CNumeric20.
                Return New OperandProperty(GetNestedName(CNumeric2FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric20() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric20FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric21() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric21FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric22() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric22FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric23() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric23FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric24() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric24FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric25() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric25FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric26() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric26FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric27() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric27FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric28() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric28FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric29() As OperandProperty
            Get
                ' Followed by CNumeric3.
                Return New OperandProperty(GetNestedName(CNumeric29FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric3() As OperandProperty
            Get
                ' Sits after CNumeric29 and before CNumeric30.
                Return New OperandProperty(GetNestedName(CNumeric3FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric30() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric30FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric31() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric31FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric32() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric32FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric33() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric33FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric34() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric34FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric35() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric35FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric36() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric36FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric37() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric37FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric38() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric38FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric39() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric39FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric4() As OperandProperty
            Get
                ' Sits after CNumeric39 and before CNumeric40.
                Return New OperandProperty(GetNestedName(CNumeric4FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric40() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric40FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric41() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric41FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric42() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric42FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric43() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric43FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric44() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric44FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric45() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric45FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric46() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric46FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric47() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric47FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric48() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric48FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric49() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric49FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric5() As OperandProperty
            Get
                ' Sits after CNumeric49 and before CNumeric50.
                Return New OperandProperty(GetNestedName(CNumeric5FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric50() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric50FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric51() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric51FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric52() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric52FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric53() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric53FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric54() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric54FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric55() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric55FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric56() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric56FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric57() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric57FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric58() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric58FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric59() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric59FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric6() As OperandProperty
            Get
                ' Sits after CNumeric59 and before CNumeric60.
                Return New OperandProperty(GetNestedName(CNumeric6FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric60() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric60FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric61() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric61FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric62() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric62FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric63() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric63FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric64() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric64FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric65() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric65FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric66() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric66FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric67() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric67FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric68() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CNumeric68FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric69() As OperandProperty
            Get
                ' Followed by CNumeric7, not CNumeric70.
                Return New OperandProperty(GetNestedName(CNumeric69FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric7() As OperandProperty
            Get
                ' Sits after CNumeric69 and before CNumeric70.
                Return New OperandProperty(GetNestedName(CNumeric7FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric70() As OperandProperty
            Get
                ' Highest numeric value, placed between CNumeric7 and CNumeric8.
                Return New OperandProperty(GetNestedName(CNumeric70FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric8() As OperandProperty
            Get
                ' Sits after CNumeric70 and before CNumeric9.
                Return New OperandProperty(GetNestedName(CNumeric8FieldName))
            End Get
        End Property

        Public ReadOnly Property CNumeric9() As OperandProperty
            Get
                ' Last numeric operand; CText1 follows.
                Return New OperandProperty(GetNestedName(CNumeric9FieldName))
            End Get
        End Property

        ''' <summary>
        ''' Text operands. Criteria on these columns compare against the delayed large-text values.
        ''' </summary>
        Public ReadOnly Property CText1() As OperandProperty
            Get
                ' First text operand; CText10 follows it here, not CText2.
                Return New OperandProperty(GetNestedName(CText1FieldName))
            End Get
        End Property

        Public ReadOnly Property CText10() As OperandProperty
            Get
                ' Sits between CText1 and CText11.
                Return New OperandProperty(GetNestedName(CText10FieldName))
            End Get
        End Property

        Public ReadOnly Property CText11() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText11FieldName))
            End Get
        End Property

        Public ReadOnly Property CText12() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText12FieldName))
            End Get
        End Property

        Public ReadOnly Property CText13() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText13FieldName))
            End Get
        End Property

        Public ReadOnly Property CText14() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText14FieldName))
            End Get
        End Property

        Public ReadOnly Property CText15() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText15FieldName))
            End Get
        End Property

        Public ReadOnly Property CText16() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText16FieldName))
            End Get
        End Property

        Public ReadOnly Property CText17() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText17FieldName))
            End Get
        End Property

        Public ReadOnly Property CText18() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText18FieldName))
            End Get
        End Property

        Public ReadOnly Property CText19() As OperandProperty
            Get
                ' Followed by CText2, not CText20.
                Return New OperandProperty(GetNestedName(CText19FieldName))
            End Get
        End Property

        Public ReadOnly Property CText2() As OperandProperty
            Get
                ' Sits after CText19 and before CText20.
                Return New OperandProperty(GetNestedName(CText2FieldName))
            End Get
        End Property

        Public ReadOnly Property CText20() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText20FieldName))
            End Get
        End Property

        Public ReadOnly Property CText21() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText21FieldName))
            End Get
        End Property

        Public ReadOnly Property CText22() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText22FieldName))
            End Get
        End Property

        Public ReadOnly Property CText23() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText23FieldName))
            End Get
        End Property

        Public ReadOnly Property CText24() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText24FieldName))
            End Get
        End Property

        Public ReadOnly Property CText25() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText25FieldName))
            End Get
        End Property

        Public ReadOnly Property CText26() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText26FieldName))
            End Get
        End Property

        Public ReadOnly Property CText27() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText27FieldName))
            End Get
        End Property

        Public ReadOnly Property CText28() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText28FieldName))
            End Get
        End Property

        Public ReadOnly Property CText29() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText29FieldName))
            End Get
        End Property

        Public ReadOnly Property CText3() As OperandProperty
            Get
                ' Sits after CText29 and before CText30.
                Return New OperandProperty(GetNestedName(CText3FieldName))
            End Get
        End Property

        Public ReadOnly Property CText30() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText30FieldName))
            End Get
        End Property

        Public ReadOnly Property CText31() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText31FieldName))
            End Get
        End Property

        Public ReadOnly Property CText32() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText32FieldName))
            End Get
        End Property

        Public ReadOnly Property CText33() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText33FieldName))
            End Get
        End Property

        Public ReadOnly Property CText34() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText34FieldName))
            End Get
        End Property

        Public ReadOnly Property CText35() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText35FieldName))
            End Get
        End Property

        Public ReadOnly Property CText36() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText36FieldName))
            End Get
        End Property

        Public ReadOnly Property CText37() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText37FieldName))
            End Get
        End Property

        Public ReadOnly Property CText38() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText38FieldName))
            End Get
        End Property

        Public ReadOnly Property CText39() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText39FieldName))
            End Get
        End Property

        Public ReadOnly Property CText4() As OperandProperty
            Get
                ' Sits after CText39 and before CText40.
                Return New OperandProperty(GetNestedName(CText4FieldName))
            End Get
        End Property

        Public ReadOnly Property CText40() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText40FieldName))
            End Get
        End Property

        Public ReadOnly Property CText41() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText41FieldName))
            End Get
        End Property

        Public ReadOnly Property CText42() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText42FieldName))
            End Get
        End Property

        Public ReadOnly Property CText43() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText43FieldName))
            End Get
        End Property

        Public ReadOnly Property CText44() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText44FieldName))
            End Get
        End Property

        Public ReadOnly Property CText45() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText45FieldName))
            End Get
        End Property

        Public ReadOnly Property CText46() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText46FieldName))
            End Get
        End Property

        Public ReadOnly Property CText47() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText47FieldName))
            End Get
        End Property

        Public ReadOnly Property CText48() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText48FieldName))
            End Get
        End Property

        Public ReadOnly Property CText49() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText49FieldName))
            End Get
        End Property

        Public ReadOnly Property CText5() As OperandProperty
            Get
                ' Sits after CText49 and before CText50.
                Return New OperandProperty(GetNestedName(CText5FieldName))
            End Get
        End Property

        Public ReadOnly Property CText50() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText50FieldName))
            End Get
        End Property

        Public ReadOnly Property CText51() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText51FieldName))
            End Get
        End Property

        Public ReadOnly Property CText52() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText52FieldName))
            End Get
        End Property

        Public ReadOnly Property CText53() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText53FieldName))
            End Get
        End Property

        Public ReadOnly Property CText54() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText54FieldName))
            End Get
        End Property

        Public ReadOnly Property CText55() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText55FieldName))
            End Get
        End Property

        Public ReadOnly Property CText56() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText56FieldName))
            End Get
        End Property

        Public ReadOnly Property CText57() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText57FieldName))
            End Get
        End Property

        Public ReadOnly Property CText58() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText58FieldName))
            End Get
        End Property

        Public ReadOnly Property CText59() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText59FieldName))
            End Get
        End Property

        Public ReadOnly Property CText6() As OperandProperty
            Get
                ' Sits after CText59 and before CText60.
                Return New OperandProperty(GetNestedName(CText6FieldName))
            End Get
        End Property

        Public ReadOnly Property CText60() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText60FieldName))
            End Get
        End Property

        Public ReadOnly Property CText61() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText61FieldName))
            End Get
        End Property

        Public ReadOnly Property CText62() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText62FieldName))
            End Get
        End Property

        Public ReadOnly Property CText63() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText63FieldName))
            End Get
        End Property

        Public ReadOnly Property CText64() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText64FieldName))
            End Get
        End Property

        Public ReadOnly Property CText65() As OperandProperty
            Get
                ' Highest text number, placed between CText64 and CText7; there is no CText66
                ' operand, matching the 65 text properties.
                Return New OperandProperty(GetNestedName(CText65FieldName))
            End Get
        End Property

        Public ReadOnly Property CText7() As OperandProperty
            Get
                ' Sits after CText65 and before CText8.
                Return New OperandProperty(GetNestedName(CText7FieldName))
            End Get
        End Property

        Public ReadOnly Property CText8() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CText8FieldName))
            End Get
        End Property

        Public ReadOnly Property CText9() As OperandProperty
            Get
                ' Last operand in the class.
                Return New OperandProperty(GetNestedName(CText9FieldName))
            End Get
        End Property

        ''' <summary>
        ''' These constants are plain strings. Renaming a property does not update them, so each one
        ''' must be kept equal to its property name by hand.
        ''' </summary>
        Public Const fConsultationGUIDFieldName As String = "fConsultationGUID"
        ''' <summary>
        ''' This name is the alias, not the database column. The column carries the same text only
        ''' because the Persistent attribute gives it that name.
        ''' </summary>
        Public Const ConsultationGUIDFieldName As String = "ConsultationGUID"
        ''' <summary>
        ''' Must stay equal to "AppointmentGUID", the name the AppointmentGUID setter passes to
        ''' SetPropertyValue.
        ''' </summary>
        Public Const AppointmentGUIDFieldName As String = "AppointmentGUID"
        ''' <summary>
        ''' The constants follow the same string order as the operands above, so the lists can be
        ''' compared line by line.
        ''' </summary>
        Public Const CBool1FieldName As String = "CBool1"
        ''' <summary>
        ''' Follows CBool1FieldName in the same string order as the operands.
        ''' </summary>
        Public Const CBool10FieldName As String = "CBool10"
        Public Const CBool100FieldName As String = "CBool100"
        Public Const CBool101FieldName As String = "CBool101"
        Public Const CBool102FieldName As String = "CBool102"
        Public Const CBool103FieldName As String = "CBool103"
        Public Const CBool104FieldName As String = "CBool104"
        Public Const CBool105FieldName As String = "CBool105"
        Public Const CBool106FieldName As String = "CBool106"
        Public Const CBool107FieldName As String = "CBool107"
        Public Const CBool108FieldName As String = "CBool108"
        Public Const CBool109FieldName As String = "CBool109"
        Public Const CBool11FieldName As String = "CBool11"
        Public Const CBool110FieldName As String = "CBool110"
        Public Const CBool111FieldName As String = "CBool111"
        Public Const CBool112FieldName As String = "CBool112"
        Public Const CBool113FieldName As String = "CBool113"
        Public Const CBool114FieldName As String = "CBool114"
        Public Const CBool115FieldName As String = "CBool115"
        Public Const CBool116FieldName As String = "CBool116"
        Public Const CBool117FieldName As String = "CBool117"
        Public Const CBool118FieldName As String = "CBool118"
        Public Const CBool119FieldName As String = "CBool119"
        Public Const CBool12FieldName As String = "CBool12"
        Public Const CBool120FieldName As String = "CBool120"
        Public Const CBool121FieldName As String = "CBool121"
        Public Const CBool122FieldName As String = "CBool122"
        Public Const CBool123FieldName As String = "CBool123"
        Public Const CBool124FieldName As String = "CBool124"
        Public Const CBool125FieldName As String = "CBool125"
        Public Const CBool126FieldName As String = "CBool126"
        Public Const CBool127FieldName As String = "CBool127"
        Public Const CBool128FieldName As String = "CBool128"
        Public Const CBool129FieldName As String = "CBool129"
        Public Const CBool13FieldName As String = "CBool13"
        Public Const CBool130FieldName As String = "CBool130"
        Public Const CBool131FieldName As String = "CBool131"
        Public Const CBool132FieldName As String = "CBool132"
        Public Const CBool133FieldName As String = "CBool133"
        Public Const CBool134FieldName As String = "CBool134"
        Public Const CBool135FieldName As String = "CBool135"
        Public Const CBool136FieldName As String = "CBool136"
        Public Const CBool137FieldName As String = "CBool137"
        Public Const CBool138FieldName As String = "CBool138"
        Public Const CBool139FieldName As String = "CBool139"
        Public Const CBool14FieldName As String = "CBool14"
        ''' <summary>
        ''' Constant for the highest flag, placed between the CBool14 and CBool15 constants.
        ''' </summary>
        Public Const CBool140FieldName As String = "CBool140"
        Public Const CBool15FieldName As String = "CBool15"
        Public Const CBool16FieldName As String = "CBool16"
        Public Const CBool17FieldName As String = "CBool17"
        Public Const CBool18FieldName As String = "CBool18"
        Public Const CBool19FieldName As String = "CBool19"
        ''' <summary>
        ''' Appears only after the CBool19 constant, matching where the CBool2 operand sits.
        ''' </summary>
        Public Const CBool2FieldName As String = "CBool2"
        Public Const CBool20FieldName As String = "CBool20"
        Public Const CBool21FieldName As String = "CBool21"
        Public Const CBool22FieldName As String = "CBool22"
        Public Const CBool23FieldName As String = "CBool23"
        Public Const CBool24FieldName As String = "CBool24"
        Public Const CBool25FieldName As String = "CBool25"
        Public Const CBool26FieldName As String = "CBool26"
        Public Const CBool27FieldName As String = "CBool27"
        Public Const CBool28FieldName As String = "CBool28"
        Public Const CBool29FieldName As String = "CBool29"
        Public Const CBool3FieldName As String = "CBool3"
        Public Const CBool30FieldName As String = "CBool30"
        Public Const CBool31FieldName As String = "CBool31"
        Public Const CBool32FieldName As String = "CBool32"
        Public Const CBool33FieldName As String = "CBool33"
        Public Const CBool34FieldName As String = "CBool34"
        Public Const CBool35FieldName As String = "CBool35"
        Public Const CBool36FieldName As String = "CBool36"
        Public Const CBool37FieldName As String = "CBool37"
        Public Const CBool38FieldName As String = "CBool38"
        Public Const CBool39FieldName As String = "CBool39"
        Public Const CBool4FieldName As String = "CBool4"
        Public Const CBool40FieldName As String = "CBool40"
        Public Const CBool41FieldName As String = "CBool41"
        Public Const CBool42FieldName As String = "CBool42"
        Public Const CBool43FieldName As String = "CBool43"
        Public Const CBool44FieldName As String = "CBool44"
        Public Const CBool45FieldName As String = "CBool45"
        Public Const CBool46FieldName As String = "CBool46"
        Public Const CBool47FieldName As String = "CBool47"
        Public Const CBool48FieldName As String = "CBool48"
        Public Const CBool49FieldName As String = "CBool49"
        Public Const CBool5FieldName As String = "CBool5"
        Public Const CBool50FieldName As String = "CBool50"
        Public Const CBool51FieldName As String = "CBool51"
        Public Const CBool52FieldName As String = "CBool52"
        Public Const CBool53FieldName As String = "CBool53"
        Public Const CBool54FieldName As String = "CBool54"
        Public Const CBool55FieldName As String = "CBool55"
        Public Const CBool56FieldName As String = "CBool56"
        Public Const CBool57FieldName As String = "CBool57"
        Public Const CBool58FieldName As String = "CBool58"
        Public Const CBool59FieldName As String = "CBool59"
        Public Const CBool6FieldName As String = "CBool6"
        Public Const CBool60FieldName As String = "CBool60"
        Public Const CBool61FieldName As String = "CBool61"
        Public Const CBool62FieldName As String = "CBool62"
        Public Const CBool63FieldName As String = "CBool63"
        Public Const CBool64FieldName As String = "CBool64"
        Public Const CBool65FieldName As String = "CBool65"
        Public Const CBool66FieldName As String = "CBool66"
        Public Const CBool67FieldName As String = "CBool67"
        Public Const CBool68FieldName As String = "CBool68"
        Public Const CBool69FieldName As String = "CBool69"
        Public Const CBool7FieldName As String = "CBool7"
        Public Const CBool70FieldName As String = "CBool70"
        Public Const CBool71FieldName As String = "CBool71"
        Public Const CBool72FieldName As String = "CBool72"
        Public Const CBool73FieldName As String = "CBool73"
        Public Const CBool74FieldName As String = "CBool74"
        Public Const CBool75FieldName As String = "CBool75"
        Public Const CBool76FieldName As String = "CBool76"
        Public Const CBool77FieldName As String = "CBool77"
        Public Const CBool78FieldName As String = "CBool78"
        Public Const CBool79FieldName As String = "CBool79"
        Public Const CBool8FieldName As String = "CBool8"
        Public Const CBool80FieldName As String = "CBool80"
        Public Const CBool81FieldName As String = "CBool81"
        Public Const CBool82FieldName As String = "CBool82"
        Public Const CBool83FieldName As String = "CBool83"
        Public Const CBool84FieldName As String = "CBool84"
        Public Const CBool85FieldName As String = "CBool85"
        Public Const CBool86FieldName As String = "CBool86"
        Public Const CBool87FieldName As String = "CBool87"
        Public Const CBool88FieldName As String = "CBool88"
        Public Const CBool89FieldName As String = "CBool89"
        Public Const CBool9FieldName As String = "CBool9"
        Public Const CBool90FieldName As String = "CBool90"
        Public Const CBool91FieldName As String = "CBool91"
        Public Const CBool92FieldName As String = "CBool92"
        Public Const CBool93FieldName As String = "CBool93"
        Public Const CBool94FieldName As String = "CBool94"
        Public Const CBool95FieldName As String = "CBool95"
        Public Const CBool96FieldName As String = "CBool96"
        Public Const CBool97FieldName As String = "CBool97"
        Public Const CBool98FieldName As String = "CBool98"
        ''' <summary>
        ''' Last flag constant; the numeric constants start next.
        ''' </summary>
        Public Const CBool99FieldName As String = "CBool99"
        ''' <summary>
        ''' First numeric constant, directly after CBool99FieldName.
        ''' </summary>
        Public Const CNumeric1FieldName As String = "CNumeric1"
        Public Const CNumeric10FieldName As String = "CNumeric10"
        Public Const CNumeric11FieldName As String = "CNumeric11"
        Public Const CNumeric12FieldName As String = "CNumeric12"
        Public Const CNumeric13FieldName As String = "CNumeric13"
        Public Const CNumeric14FieldName As String = "CNumeric14"
        Public Const CNumeric15FieldName As String = "CNumeric15"
        Public Const CNumeric16FieldName As String = "CNumeric16"
        Public Const CNumeric17FieldName As String = "CNumeric17"
        Public Const CNumeric18FieldName As String = "CNumeric18"
        Public Const CNumeric19FieldName As String = "CNumeric19"
        Public Const CNumeric2FieldName As String = "CNumeric2"
        Public Const CNumeric20FieldName As String = "CNumeric20"
        Public Const CNumeric21FieldName As String = "CNumeric21"
        Public Const CNumeric22FieldName As String = "CNumeric22"
        Public Const CNumeric23FieldName As String = "CNumeric23"
        Public Const CNumeric24FieldName As String = "CNumeric24"
        Public Const CNumeric25FieldName As String = "CNumeric25"
        Public Const CNumeric26FieldName As String = "CNumeric26"
        Public Const CNumeric27FieldName As String = "CNumeric27"
        Public Const CNumeric28FieldName As String = "CNumeric28"
        Public Const CNumeric29FieldName As String = "CNumeric29"
        Public Const CNumeric3FieldName As String = "CNumeric3"
        Public Const CNumeric30FieldName As String = "CNumeric30"
        Public Const CNumeric31FieldName As String = "CNumeric31"
        Public Const CNumeric32FieldName As String = "CNumeric32"
        Public Const CNumeric33FieldName As String = "CNumeric33"
        Public Const CNumeric34FieldName As String = "CNumeric34"
        Public Const CNumeric35FieldName As String = "CNumeric35"
        Public Const CNumeric36FieldName As String = "CNumeric36"
        Public Const CNumeric37FieldName As String = "CNumeric37"
        Public Const CNumeric38FieldName As String = "CNumeric38"
        Public Const CNumeric39FieldName As String = "CNumeric39"
        Public Const CNumeric4FieldName As String = "CNumeric4"
        Public Const CNumeric40FieldName As String = "CNumeric40"
        Public Const CNumeric41FieldName As String = "CNumeric41"
        Public Const CNumeric42FieldName As String = "CNumeric42"
        Public Const CNumeric43FieldName As String = "CNumeric43"
        Public Const CNumeric44FieldName As String = "CNumeric44"
        Public Const CNumeric45FieldName As String = "CNumeric45"
        Public Const CNumeric46FieldName As String = "CNumeric46"
        Public Const CNumeric47FieldName As String = "CNumeric47"
        Public Const CNumeric48FieldName As String = "CNumeric48"
        Public Const CNumeric49FieldName As String = "CNumeric49"
        Public Const CNumeric5FieldName As String = "CNumeric5"
        Public Const CNumeric50FieldName As String = "CNumeric50"
        Public Const CNumeric51FieldName As String = "CNumeric51"
        Public Const CNumeric52FieldName As String = "CNumeric52"
        Public Const CNumeric53FieldName As String = "CNumeric53"
        Public Const CNumeric54FieldName As String = "CNumeric54"
        Public Const CNumeric55FieldName As String = "CNumeric55"
        Public Const CNumeric56FieldName As String = "CNumeric56"
        Public Const CNumeric57FieldName As String = "CNumeric57"
        Public Const CNumeric58FieldName As String = "CNumeric58"
        Public Const CNumeric59FieldName As String = "CNumeric59"
        Public Const CNumeric6FieldName As String = "CNumeric6"
        Public Const CNumeric60FieldName As String = "CNumeric60"
        Public Const CNumeric61FieldName As String = "CNumeric61"
        Public Const CNumeric62FieldName As String = "CNumeric62"
        Public Const CNumeric63FieldName As String = "CNumeric63"
        Public Const CNumeric64FieldName As String = "CNumeric64"
        Public Const CNumeric65FieldName As String = "CNumeric65"
        Public Const CNumeric66FieldName As String = "CNumeric66"
        Public Const CNumeric67FieldName As String = "CNumeric67"
        Public Const CNumeric68FieldName As String = "CNumeric68"
        Public Const CNumeric69FieldName As String = "CNumeric69"
        Public Const CNumeric7FieldName As String = "CNumeric7"
        ''' <summary>
        ''' Sits between the CNumeric7 and CNumeric8 constants.
        ''' </summary>
        Public Const CNumeric70FieldName As String = "CNumeric70"
        Public Const CNumeric8FieldName As String = "CNumeric8"
        ''' <summary>
        ''' Last numeric constant; the text constants follow.
        ''' </summary>
        Public Const CNumeric9FieldName As String = "CNumeric9"
        ''' <summary>
        ''' Holds the same text TextFieldsAreEmpty builds for i = 1. That method formats its own
        ''' names and does not read these constants, so changing one leaves the other as it was.
        ''' </summary>
        Public Const CText1FieldName As String = "CText1"
        Public Const CText10FieldName As String = "CText10"
        Public Const CText11FieldName As String = "CText11"
        Public Const CText12FieldName As String = "CText12"
        Public Const CText13FieldName As String = "CText13"
        Public Const CText14FieldName As String = "CText14"
        Public Const CText15FieldName As String = "CText15"
        Public Const CText16FieldName As String = "CText16"
        Public Const CText17FieldName As String = "CText17"
        Public Const CText18FieldName As String = "CText18"
        Public Const CText19FieldName As String = "CText19"
        Public Const CText2FieldName As String = "CText2"
        Public Const CText20FieldName As String = "CText20"
        Public Const CText21FieldName As String = "CText21"
        Public Const CText22FieldName As String = "CText22"
        Public Const CText23FieldName As String = "CText23"
        Public Const CText24FieldName As String = "CText24"
        Public Const CText25FieldName As String = "CText25"
        Public Const CText26FieldName As String = "CText26"
        Public Const CText27FieldName As String = "CText27"
        Public Const CText28FieldName As String = "CText28"
        Public Const CText29FieldName As String = "CText29"
        Public Const CText3FieldName As String = "CText3"
        Public Const CText30FieldName As String = "CText30"
        Public Const CText31FieldName As String = "CText31"
        Public Const CText32FieldName As String = "CText32"
        Public Const CText33FieldName As String = "CText33"
        Public Const CText34FieldName As String = "CText34"
        Public Const CText35FieldName As String = "CText35"
        Public Const CText36FieldName As String = "CText36"
        Public Const CText37FieldName As String = "CText37"
        Public Const CText38FieldName As String = "CText38"
        Public Const CText39FieldName As String = "CText39"
        Public Const CText4FieldName As String = "CText4"
        Public Const CText40FieldName As String = "CText40"
        Public Const CText41FieldName As String = "CText41"
        Public Const CText42FieldName As String = "CText42"
        Public Const CText43FieldName As String = "CText43"
        Public Const CText44FieldName As String = "CText44"
        Public Const CText45FieldName As String = "CText45"
        Public Const CText46FieldName As String = "CText46"
        Public Const CText47FieldName As String = "CText47"
        Public Const CText48FieldName As String = "CText48"
        Public Const CText49FieldName As String = "CText49"
        Public Const CText5FieldName As String = "CText5"
        Public Const CText50FieldName As String = "CText50"
        Public Const CText51FieldName As String = "CText51"
        Public Const CText52FieldName As String = "CText52"
        Public Const CText53FieldName As String = "CText53"
        Public Const CText54FieldName As String = "CText54"
        Public Const CText55FieldName As String = "CText55"
        Public Const CText56FieldName As String = "CText56"
        Public Const CText57FieldName As String = "CText57"
        Public Const CText58FieldName As String = "CText58"
        Public Const CText59FieldName As String = "CText59"
        Public Const CText6FieldName As String = "CText6"
        Public Const CText60FieldName As String = "CText60"
        Public Const CText61FieldName As String = "CText61"
        Public Const CText62FieldName As String = "CText62"
        Public Const CText63FieldName As String = "CText63"
        Public Const CText64FieldName As String = "CText64"
        ''' <summary>
        ''' Matches the name TextFieldsAreEmpty builds on its last pass, i = 65.
        ''' </summary>
        Public Const CText65FieldName As String = "CText65"
        Public Const CText7FieldName As String = "CText7"
        Public Const CText8FieldName As String = "CText8"
        ''' <summary>
        ''' Last constant in the class, after CText8FieldName.
        ''' </summary>
        Public Const CText9FieldName As String = "CText9"
    End Class
End Class
