Imports DevExpress.Xpo

''' <summary>
''' Persistent record owned by one Client, made of free-purpose slots: 80 long texts (HText1 to
''' HText80), 90 decimals (HNumeric1 to HNumeric90), 40 dates (HDate1 to HDate40) and 115 yes/no
''' flags (HBool1 to HBool115), plus a GUID key. Nothing in this class gives a slot a meaning, so
''' reusing or renumbering a slot changes what rows already stored mean. Each slot is its own
''' column. Adding one takes a property here, a matching constant and operand in FieldsClass, and a
''' schema update.
''' </summary>
Public Class ClientHistory
    Inherits MPBaseObject
    ''' <summary>
    ''' Binds the object to the process-wide default session. Objects linked through Client must
    ''' belong to the same session as this record. Code working with an explicit session or unit of
    ''' work should use the other constructor.
    ''' </summary>
    Public Sub New()
        ' DefaultSession is a static member of XPO's Session class. Every ClientHistory built
        ' through this constructor, from any part of the program, therefore joins one shared
        ' session, and its row is written only when that session commits or the object is saved
        ' through it. A record made here and a Client loaded inside a separate UnitOfWork belong
        ' to different sessions, which is the mix the summary above rules out for the Client
        ' reference.
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' XPO uses this constructor when it loads rows. Callers that create records inside a specific
    ''' session or unit of work use it as well.
    ''' </summary>
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        ' This class does not check the argument, so what a Nothing session leads to is decided by
        ' MPBaseObject and XPO. The object stays in the session passed here for its whole
        ' lifetime. That session decides which commit writes its row, which identity map holds it,
        ' and which Client objects it can be linked to.
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' XPO calls this only for objects created in code, never for rows loaded from the database. So
    ''' each record gets its GUID once, and a loaded record keeps the key it was stored with.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        ' Base initialization runs first, so whatever it sets up is in place before the key is
        ' assigned.
        MyBase.AfterConstruction()
        ' This is the only place the key gets a value, because it is not generated automatically.
        ' Without it every new record would keep Guid.Empty, and the second insert would collide
        ' on the primary key. The field is assigned directly, with no change notification, which
        ' is enough for an object that has never been saved.
        fClientHistoryGUID = Guid.NewGuid()
    End Sub

    ''' <summary>
    ''' Primary key, stored in column ClientHistoryGUID. The persistent member is the field, not a
    ''' property, so nothing outside this class can overwrite the key.
    ''' </summary>
    <Key(), Persistent("ClientHistoryGUID")>
    Private fClientHistoryGUID As Guid
    ''' <summary>
    ''' The alias lets criteria and sorting use the public name ClientHistoryGUID while XPO reads
    ''' and writes the private field. The property has no setter, so the key cannot be changed from
    ''' outside the class.
    ''' </summary>
    <PersistentAlias("fClientHistoryGUID")>
    Public ReadOnly Property ClientHistoryGUID() As Guid
        Get
            ' For an object created in code this is the value AfterConstruction generated. For a
            ' loaded object it is the stored key. Reading it costs no query, because the key field
            ' is filled with the rest of the row. Two loaded objects with equal ClientHistoryGUID
            ' values stand for the same row, whether or not they are the same .NET object.
            Return fClientHistoryGUID
        End Get
    End Property

    ''' <summary>
    ''' Backing field for the owning client. Always assign through the Client property so XPO sees
    ''' the change.
    ''' </summary>
    Private _client As Client
    ''' <summary>
    ''' The reference is stored in column ClientGUID. The association name must be spelled
    ''' identically on the collection side in Client, or XPO cannot pair the two ends. Assigning
    ''' Nothing leaves the record without an owner, and the column holds null.
    ''' </summary>
    <Persistent("ClientGUID"), Association("Client-ClientHistory")>
    Public Property Client() As Client
        Get
            ' Nothing while the record is not attached to a client.
            Return _client
        End Get
        Set(ByVal value As Client)
            ' SetPropertyValue compares the old and new value, writes the field, marks the object
            ' modified and raises the change event. Because Client takes part in an association,
            ' XPO also keeps the client's collection on the other end in step. Writing _client
            ' directly would skip all of that. The name string must equal the property name.
            MyBase.SetPropertyValue(Of Client)("Client", _client, value)

        End Set
    End Property


    ''' <summary>
    ''' Size(-1) removes the length limit, so the column gets the provider's unlimited text type.
    ''' Delayed keeps the value out of the normal row fetch. It is read from the database the first
    ''' time the getter runs, with one query per property per object. Reading many text slots across
    ''' many records therefore costs many round trips. The True argument means only delayed values
    ''' that were changed are written back on save.
    ''' </summary>
    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText1() As String
        Get
            ' There is no backing field, because XPO holds the value itself under the name given
            ' here. That name must match the property name exactly, or the getter and setter no
            ' longer reach this column. A slot that was never written reads as Nothing, not an
            ' empty string.
            Return GetDelayedPropertyValue(Of String)("HText1")
        End Get
        Set(ByVal value As String)
            ' The value goes through XPO rather than a field so the change is tracked and written
            ' on commit.
            SetDelayedPropertyValue(Of String)("HText1", value)
        End Set
    End Property

    ''' <summary>
    ''' Each text slot loads on its own. Reading HText1 does not fetch this one or any other
    ''' neighbour.
    ''' </summary>
    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText2() As String
        Get
            ' On a loaded record, the first read of HText2 issues its own query, even if HText1
            ' was read a moment before. A second read of HText2 on the same object returns the
            ' value already fetched, without another round trip.
            Return GetDelayedPropertyValue(Of String)("HText2")
        End Get
        Set(ByVal value As String)
            ' Assigning an empty string stores "", which is not the same as Nothing. After a
            ' commit the column holds an empty value. A later null test on HText2 then no longer
            ' matches this record, even though the slot shows no text.
            SetDelayedPropertyValue(Of String)("HText2", value)
        End Set
    End Property

    ''' <summary>
    ''' Names run without gaps from HText1 to HText80. A loop building "HText" &amp; n for n from 1
    ''' to 80 reaches every text slot and no other member.
    ''' </summary>
    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText3() As String
        Get
            ' The string is looked up at run time. A typo such as "HText33" in this getter would
            ' still compile, and the getter would quietly read slot 33 while the setter kept
            ' writing slot 3. Getter and setter of one slot must carry the same name string.
            Return GetDelayedPropertyValue(Of String)("HText3")
        End Get
        Set(ByVal value As String)
            ' XPO holds the value, not a private field. Code inside this class therefore cannot
            ' read or write HText3 except through these calls. There is no field that could bypass
            ' change tracking, unlike the numeric, date and flag slots further down, which each
            ' keep a field.
            SetDelayedPropertyValue(Of String)("HText3", value)
        End Set
    End Property

    ''' <summary>
    ''' Without Delayed, a text slot would join the normal row fetch, and every load of a
    ''' ClientHistory would carry that unlimited text even when nobody reads it. Such a slot would
    ''' also need a backing field and SetPropertyValue, the way the numeric slots are written, in
    ''' place of the delayed calls.
    ''' </summary>
    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText4() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText4")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText4", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText5() As String
        Get
            ' Worked cost: showing HText1 to HText5 for 20 loaded records makes 5 × 20 = 100
            ' separate queries, one per slot per record. They come on top of the query that loaded
            ' the rows.
            Return GetDelayedPropertyValue(Of String)("HText5")
        End Get
        Set(ByVal value As String)
            ' Only the slot assigned here becomes a changed delayed value. If HText5 is the only
            ' text slot written since loading, a save writes HText5 and leaves the other 79 text
            ' columns out of the update.
            SetDelayedPropertyValue(Of String)("HText5", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText6() As String
        Get
            ' A copy such as target.HText6 = source.HText6 triggers the lazy load on the source
            ' object and marks the slot changed on the target. The string carries no link between
            ' the two objects, so they may belong to different sessions.
            Return GetDelayedPropertyValue(Of String)("HText6")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText6", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText7() As String
        Get
            ' This getter does not trim, pad or otherwise alter the text. The string comes back as
            ' XPO returns it, leading or trailing spaces and line breaks included.
            Return GetDelayedPropertyValue(Of String)("HText7")
        End Get
        Set(ByVal value As String)
            ' No length check runs before the value reaches XPO. With Size(-1) on the attribute, a
            ' very long string is passed through as is. Any limit that applies comes from the
            ' database column type, not from this class.
            SetDelayedPropertyValue(Of String)("HText7", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText8() As String
        Get
            ' Reading this slot in a loop over many records triggers one load per record. Code
            ' that only needs to know whether HText8 is filled can put that test into a criterion
            ' through Fields.HText8. The criterion is evaluated in the query, without loading each
            ' value into its object.
            Return GetDelayedPropertyValue(Of String)("HText8")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText8", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText9() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText9")
        End Get
        Set(ByVal value As String)
            ' The setter has no early return of its own. Any decision to skip an unchanged value
            ' is left to SetDelayedPropertyValue.
            SetDelayedPropertyValue(Of String)("HText9", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText10() As String
        Get
            ' Each getter reads only its own slot. HText10 and HText1 start with the same
            ' characters, but the lookup matches the whole string, so reading one never touches
            ' the other.
            Return GetDelayedPropertyValue(Of String)("HText10")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText10", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText11() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText11")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText11", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText12() As String
        Get
            ' The property type is String. A caller that puts this value into a numeric variable
            ' relies on conversion at the call site, so text that is not a number fails there, in
            ' the caller, and not inside this getter.
            Return GetDelayedPropertyValue(Of String)("HText12")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText12", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText13() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText13")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText13", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText14() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText14")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText14", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText15() As String
        Get
            ' The delayed value is held per object. Two ClientHistory objects loaded for the same
            ' row in two different sessions each keep their own copy of HText15, and each loads it
            ' separately.
            Return GetDelayedPropertyValue(Of String)("HText15")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText15", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText16() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText16")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText16", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText17() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText17")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText17", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText18() As String
        Get
            ' An object created in code and not yet saved has no stored row behind it. The value
            ' read here is whatever was last assigned to the slot, or Nothing if it was never
            ' assigned.
            Return GetDelayedPropertyValue(Of String)("HText18")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText18", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText19() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText19")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText19", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText20() As String
        Get
            ' The type argument must match the property type. Changing the column to another type
            ' would mean changing the property type, this String argument and the setter's
            ' argument together.
            Return GetDelayedPropertyValue(Of String)("HText20")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText20", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText21() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText21")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText21", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText22() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText22")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText22", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText23() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText23")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText23", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText24() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText24")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText24", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText25() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText25")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText25", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText26() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText26")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText26", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText27() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText27")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText27", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText28() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText28")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText28", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText29() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText29")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText29", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText30() As String
        Get
            ' Delayed values load per object and per slot, so the order in which a caller reads
            ' them does not change the cost. Reading HText30 and then HText29 costs the same two
            ' queries as the reverse order.
            Return GetDelayedPropertyValue(Of String)("HText30")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText30", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText31() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText31")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText31", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText32() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText32")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText32", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText33() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText33")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText33", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText34() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText34")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText34", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText35() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText35")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText35", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText36() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText36")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText36", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText37() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText37")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText37", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText38() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText38")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText38", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText39() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText39")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText39", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText40() As String
        Get
            ' Worked contrast: reading all 80 text slots of one record costs 80 single-column
            ' queries. Every numeric, date and flag slot of the same record arrived with the
            ' initial row at no extra cost.
            Return GetDelayedPropertyValue(Of String)("HText40")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText40", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText41() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText41")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText41", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText42() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText42")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText42", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText43() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText43")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText43", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText44() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText44")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText44", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText45() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText45")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText45", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText46() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText46")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText46", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText47() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText47")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText47", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText48() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText48")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText48", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText49() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText49")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText49", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText50() As String
        Get
            ' Code that reads this property once per record, such as a list bound to many
            ' ClientHistory objects, loads HText50 for each record it displays, one query per
            ' record, because every value comes through this getter.
            Return GetDelayedPropertyValue(Of String)("HText50")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText50", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText51() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText51")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText51", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText52() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText52")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText52", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText53() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText53")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText53", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText54() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText54")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText54", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText55() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText55")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText55", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText56() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText56")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText56", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText57() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText57")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText57", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText58() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText58")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText58", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText59() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText59")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText59", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText60() As String
        Get
            ' .NET strings are immutable, so the value returned here can be handed to other code,
            ' and that code cannot change what XPO holds through it. A change only counts once a
            ' new string comes back through the setter.
            Return GetDelayedPropertyValue(Of String)("HText60")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText60", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText61() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText61")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText61", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText62() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText62")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText62", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText63() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText63")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText63", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText64() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText64")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText64", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText65() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText65")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText65", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText66() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText66")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText66", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText67() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText67")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText67", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText68() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText68")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText68", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText69() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText69")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText69", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText70() As String
        Get
            ' VB's = operator on strings treats Nothing and "" as equal. The check HText70 = "" in
            ' VB code is therefore True for both an unwritten slot and an empty one. The same test
            ' written as an XPO criterion matches only the empty string.
            Return GetDelayedPropertyValue(Of String)("HText70")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText70", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText71() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText71")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText71", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText72() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText72")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText72", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText73() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText73")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText73", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText74() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText74")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText74", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText75() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText75")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText75", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText76() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText76")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText76", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText77() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText77")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText77", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText78() As String
        Get
            Return GetDelayedPropertyValue(Of String)("HText78")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText78", value)
        End Set
    End Property

    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText79() As String
        Get
            ' String.IsNullOrEmpty(HText79) covers both an unwritten slot and one set to "" in
            ' code. It does not cover a value made only of spaces. String.IsNullOrWhiteSpace
            ' covers that case as well.
            Return GetDelayedPropertyValue(Of String)("HText79")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText79", value)
        End Set
    End Property

    ''' <summary>
    ''' Last text slot. A new text slot needs the same two attributes, its own name string, and a
    ''' constant plus operand in FieldsClass. The text slots are the only delayed members; the
    ''' numeric, date and flag slots below all load with the row.
    ''' </summary>
    <DevExpress.Xpo.Size(-1), Delayed(True)>
    Public Property HText80() As String
        Get
            ' Any code that walks all public properties, such as a generic copy or export routine,
            ' reaches this getter as well. It then pays one delayed load for each of the 80 text
            ' slots it touches.
            Return GetDelayedPropertyValue(Of String)("HText80")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue(Of String)("HText80", value)
        End Set
    End Property

    ''' <summary>
    ''' Numeric slots keep their value in a plain field and load together with the row, unlike the
    ''' text slots. Decimal cannot be Nothing, so an unset slot reads 0 and cannot be told apart
    ''' from a stored zero.
    ''' </summary>
    Private fHNumeric1 As Decimal
    ''' <summary>
    ''' XPO persists a public read-write property like this without any attribute, and the column
    ''' takes the property name.
    ''' </summary>
    Public Property HNumeric1() As Decimal
        Get
            Return fHNumeric1
        End Get
        Set(ByVal value As Decimal)
            ' SetPropertyValue returns early when the new value equals the stored one, so writing
            ' the same number does not mark the record modified. The name string must match the
            ' property, or change notification reports the wrong member.
            SetPropertyValue(Of Decimal)("HNumeric1", fHNumeric1, value)
        End Set
    End Property

    ''' <summary>
    ''' Every numeric slot repeats this pattern, differing only in the field, the property and the
    ''' name string. All three must carry the same number, since a mismatch still compiles but
    ''' reports changes under another slot's name.
    ''' </summary>
    Private fHNumeric2 As Decimal
    Public Property HNumeric2() As Decimal
        Get
            ' The getter returns the field directly and never queries the database. The value was
            ' filled when the row was loaded, so reading all 90 numeric slots costs nothing beyond
            ' the original query.
            Return fHNumeric2
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric2", fHNumeric2, value)
        End Set
    End Property

    Private fHNumeric3 As Decimal
    Public Property HNumeric3() As Decimal
        Get
            Return fHNumeric3
        End Get
        Set(ByVal value As Decimal)
            ' Worked case: a record holds 1.1 and 1.10 is assigned. Decimal equality ignores
            ' trailing zeros, so the two values compare equal. The setter stops early, the record
            ' stays unmodified, and the field keeps the earlier value.
            SetPropertyValue(Of Decimal)("HNumeric3", fHNumeric3, value)
        End Set
    End Property

    Private fHNumeric4 As Decimal
    Public Property HNumeric4() As Decimal
        Get
            Return fHNumeric4
        End Get
        Set(ByVal value As Decimal)
            ' HNumeric4 += 1 reads through the getter and writes through this setter, so the
            ' increment is tracked like any other assignment. Decimal arithmetic that goes past
            ' Decimal.MaxValue throws OverflowException in the caller, before this setter is
            ' reached.
            SetPropertyValue(Of Decimal)("HNumeric4", fHNumeric4, value)
        End Set
    End Property

    Private fHNumeric5 As Decimal
    Public Property HNumeric5() As Decimal
        Get
            Return fHNumeric5
        End Get
        Set(ByVal value As Decimal)
            ' On a new record the field starts at 0, so assigning 0 is a no-op and does not mark
            ' the record modified. The inserted row still carries 0 for this column, because a
            ' save writes the object's values as they stand.
            SetPropertyValue(Of Decimal)("HNumeric5", fHNumeric5, value)
        End Set
    End Property

    Private fHNumeric6 As Decimal
    Public Property HNumeric6() As Decimal
        Get
            Return fHNumeric6
        End Get
        Set(ByVal value As Decimal)
            ' Assigning Nothing in VB gives Decimal's default of 0. HNumeric6 = Nothing therefore
            ' cannot produce a database null. It stores 0, like any other zero.
            SetPropertyValue(Of Decimal)("HNumeric6", fHNumeric6, value)
        End Set
    End Property

    Private fHNumeric7 As Decimal
    Public Property HNumeric7() As Decimal
        Get
            Return fHNumeric7
        End Get
        Set(ByVal value As Decimal)
            ' Decimal keeps exact decimal digits, so 0.1D + 0.2D equals 0.3D, which does not hold
            ' for Double. A Double passed in is converted to Decimal at the call site, and
            ' whatever rounding the Double already carried comes along into the slot.
            SetPropertyValue(Of Decimal)("HNumeric7", fHNumeric7, value)
        End Set
    End Property

    Private fHNumeric8 As Decimal
    Public Property HNumeric8() As Decimal
        Get
            Return fHNumeric8
        End Get
        Set(ByVal value As Decimal)
            ' No rounding is applied here. A value with more decimal places than the database
            ' column can keep is passed on unchanged, and the column type then decides what is
            ' kept.
            SetPropertyValue(Of Decimal)("HNumeric8", fHNumeric8, value)
        End Set
    End Property

    Private fHNumeric9 As Decimal
    Public Property HNumeric9() As Decimal
        Get
            Return fHNumeric9
        End Get
        Set(ByVal value As Decimal)
            ' Negative values pass through unchanged. Nothing in this class restricts sign or
            ' range, so any limits on a slot's values must be enforced by the code that assigns
            ' it.
            SetPropertyValue(Of Decimal)("HNumeric9", fHNumeric9, value)
        End Set
    End Property

    Private fHNumeric10 As Decimal
    Public Property HNumeric10() As Decimal
        Get
            Return fHNumeric10
        End Get
        Set(ByVal value As Decimal)
            ' SetPropertyValue takes the field by reference and updates it in place. The type
            ' argument must match the field's declared type, Decimal, or the call does not
            ' compile.
            SetPropertyValue(Of Decimal)("HNumeric10", fHNumeric10, value)
        End Set
    End Property

    Private fHNumeric11 As Decimal
    Public Property HNumeric11() As Decimal
        Get
            Return fHNumeric11
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric11", fHNumeric11, value)
        End Set
    End Property

    Private fHNumeric12 As Decimal
    Public Property HNumeric12() As Decimal
        Get
            Return fHNumeric12
        End Get
        Set(ByVal value As Decimal)
            ' Worked case: two assignments in a row, 5 and then 7, both pass the comparison, so
            ' both raise change notifications. The row written at commit holds only the last
            ' value, 7.
            SetPropertyValue(Of Decimal)("HNumeric12", fHNumeric12, value)
        End Set
    End Property

    Private fHNumeric13 As Decimal
    Public Property HNumeric13() As Decimal
        Get
            Return fHNumeric13
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric13", fHNumeric13, value)
        End Set
    End Property

    Private fHNumeric14 As Decimal
    Public Property HNumeric14() As Decimal
        Get
            Return fHNumeric14
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric14", fHNumeric14, value)
        End Set
    End Property

    Private fHNumeric15 As Decimal
    Public Property HNumeric15() As Decimal
        Get
            Return fHNumeric15
        End Get
        Set(ByVal value As Decimal)
            ' Because unset and zero look the same, summing a slot across records treats unfilled
            ' slots as 0. Totals stay unaffected, but averages drop. For example, slots holding
            ' 10, 20 and one unset slot average (10 + 20 + 0) / 3 = 10, not 15.
            SetPropertyValue(Of Decimal)("HNumeric15", fHNumeric15, value)
        End Set
    End Property

    Private fHNumeric16 As Decimal
    Public Property HNumeric16() As Decimal
        Get
            Return fHNumeric16
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric16", fHNumeric16, value)
        End Set
    End Property

    Private fHNumeric17 As Decimal
    Public Property HNumeric17() As Decimal
        Get
            Return fHNumeric17
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric17", fHNumeric17, value)
        End Set
    End Property

    Private fHNumeric18 As Decimal
    Public Property HNumeric18() As Decimal
        Get
            Return fHNumeric18
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric18", fHNumeric18, value)
        End Set
    End Property

    Private fHNumeric19 As Decimal
    Public Property HNumeric19() As Decimal
        Get
            Return fHNumeric19
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric19", fHNumeric19, value)
        End Set
    End Property

    Private fHNumeric20 As Decimal
    Public Property HNumeric20() As Decimal
        Get
            Return fHNumeric20
        End Get
        Set(ByVal value As Decimal)
            ' A comparison in VB such as HNumeric20 > HNumeric21 uses the fields as loaded and as
            ' edited in this object. It does not see values that other sessions commit after this
            ' record was loaded.
            SetPropertyValue(Of Decimal)("HNumeric20", fHNumeric20, value)
        End Set
    End Property

    Private fHNumeric21 As Decimal
    Public Property HNumeric21() As Decimal
        Get
            Return fHNumeric21
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric21", fHNumeric21, value)
        End Set
    End Property

    Private fHNumeric22 As Decimal
    Public Property HNumeric22() As Decimal
        Get
            Return fHNumeric22
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric22", fHNumeric22, value)
        End Set
    End Property

    Private fHNumeric23 As Decimal
    Public Property HNumeric23() As Decimal
        Get
            Return fHNumeric23
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric23", fHNumeric23, value)
        End Set
    End Property

    Private fHNumeric24 As Decimal
    Public Property HNumeric24() As Decimal
        Get
            Return fHNumeric24
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric24", fHNumeric24, value)
        End Set
    End Property

    Private fHNumeric25 As Decimal
    Public Property HNumeric25() As Decimal
        Get
            Return fHNumeric25
        End Get
        Set(ByVal value As Decimal)
            ' Math.Round and Decimal.Round use banker's rounding by default in .NET, so 2.5
            ' becomes 2 and 3.5 becomes 4 if callers round before assigning. The setter stores
            ' whatever value it receives.
            SetPropertyValue(Of Decimal)("HNumeric25", fHNumeric25, value)
        End Set
    End Property

    Private fHNumeric26 As Decimal
    Public Property HNumeric26() As Decimal
        Get
            Return fHNumeric26
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric26", fHNumeric26, value)
        End Set
    End Property

    Private fHNumeric27 As Decimal
    Public Property HNumeric27() As Decimal
        Get
            Return fHNumeric27
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric27", fHNumeric27, value)
        End Set
    End Property

    Private fHNumeric28 As Decimal
    Public Property HNumeric28() As Decimal
        Get
            Return fHNumeric28
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric28", fHNumeric28, value)
        End Set
    End Property

    Private fHNumeric29 As Decimal
    Public Property HNumeric29() As Decimal
        Get
            Return fHNumeric29
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric29", fHNumeric29, value)
        End Set
    End Property

    Private fHNumeric30 As Decimal
    Public Property HNumeric30() As Decimal
        Get
            Return fHNumeric30
        End Get
        Set(ByVal value As Decimal)
            ' The getter returns the field even while the record holds uncommitted edits. A read
            ' right after an assignment returns the new value before any save has happened.
            SetPropertyValue(Of Decimal)("HNumeric30", fHNumeric30, value)
        End Set
    End Property

    Private fHNumeric31 As Decimal
    Public Property HNumeric31() As Decimal
        Get
            Return fHNumeric31
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric31", fHNumeric31, value)
        End Set
    End Property

    Private fHNumeric32 As Decimal
    Public Property HNumeric32() As Decimal
        Get
            Return fHNumeric32
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric32", fHNumeric32, value)
        End Set
    End Property

    Private fHNumeric33 As Decimal
    Public Property HNumeric33() As Decimal
        Get
            Return fHNumeric33
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric33", fHNumeric33, value)
        End Set
    End Property

    Private fHNumeric34 As Decimal
    Public Property HNumeric34() As Decimal
        Get
            Return fHNumeric34
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric34", fHNumeric34, value)
        End Set
    End Property

    Private fHNumeric35 As Decimal
    Public Property HNumeric35() As Decimal
        Get
            Return fHNumeric35
        End Get
        Set(ByVal value As Decimal)
            ' Converting text into a number is the caller's job. Decimal.Parse follows the current
            ' culture, so "1,5" parses as 1.5 where the comma is the decimal separator and as 15
            ' where it groups thousands, all before the value reaches this setter.
            SetPropertyValue(Of Decimal)("HNumeric35", fHNumeric35, value)
        End Set
    End Property

    Private fHNumeric36 As Decimal
    Public Property HNumeric36() As Decimal
        Get
            Return fHNumeric36
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric36", fHNumeric36, value)
        End Set
    End Property

    Private fHNumeric37 As Decimal
    Public Property HNumeric37() As Decimal
        Get
            Return fHNumeric37
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric37", fHNumeric37, value)
        End Set
    End Property

    Private fHNumeric38 As Decimal
    Public Property HNumeric38() As Decimal
        Get
            Return fHNumeric38
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric38", fHNumeric38, value)
        End Set
    End Property

    Private fHNumeric39 As Decimal
    Public Property HNumeric39() As Decimal
        Get
            Return fHNumeric39
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric39", fHNumeric39, value)
        End Set
    End Property

    Private fHNumeric40 As Decimal
    Public Property HNumeric40() As Decimal
        Get
            Return fHNumeric40
        End Get
        Set(ByVal value As Decimal)
            ' No attribute names a column, so the column is HNumeric40. Renaming the property
            ' makes XPO look for a column under the new name and lose sight of the values stored
            ' under the old one.
            SetPropertyValue(Of Decimal)("HNumeric40", fHNumeric40, value)
        End Set
    End Property

    Private fHNumeric41 As Decimal
    Public Property HNumeric41() As Decimal
        Get
            Return fHNumeric41
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric41", fHNumeric41, value)
        End Set
    End Property

    Private fHNumeric42 As Decimal
    Public Property HNumeric42() As Decimal
        Get
            Return fHNumeric42
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric42", fHNumeric42, value)
        End Set
    End Property

    Private fHNumeric43 As Decimal
    Public Property HNumeric43() As Decimal
        Get
            Return fHNumeric43
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric43", fHNumeric43, value)
        End Set
    End Property

    Private fHNumeric44 As Decimal
    Public Property HNumeric44() As Decimal
        Get
            Return fHNumeric44
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric44", fHNumeric44, value)
        End Set
    End Property

    Private fHNumeric45 As Decimal
    Public Property HNumeric45() As Decimal
        Get
            Return fHNumeric45
        End Get
        Set(ByVal value As Decimal)
            ' Integer and Long values widen to Decimal without loss, because Decimal holds every
            ' Long exactly. HNumeric45 = 3 stores 3.
            SetPropertyValue(Of Decimal)("HNumeric45", fHNumeric45, value)
        End Set
    End Property

    Private fHNumeric46 As Decimal
    Public Property HNumeric46() As Decimal
        Get
            Return fHNumeric46
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric46", fHNumeric46, value)
        End Set
    End Property

    Private fHNumeric47 As Decimal
    Public Property HNumeric47() As Decimal
        Get
            Return fHNumeric47
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric47", fHNumeric47, value)
        End Set
    End Property

    Private fHNumeric48 As Decimal
    Public Property HNumeric48() As Decimal
        Get
            Return fHNumeric48
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric48", fHNumeric48, value)
        End Set
    End Property

    Private fHNumeric49 As Decimal
    Public Property HNumeric49() As Decimal
        Get
            Return fHNumeric49
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric49", fHNumeric49, value)
        End Set
    End Property

    Private fHNumeric50 As Decimal
    Public Property HNumeric50() As Decimal
        Get
            Return fHNumeric50
        End Get
        Set(ByVal value As Decimal)
            ' Exporting or copying a record field by field carries 0 for every unset slot. A
            ' target that tells null apart from zero sees each unfilled numeric slot as an
            ' explicit zero.
            SetPropertyValue(Of Decimal)("HNumeric50", fHNumeric50, value)
        End Set
    End Property

    Private fHNumeric51 As Decimal
    Public Property HNumeric51() As Decimal
        Get
            Return fHNumeric51
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric51", fHNumeric51, value)
        End Set
    End Property

    Private fHNumeric52 As Decimal
    Public Property HNumeric52() As Decimal
        Get
            Return fHNumeric52
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric52", fHNumeric52, value)
        End Set
    End Property

    Private fHNumeric53 As Decimal
    Public Property HNumeric53() As Decimal
        Get
            Return fHNumeric53
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric53", fHNumeric53, value)
        End Set
    End Property

    Private fHNumeric54 As Decimal
    Public Property HNumeric54() As Decimal
        Get
            Return fHNumeric54
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric54", fHNumeric54, value)
        End Set
    End Property

    Private fHNumeric55 As Decimal
    Public Property HNumeric55() As Decimal
        Get
            Return fHNumeric55
        End Get
        Set(ByVal value As Decimal)
            ' Setting a slot back to its loaded value after changing it does not take back the
            ' notification already raised. The setter compares only with the current field, never
            ' with the value originally loaded.
            SetPropertyValue(Of Decimal)("HNumeric55", fHNumeric55, value)
        End Set
    End Property

    Private fHNumeric56 As Decimal
    Public Property HNumeric56() As Decimal
        Get
            Return fHNumeric56
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric56", fHNumeric56, value)
        End Set
    End Property

    Private fHNumeric57 As Decimal
    Public Property HNumeric57() As Decimal
        Get
            Return fHNumeric57
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric57", fHNumeric57, value)
        End Set
    End Property

    Private fHNumeric58 As Decimal
    Public Property HNumeric58() As Decimal
        Get
            Return fHNumeric58
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric58", fHNumeric58, value)
        End Set
    End Property

    Private fHNumeric59 As Decimal
    Public Property HNumeric59() As Decimal
        Get
            Return fHNumeric59
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric59", fHNumeric59, value)
        End Set
    End Property

    Private fHNumeric60 As Decimal
    Public Property HNumeric60() As Decimal
        Get
            Return fHNumeric60
        End Get
        Set(ByVal value As Decimal)
            ' Decimal has no NaN or infinity, so every value this slot can hold is a finite
            ' number. A Decimal division by zero in the caller throws DivideByZeroException
            ' instead of producing a special value to store.
            SetPropertyValue(Of Decimal)("HNumeric60", fHNumeric60, value)
        End Set
    End Property

    Private fHNumeric61 As Decimal
    Public Property HNumeric61() As Decimal
        Get
            Return fHNumeric61
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric61", fHNumeric61, value)
        End Set
    End Property

    Private fHNumeric62 As Decimal
    Public Property HNumeric62() As Decimal
        Get
            Return fHNumeric62
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric62", fHNumeric62, value)
        End Set
    End Property

    Private fHNumeric63 As Decimal
    Public Property HNumeric63() As Decimal
        Get
            Return fHNumeric63
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric63", fHNumeric63, value)
        End Set
    End Property

    Private fHNumeric64 As Decimal
    Public Property HNumeric64() As Decimal
        Get
            Return fHNumeric64
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric64", fHNumeric64, value)
        End Set
    End Property

    Private fHNumeric65 As Decimal
    Public Property HNumeric65() As Decimal
        Get
            Return fHNumeric65
        End Get
        Set(ByVal value As Decimal)
            ' Decimal.ToString keeps the trailing zeros a value carries. A slot holding 1.50 may
            ' therefore print as 1.50 and one holding 1.5 as 1.5, although the two compare equal
            ' and the setter treats them as the same value.
            SetPropertyValue(Of Decimal)("HNumeric65", fHNumeric65, value)
        End Set
    End Property

    Private fHNumeric66 As Decimal
    Public Property HNumeric66() As Decimal
        Get
            Return fHNumeric66
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric66", fHNumeric66, value)
        End Set
    End Property

    Private fHNumeric67 As Decimal
    Public Property HNumeric67() As Decimal
        Get
            Return fHNumeric67
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric67", fHNumeric67, value)
        End Set
    End Property

    Private fHNumeric68 As Decimal
    Public Property HNumeric68() As Decimal
        Get
            Return fHNumeric68
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric68", fHNumeric68, value)
        End Set
    End Property

    Private fHNumeric69 As Decimal
    Public Property HNumeric69() As Decimal
        Get
            Return fHNumeric69
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric69", fHNumeric69, value)
        End Set
    End Property

    Private fHNumeric70 As Decimal
    Public Property HNumeric70() As Decimal
        Get
            Return fHNumeric70
        End Get
        Set(ByVal value As Decimal)
            ' Two objects loaded for the same row in separate sessions each hold their own
            ' fHNumeric70. An edit in one is not visible in the other until it has been committed
            ' and the other object is reloaded.
            SetPropertyValue(Of Decimal)("HNumeric70", fHNumeric70, value)
        End Set
    End Property

    Private fHNumeric71 As Decimal
    Public Property HNumeric71() As Decimal
        Get
            Return fHNumeric71
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric71", fHNumeric71, value)
        End Set
    End Property

    Private fHNumeric72 As Decimal
    Public Property HNumeric72() As Decimal
        Get
            Return fHNumeric72
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric72", fHNumeric72, value)
        End Set
    End Property

    Private fHNumeric73 As Decimal
    Public Property HNumeric73() As Decimal
        Get
            Return fHNumeric73
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric73", fHNumeric73, value)
        End Set
    End Property

    Private fHNumeric74 As Decimal
    Public Property HNumeric74() As Decimal
        Get
            Return fHNumeric74
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric74", fHNumeric74, value)
        End Set
    End Property

    Private fHNumeric75 As Decimal
    Public Property HNumeric75() As Decimal
        Get
            Return fHNumeric75
        End Get
        Set(ByVal value As Decimal)
            ' SetPropertyValue writes the field before it raises the change event. A handler
            ' listening for changes to HNumeric75 therefore already reads the new value through
            ' this getter.
            SetPropertyValue(Of Decimal)("HNumeric75", fHNumeric75, value)
        End Set
    End Property

    Private fHNumeric76 As Decimal
    Public Property HNumeric76() As Decimal
        Get
            Return fHNumeric76
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric76", fHNumeric76, value)
        End Set
    End Property

    Private fHNumeric77 As Decimal
    Public Property HNumeric77() As Decimal
        Get
            Return fHNumeric77
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric77", fHNumeric77, value)
        End Set
    End Property

    Private fHNumeric78 As Decimal
    Public Property HNumeric78() As Decimal
        Get
            Return fHNumeric78
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric78", fHNumeric78, value)
        End Set
    End Property

    Private fHNumeric79 As Decimal
    Public Property HNumeric79() As Decimal
        Get
            Return fHNumeric79
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric79", fHNumeric79, value)
        End Set
    End Property

    ''' <summary>
    ''' Last numeric slot; HNumeric90 closes the range that starts at HNumeric1.
    ''' </summary>
    Private fHNumeric80 As Decimal
    Public Property HNumeric80() As Decimal
        Get
            Return fHNumeric80
        End Get
        Set(ByVal value As Decimal)
            ' Slots HNumeric81 to HNumeric90 follow this one with the same shape. A loop over the
            ' numeric slots must run n from 1 to 90 to reach all of them.
            SetPropertyValue(Of Decimal)("HNumeric80", fHNumeric80, value)
        End Set
    End Property

    Private fHNumeric81 As Decimal
    Public Property HNumeric81() As Decimal
        Get
            Return fHNumeric81
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric81", fHNumeric81, value)
        End Set
    End Property

    Private fHNumeric82 As Decimal
    Public Property HNumeric82() As Decimal
        Get
            Return fHNumeric82
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric82", fHNumeric82, value)
        End Set
    End Property

    Private fHNumeric83 As Decimal
    Public Property HNumeric83() As Decimal
        Get
            Return fHNumeric83
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric83", fHNumeric83, value)
        End Set
    End Property

    Private fHNumeric84 As Decimal
    Public Property HNumeric84() As Decimal
        Get
            Return fHNumeric84
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric84", fHNumeric84, value)
        End Set
    End Property

    Private fHNumeric85 As Decimal
    Public Property HNumeric85() As Decimal
        Get
            Return fHNumeric85
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric85", fHNumeric85, value)
        End Set
    End Property

    Private fHNumeric86 As Decimal
    Public Property HNumeric86() As Decimal
        Get
            Return fHNumeric86
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric86", fHNumeric86, value)
        End Set
    End Property

    Private fHNumeric87 As Decimal
    Public Property HNumeric87() As Decimal
        Get
            Return fHNumeric87
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric87", fHNumeric87, value)
        End Set
    End Property

    Private fHNumeric88 As Decimal
    Public Property HNumeric88() As Decimal
        Get
            Return fHNumeric88
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric88", fHNumeric88, value)
        End Set
    End Property

    Private fHNumeric89 As Decimal
    Public Property HNumeric89() As Decimal
        Get
            Return fHNumeric89
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric89", fHNumeric89, value)
        End Set
    End Property

    Private fHNumeric90 As Decimal
    Public Property HNumeric90() As Decimal
        Get
            Return fHNumeric90
        End Get
        Set(ByVal value As Decimal)
            ' This is the highest numeric slot in the class. "HNumeric" & n names a member only
            ' for n from 1 to 90, and FieldsClass has an operand for each of those 90 numbers.
            SetPropertyValue(Of Decimal)("HNumeric90", fHNumeric90, value)
        End Set
    End Property

    ''' <summary>
    ''' Date slots cannot be Nothing, so an unset slot holds DateTime.MinValue. Code that needs to
    ''' know whether a date was entered must test for that value. The full DateTime is kept, time of
    ''' day included.
    ''' </summary>
    Private fHDate1 As DateTime
    Public Property HDate1() As DateTime
        Get
            ' The getter applies no time-zone or Kind conversion. The value comes back exactly as
            ' the field holds it, whether it was loaded from the row or assigned in code.
            Return fHDate1
        End Get
        Set(ByVal value As DateTime)
            ' Equality is checked tick for tick. A value that differs from the stored one only in
            ' time of day still counts as a change and marks the record modified.
            SetPropertyValue(Of DateTime)("HDate1", fHDate1, value)
        End Set
    End Property

    Private fHDate2 As DateTime
    Public Property HDate2() As DateTime
        Get
            Return fHDate2
        End Get
        Set(ByVal value As DateTime)
            ' DateTime equality compares ticks and ignores Kind. A value with the same ticks as
            ' the stored one, but marked Utc instead of Local, therefore counts as no change and
            ' leaves the record unmodified.
            SetPropertyValue(Of DateTime)("HDate2", fHDate2, value)
        End Set
    End Property

    Private fHDate3 As DateTime
    Public Property HDate3() As DateTime
        Get
            Return fHDate3
        End Get
        Set(ByVal value As DateTime)
            ' HDate3 = Nothing in VB assigns DateTime.MinValue, the same value an unset slot
            ' holds, so that is how a date is cleared. On a record whose slot already holds
            ' MinValue, the assignment changes nothing.
            SetPropertyValue(Of DateTime)("HDate3", fHDate3, value)
        End Set
    End Property

    Private fHDate4 As DateTime
    Public Property HDate4() As DateTime
        Get
            Return fHDate4
        End Get
        Set(ByVal value As DateTime)
            ' DateTime.Now carries the time down to the tick. Assigning DateTime.Now again a
            ' moment later gives a different value and counts as a change, so code that stamps
            ' this slot on every save marks the record modified each time.
            SetPropertyValue(Of DateTime)("HDate4", fHDate4, value)
        End Set
    End Property

    Private fHDate5 As DateTime
    Public Property HDate5() As DateTime
        Get
            Return fHDate5
        End Get
        Set(ByVal value As DateTime)
            ' Assigning DateTime.Today or value.Date keeps only the calendar day. Two such values
            ' for the same day compare equal, so assigning the same day again stays a no-op.
            SetPropertyValue(Of DateTime)("HDate5", fHDate5, value)
        End Set
    End Property

    Private fHDate6 As DateTime
    Public Property HDate6() As DateTime
        Get
            Return fHDate6
        End Get
        Set(ByVal value As DateTime)
            ' In VB, HDate6 <> DateTime.MinValue is True once any date is set. HDate6 >
            ' DateTime.MinValue gives the same answer, because no DateTime is smaller than
            ' MinValue.
            SetPropertyValue(Of DateTime)("HDate6", fHDate6, value)
        End Set
    End Property

    Private fHDate7 As DateTime
    Public Property HDate7() As DateTime
        Get
            Return fHDate7
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate7", fHDate7, value)
        End Set
    End Property

    Private fHDate8 As DateTime
    Public Property HDate8() As DateTime
        Get
            Return fHDate8
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate8", fHDate8, value)
        End Set
    End Property

    Private fHDate9 As DateTime
    Public Property HDate9() As DateTime
        Get
            Return fHDate9
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate9", fHDate9, value)
        End Set
    End Property

    Private fHDate10 As DateTime
    Public Property HDate10() As DateTime
        Get
            Return fHDate10
        End Get
        Set(ByVal value As DateTime)
            ' Date arithmetic on an unset slot starts from MinValue. HDate10.AddDays(-1) throws
            ' ArgumentOutOfRangeException, because the result would fall before the earliest
            ' DateTime.
            SetPropertyValue(Of DateTime)("HDate10", fHDate10, value)
        End Set
    End Property

    Private fHDate11 As DateTime
    Public Property HDate11() As DateTime
        Get
            Return fHDate11
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate11", fHDate11, value)
        End Set
    End Property

    Private fHDate12 As DateTime
    Public Property HDate12() As DateTime
        Get
            Return fHDate12
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate12", fHDate12, value)
        End Set
    End Property

    Private fHDate13 As DateTime
    Public Property HDate13() As DateTime
        Get
            Return fHDate13
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate13", fHDate13, value)
        End Set
    End Property

    Private fHDate14 As DateTime
    Public Property HDate14() As DateTime
        Get
            Return fHDate14
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate14", fHDate14, value)
        End Set
    End Property

    Private fHDate15 As DateTime
    Public Property HDate15() As DateTime
        Get
            Return fHDate15
        End Get
        Set(ByVal value As DateTime)
            ' Subtracting an unset slot from a real date gives a very large TimeSpan, roughly
            ' 730,000 days for a date some two thousand years after year 1. Age or duration
            ' calculations must test for MinValue first.
            SetPropertyValue(Of DateTime)("HDate15", fHDate15, value)
        End Set
    End Property

    Private fHDate16 As DateTime
    Public Property HDate16() As DateTime
        Get
            Return fHDate16
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate16", fHDate16, value)
        End Set
    End Property

    Private fHDate17 As DateTime
    Public Property HDate17() As DateTime
        Get
            Return fHDate17
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate17", fHDate17, value)
        End Set
    End Property

    Private fHDate18 As DateTime
    Public Property HDate18() As DateTime
        Get
            Return fHDate18
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate18", fHDate18, value)
        End Set
    End Property

    Private fHDate19 As DateTime
    Public Property HDate19() As DateTime
        Get
            Return fHDate19
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate19", fHDate19, value)
        End Set
    End Property

    Private fHDate20 As DateTime
    Public Property HDate20() As DateTime
        Get
            Return fHDate20
        End Get
        Set(ByVal value As DateTime)
            ' Sorting records by HDate20 in code puts every unset slot first, because MinValue is
            ' smaller than any entered date.
            SetPropertyValue(Of DateTime)("HDate20", fHDate20, value)
        End Set
    End Property

    Private fHDate21 As DateTime
    Public Property HDate21() As DateTime
        Get
            Return fHDate21
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate21", fHDate21, value)
        End Set
    End Property

    Private fHDate22 As DateTime
    Public Property HDate22() As DateTime
        Get
            Return fHDate22
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate22", fHDate22, value)
        End Set
    End Property

    Private fHDate23 As DateTime
    Public Property HDate23() As DateTime
        Get
            Return fHDate23
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate23", fHDate23, value)
        End Set
    End Property

    Private fHDate24 As DateTime
    Public Property HDate24() As DateTime
        Get
            Return fHDate24
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate24", fHDate24, value)
        End Set
    End Property

    Private fHDate25 As DateTime
    Public Property HDate25() As DateTime
        Get
            Return fHDate25
        End Get
        Set(ByVal value As DateTime)
            ' Parsing text is the caller's job. DateTime.Parse follows the current culture, so
            ' "03/04" can mean the third of April in one culture and the fourth of March in
            ' another before the value arrives here.
            SetPropertyValue(Of DateTime)("HDate25", fHDate25, value)
        End Set
    End Property

    Private fHDate26 As DateTime
    Public Property HDate26() As DateTime
        Get
            Return fHDate26
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate26", fHDate26, value)
        End Set
    End Property

    Private fHDate27 As DateTime
    Public Property HDate27() As DateTime
        Get
            Return fHDate27
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate27", fHDate27, value)
        End Set
    End Property

    Private fHDate28 As DateTime
    Public Property HDate28() As DateTime
        Get
            Return fHDate28
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate28", fHDate28, value)
        End Set
    End Property

    Private fHDate29 As DateTime
    Public Property HDate29() As DateTime
        Get
            Return fHDate29
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate29", fHDate29, value)
        End Set
    End Property

    Private fHDate30 As DateTime
    Public Property HDate30() As DateTime
        Get
            Return fHDate30
        End Get
        Set(ByVal value As DateTime)
            ' Worked case over several slots: Max ignores unset slots, because MinValue never
            ' wins. Min returns MinValue as soon as any slot in the set is unset.
            SetPropertyValue(Of DateTime)("HDate30", fHDate30, value)
        End Set
    End Property

    Private fHDate31 As DateTime
    Public Property HDate31() As DateTime
        Get
            Return fHDate31
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate31", fHDate31, value)
        End Set
    End Property

    Private fHDate32 As DateTime
    Public Property HDate32() As DateTime
        Get
            Return fHDate32
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate32", fHDate32, value)
        End Set
    End Property

    Private fHDate33 As DateTime
    Public Property HDate33() As DateTime
        Get
            Return fHDate33
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate33", fHDate33, value)
        End Set
    End Property

    Private fHDate34 As DateTime
    Public Property HDate34() As DateTime
        Get
            Return fHDate34
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate34", fHDate34, value)
        End Set
    End Property

    Private fHDate35 As DateTime
    Public Property HDate35() As DateTime
        Get
            Return fHDate35
        End Get
        Set(ByVal value As DateTime)
            ' Date and DateTime are the same type in VB, so a Date variable or literal can be
            ' assigned here without conversion.
            SetPropertyValue(Of DateTime)("HDate35", fHDate35, value)
        End Set
    End Property

    Private fHDate36 As DateTime
    Public Property HDate36() As DateTime
        Get
            Return fHDate36
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate36", fHDate36, value)
        End Set
    End Property

    Private fHDate37 As DateTime
    Public Property HDate37() As DateTime
        Get
            Return fHDate37
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate37", fHDate37, value)
        End Set
    End Property

    Private fHDate38 As DateTime
    Public Property HDate38() As DateTime
        Get
            Return fHDate38
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate38", fHDate38, value)
        End Set
    End Property

    Private fHDate39 As DateTime
    Public Property HDate39() As DateTime
        Get
            Return fHDate39
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("HDate39", fHDate39, value)
        End Set
    End Property

    ''' <summary>
    ''' Last date slot; HDate40 closes the range that starts at HDate1.
    ''' </summary>
    Private fHDate40 As DateTime
    Public Property HDate40() As DateTime
        Get
            Return fHDate40
        End Get
        Set(ByVal value As DateTime)
            ' "HDate" & n names a member for n from 1 to 40, and FieldsClass has an HDate operand
            ' for each of the same 40 numbers.
            SetPropertyValue(Of DateTime)("HDate40", fHDate40, value)
        End Set
    End Property

    ''' <summary>
    ''' Flag slots default to False, so a new record reads every flag as off until one is set. A
    ''' stored False and a flag that was never set look the same.
    ''' </summary>
    Private fHBool1 As Boolean
    Public Property HBool1() As Boolean
        Get
            ' The getter returns the in-memory field, loaded with the row like the numeric and
            ' date slots. Reading all 115 flags costs no queries after the load.
            Return fHBool1
        End Get
        Set(ByVal value As Boolean)
            ' Setting a flag to its current value leaves the record unmodified.
            SetPropertyValue(Of Boolean)("HBool1", fHBool1, value)
        End Set
    End Property

    Private fHBool2 As Boolean
    Public Property HBool2() As Boolean
        Get
            Return fHBool2
        End Get
        Set(ByVal value As Boolean)
            ' HBool2 = Not HBool2 always produces a value different from the stored one. It
            ' therefore always passes the comparison and marks the record modified.
            SetPropertyValue(Of Boolean)("HBool2", fHBool2, value)
        End Set
    End Property

    Private fHBool3 As Boolean
    Public Property HBool3() As Boolean
        Get
            Return fHBool3
        End Get
        Set(ByVal value As Boolean)
            ' HBool3 = Nothing in VB assigns False, Boolean's default, so it cannot express a
            ' third state.
            SetPropertyValue(Of Boolean)("HBool3", fHBool3, value)
        End Set
    End Property

    Private fHBool4 As Boolean
    Public Property HBool4() As Boolean
        Get
            Return fHBool4
        End Get
        Set(ByVal value As Boolean)
            ' Setting True and then False before a save raises two notifications and leaves the
            ' field back at its loaded value. The comparison looks only at the current field, so
            ' the second assignment is not skipped.
            SetPropertyValue(Of Boolean)("HBool4", fHBool4, value)
        End Set
    End Property

    Private fHBool5 As Boolean
    Public Property HBool5() As Boolean
        Get
            Return fHBool5
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool5", fHBool5, value)
        End Set
    End Property

    Private fHBool6 As Boolean
    Public Property HBool6() As Boolean
        Get
            Return fHBool6
        End Get
        Set(ByVal value As Boolean)
            ' Counting set flags with If(HBoolN, 1, 0) over slots 1 to 115 gives at most 115 per
            ' record. An unset flag and a stored False each add the same 0.
            SetPropertyValue(Of Boolean)("HBool6", fHBool6, value)
        End Set
    End Property

    Private fHBool7 As Boolean
    Public Property HBool7() As Boolean
        Get
            Return fHBool7
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool7", fHBool7, value)
        End Set
    End Property

    Private fHBool8 As Boolean
    Public Property HBool8() As Boolean
        Get
            Return fHBool8
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool8", fHBool8, value)
        End Set
    End Property

    Private fHBool9 As Boolean
    Public Property HBool9() As Boolean
        Get
            Return fHBool9
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool9", fHBool9, value)
        End Set
    End Property

    Private fHBool10 As Boolean
    Public Property HBool10() As Boolean
        Get
            Return fHBool10
        End Get
        Set(ByVal value As Boolean)
            ' CInt(True) is -1 in VB, not 1. Code that turns a flag into a number with CInt gets
            ' -1 for a set flag, while If(HBool10, 1, 0) gives 1.
            SetPropertyValue(Of Boolean)("HBool10", fHBool10, value)
        End Set
    End Property

    Private fHBool11 As Boolean
    Public Property HBool11() As Boolean
        Get
            Return fHBool11
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool11", fHBool11, value)
        End Set
    End Property

    Private fHBool12 As Boolean
    Public Property HBool12() As Boolean
        Get
            Return fHBool12
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool12", fHBool12, value)
        End Set
    End Property

    Private fHBool13 As Boolean
    Public Property HBool13() As Boolean
        Get
            Return fHBool13
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool13", fHBool13, value)
        End Set
    End Property

    Private fHBool14 As Boolean
    Public Property HBool14() As Boolean
        Get
            Return fHBool14
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool14", fHBool14, value)
        End Set
    End Property

    Private fHBool15 As Boolean
    Public Property HBool15() As Boolean
        Get
            Return fHBool15
        End Get
        Set(ByVal value As Boolean)
            ' An expression such as HBool15 AndAlso HBool16 reads only in-memory fields. The order
            ' of the reads changes neither the cost nor the result.
            SetPropertyValue(Of Boolean)("HBool15", fHBool15, value)
        End Set
    End Property

    Private fHBool16 As Boolean
    Public Property HBool16() As Boolean
        Get
            Return fHBool16
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool16", fHBool16, value)
        End Set
    End Property

    Private fHBool17 As Boolean
    Public Property HBool17() As Boolean
        Get
            Return fHBool17
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool17", fHBool17, value)
        End Set
    End Property

    Private fHBool18 As Boolean
    Public Property HBool18() As Boolean
        Get
            Return fHBool18
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool18", fHBool18, value)
        End Set
    End Property

    Private fHBool19 As Boolean
    Public Property HBool19() As Boolean
        Get
            Return fHBool19
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool19", fHBool19, value)
        End Set
    End Property

    Private fHBool20 As Boolean
    Public Property HBool20() As Boolean
        Get
            Return fHBool20
        End Get
        Set(ByVal value As Boolean)
            ' Flags are independent. Setting HBool20 has no effect on any other slot, and nothing
            ' in this class keeps a group of flags mutually exclusive.
            SetPropertyValue(Of Boolean)("HBool20", fHBool20, value)
        End Set
    End Property

    Private fHBool21 As Boolean
    Public Property HBool21() As Boolean
        Get
            Return fHBool21
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool21", fHBool21, value)
        End Set
    End Property

    Private fHBool22 As Boolean
    Public Property HBool22() As Boolean
        Get
            Return fHBool22
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool22", fHBool22, value)
        End Set
    End Property

    Private fHBool23 As Boolean
    Public Property HBool23() As Boolean
        Get
            Return fHBool23
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool23", fHBool23, value)
        End Set
    End Property

    Private fHBool24 As Boolean
    Public Property HBool24() As Boolean
        Get
            Return fHBool24
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool24", fHBool24, value)
        End Set
    End Property

    Private fHBool25 As Boolean
    Public Property HBool25() As Boolean
        Get
            Return fHBool25
        End Get
        Set(ByVal value As Boolean)
            ' Any control bound to this property writes through this setter. Each toggle that
            ' changes the value raises a change notification and marks the record modified.
            SetPropertyValue(Of Boolean)("HBool25", fHBool25, value)
        End Set
    End Property

    Private fHBool26 As Boolean
    Public Property HBool26() As Boolean
        Get
            Return fHBool26
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool26", fHBool26, value)
        End Set
    End Property

    Private fHBool27 As Boolean
    Public Property HBool27() As Boolean
        Get
            Return fHBool27
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool27", fHBool27, value)
        End Set
    End Property

    Private fHBool28 As Boolean
    Public Property HBool28() As Boolean
        Get
            Return fHBool28
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool28", fHBool28, value)
        End Set
    End Property

    Private fHBool29 As Boolean
    Public Property HBool29() As Boolean
        Get
            Return fHBool29
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool29", fHBool29, value)
        End Set
    End Property

    Private fHBool30 As Boolean
    Public Property HBool30() As Boolean
        Get
            Return fHBool30
        End Get
        Set(ByVal value As Boolean)
            ' The getter never goes back to the database. After loading, it keeps returning the
            ' loaded or last assigned value, whatever other sessions commit to the row.
            SetPropertyValue(Of Boolean)("HBool30", fHBool30, value)
        End Set
    End Property

    Private fHBool31 As Boolean
    Public Property HBool31() As Boolean
        Get
            Return fHBool31
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool31", fHBool31, value)
        End Set
    End Property

    Private fHBool32 As Boolean
    Public Property HBool32() As Boolean
        Get
            Return fHBool32
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool32", fHBool32, value)
        End Set
    End Property

    Private fHBool33 As Boolean
    Public Property HBool33() As Boolean
        Get
            Return fHBool33
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool33", fHBool33, value)
        End Set
    End Property

    Private fHBool34 As Boolean
    Public Property HBool34() As Boolean
        Get
            Return fHBool34
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool34", fHBool34, value)
        End Set
    End Property

    Private fHBool35 As Boolean
    Public Property HBool35() As Boolean
        Get
            Return fHBool35
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool35", fHBool35, value)
        End Set
    End Property

    Private fHBool36 As Boolean
    Public Property HBool36() As Boolean
        Get
            Return fHBool36
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool36", fHBool36, value)
        End Set
    End Property

    Private fHBool37 As Boolean
    Public Property HBool37() As Boolean
        Get
            Return fHBool37
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool37", fHBool37, value)
        End Set
    End Property

    Private fHBool38 As Boolean
    Public Property HBool38() As Boolean
        Get
            Return fHBool38
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool38", fHBool38, value)
        End Set
    End Property

    Private fHBool39 As Boolean
    Public Property HBool39() As Boolean
        Get
            Return fHBool39
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool39", fHBool39, value)
        End Set
    End Property

    Private fHBool40 As Boolean
    Public Property HBool40() As Boolean
        Get
            Return fHBool40
        End Get
        Set(ByVal value As Boolean)
            ' Flags load with the row, so showing many records' flags costs nothing per flag. The
            ' delayed text slots, by contrast, cost a query each.
            SetPropertyValue(Of Boolean)("HBool40", fHBool40, value)
        End Set
    End Property

    Private fHBool41 As Boolean
    Public Property HBool41() As Boolean
        Get
            Return fHBool41
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool41", fHBool41, value)
        End Set
    End Property

    Private fHBool42 As Boolean
    Public Property HBool42() As Boolean
        Get
            Return fHBool42
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool42", fHBool42, value)
        End Set
    End Property

    Private fHBool43 As Boolean
    Public Property HBool43() As Boolean
        Get
            Return fHBool43
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool43", fHBool43, value)
        End Set
    End Property

    Private fHBool44 As Boolean
    Public Property HBool44() As Boolean
        Get
            Return fHBool44
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool44", fHBool44, value)
        End Set
    End Property

    Private fHBool45 As Boolean
    Public Property HBool45() As Boolean
        Get
            Return fHBool45
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool45", fHBool45, value)
        End Set
    End Property

    Private fHBool46 As Boolean
    Public Property HBool46() As Boolean
        Get
            Return fHBool46
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool46", fHBool46, value)
        End Set
    End Property

    Private fHBool47 As Boolean
    Public Property HBool47() As Boolean
        Get
            Return fHBool47
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool47", fHBool47, value)
        End Set
    End Property

    Private fHBool48 As Boolean
    Public Property HBool48() As Boolean
        Get
            Return fHBool48
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool48", fHBool48, value)
        End Set
    End Property

    Private fHBool49 As Boolean
    Public Property HBool49() As Boolean
        Get
            Return fHBool49
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool49", fHBool49, value)
        End Set
    End Property

    Private fHBool50 As Boolean
    Public Property HBool50() As Boolean
        Get
            Return fHBool50
        End Get
        Set(ByVal value As Boolean)
            ' In code, a.HBool50 = b.HBool50 is True when both are unset, both are stored False,
            ' or one is unset and the other stored False. The Boolean type cannot tell these cases
            ' apart.
            SetPropertyValue(Of Boolean)("HBool50", fHBool50, value)
        End Set
    End Property

    Private fHBool51 As Boolean
    Public Property HBool51() As Boolean
        Get
            Return fHBool51
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool51", fHBool51, value)
        End Set
    End Property

    Private fHBool52 As Boolean
    Public Property HBool52() As Boolean
        Get
            Return fHBool52
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool52", fHBool52, value)
        End Set
    End Property

    Private fHBool53 As Boolean
    Public Property HBool53() As Boolean
        Get
            Return fHBool53
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool53", fHBool53, value)
        End Set
    End Property

    Private fHBool54 As Boolean
    Public Property HBool54() As Boolean
        Get
            Return fHBool54
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool54", fHBool54, value)
        End Set
    End Property

    Private fHBool55 As Boolean
    Public Property HBool55() As Boolean
        Get
            Return fHBool55
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool55", fHBool55, value)
        End Set
    End Property

    Private fHBool56 As Boolean
    Public Property HBool56() As Boolean
        Get
            Return fHBool56
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool56", fHBool56, value)
        End Set
    End Property

    Private fHBool57 As Boolean
    Public Property HBool57() As Boolean
        Get
            Return fHBool57
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool57", fHBool57, value)
        End Set
    End Property

    Private fHBool58 As Boolean
    Public Property HBool58() As Boolean
        Get
            Return fHBool58
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool58", fHBool58, value)
        End Set
    End Property

    Private fHBool59 As Boolean
    Public Property HBool59() As Boolean
        Get
            Return fHBool59
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool59", fHBool59, value)
        End Set
    End Property

    Private fHBool60 As Boolean
    Public Property HBool60() As Boolean
        Get
            Return fHBool60
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool60", fHBool60, value)
        End Set
    End Property

    Private fHBool61 As Boolean
    Public Property HBool61() As Boolean
        Get
            Return fHBool61
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool61", fHBool61, value)
        End Set
    End Property

    Private fHBool62 As Boolean
    Public Property HBool62() As Boolean
        Get
            Return fHBool62
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool62", fHBool62, value)
        End Set
    End Property

    Private fHBool63 As Boolean
    Public Property HBool63() As Boolean
        Get
            Return fHBool63
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool63", fHBool63, value)
        End Set
    End Property

    Private fHBool64 As Boolean
    Public Property HBool64() As Boolean
        Get
            Return fHBool64
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool64", fHBool64, value)
        End Set
    End Property

    Private fHBool65 As Boolean
    Public Property HBool65() As Boolean
        Get
            Return fHBool65
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool65", fHBool65, value)
        End Set
    End Property

    Private fHBool66 As Boolean
    Public Property HBool66() As Boolean
        Get
            Return fHBool66
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool66", fHBool66, value)
        End Set
    End Property

    Private fHBool67 As Boolean
    Public Property HBool67() As Boolean
        Get
            Return fHBool67
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool67", fHBool67, value)
        End Set
    End Property

    Private fHBool68 As Boolean
    Public Property HBool68() As Boolean
        Get
            Return fHBool68
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool68", fHBool68, value)
        End Set
    End Property

    Private fHBool69 As Boolean
    Public Property HBool69() As Boolean
        Get
            Return fHBool69
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool69", fHBool69, value)
        End Set
    End Property

    Private fHBool70 As Boolean
    Public Property HBool70() As Boolean
        Get
            Return fHBool70
        End Get
        Set(ByVal value As Boolean)
            ' An assignment such as HBool70 = HNumeric70 > 0 ties the two slots only at that
            ' moment. Later changes to the numeric slot do not update the flag.
            SetPropertyValue(Of Boolean)("HBool70", fHBool70, value)
        End Set
    End Property

    Private fHBool71 As Boolean
    Public Property HBool71() As Boolean
        Get
            Return fHBool71
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool71", fHBool71, value)
        End Set
    End Property

    Private fHBool72 As Boolean
    Public Property HBool72() As Boolean
        Get
            Return fHBool72
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool72", fHBool72, value)
        End Set
    End Property

    Private fHBool73 As Boolean
    Public Property HBool73() As Boolean
        Get
            Return fHBool73
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool73", fHBool73, value)
        End Set
    End Property

    Private fHBool74 As Boolean
    Public Property HBool74() As Boolean
        Get
            Return fHBool74
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool74", fHBool74, value)
        End Set
    End Property

    Private fHBool75 As Boolean
    Public Property HBool75() As Boolean
        Get
            Return fHBool75
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool75", fHBool75, value)
        End Set
    End Property

    Private fHBool76 As Boolean
    Public Property HBool76() As Boolean
        Get
            Return fHBool76
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool76", fHBool76, value)
        End Set
    End Property

    Private fHBool77 As Boolean
    Public Property HBool77() As Boolean
        Get
            Return fHBool77
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool77", fHBool77, value)
        End Set
    End Property

    Private fHBool78 As Boolean
    Public Property HBool78() As Boolean
        Get
            Return fHBool78
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool78", fHBool78, value)
        End Set
    End Property

    Private fHBool79 As Boolean
    Public Property HBool79() As Boolean
        Get
            Return fHBool79
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool79", fHBool79, value)
        End Set
    End Property

    Private fHBool80 As Boolean
    Public Property HBool80() As Boolean
        Get
            Return fHBool80
        End Get
        Set(ByVal value As Boolean)
            ' A flag can be set on a record that has no Client yet. Nothing here requires the
            ' owner to be assigned first.
            SetPropertyValue(Of Boolean)("HBool80", fHBool80, value)
        End Set
    End Property

    Private fHBool81 As Boolean
    Public Property HBool81() As Boolean
        Get
            Return fHBool81
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool81", fHBool81, value)
        End Set
    End Property

    Private fHBool82 As Boolean
    Public Property HBool82() As Boolean
        Get
            Return fHBool82
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool82", fHBool82, value)
        End Set
    End Property

    Private fHBool83 As Boolean
    Public Property HBool83() As Boolean
        Get
            Return fHBool83
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool83", fHBool83, value)
        End Set
    End Property

    Private fHBool84 As Boolean
    Public Property HBool84() As Boolean
        Get
            Return fHBool84
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool84", fHBool84, value)
        End Set
    End Property

    Private fHBool85 As Boolean
    Public Property HBool85() As Boolean
        Get
            Return fHBool85
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool85", fHBool85, value)
        End Set
    End Property

    Private fHBool86 As Boolean
    Public Property HBool86() As Boolean
        Get
            Return fHBool86
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool86", fHBool86, value)
        End Set
    End Property

    Private fHBool87 As Boolean
    Public Property HBool87() As Boolean
        Get
            Return fHBool87
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool87", fHBool87, value)
        End Set
    End Property

    Private fHBool88 As Boolean
    Public Property HBool88() As Boolean
        Get
            Return fHBool88
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool88", fHBool88, value)
        End Set
    End Property

    Private fHBool89 As Boolean
    Public Property HBool89() As Boolean
        Get
            Return fHBool89
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool89", fHBool89, value)
        End Set
    End Property

    Private fHBool90 As Boolean
    Public Property HBool90() As Boolean
        Get
            Return fHBool90
        End Get
        Set(ByVal value As Boolean)
            ' Assignment order does not matter before a save. Setting HBool90 before or after any
            ' other slot gives the same row at commit, because each assignment touches only its
            ' own field.
            SetPropertyValue(Of Boolean)("HBool90", fHBool90, value)
        End Set
    End Property

    Private fHBool91 As Boolean
    Public Property HBool91() As Boolean
        Get
            Return fHBool91
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool91", fHBool91, value)
        End Set
    End Property

    Private fHBool92 As Boolean
    Public Property HBool92() As Boolean
        Get
            Return fHBool92
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool92", fHBool92, value)
        End Set
    End Property

    Private fHBool93 As Boolean
    Public Property HBool93() As Boolean
        Get
            Return fHBool93
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool93", fHBool93, value)
        End Set
    End Property

    Private fHBool94 As Boolean
    Public Property HBool94() As Boolean
        Get
            Return fHBool94
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool94", fHBool94, value)
        End Set
    End Property

    Private fHBool95 As Boolean
    Public Property HBool95() As Boolean
        Get
            Return fHBool95
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool95", fHBool95, value)
        End Set
    End Property

    Private fHBool96 As Boolean
    Public Property HBool96() As Boolean
        Get
            Return fHBool96
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool96", fHBool96, value)
        End Set
    End Property

    Private fHBool97 As Boolean
    Public Property HBool97() As Boolean
        Get
            Return fHBool97
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool97", fHBool97, value)
        End Set
    End Property

    Private fHBool98 As Boolean
    Public Property HBool98() As Boolean
        Get
            Return fHBool98
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool98", fHBool98, value)
        End Set
    End Property

    Private fHBool99 As Boolean
    Public Property HBool99() As Boolean
        Get
            Return fHBool99
        End Get
        Set(ByVal value As Boolean)
            ' HBool99 is the last two-digit flag. The three-digit slots HBool100 to HBool115
            ' follow with the same shape, so "HBool" & n names a member for n from 1 to 115.
            SetPropertyValue(Of Boolean)("HBool99", fHBool99, value)
        End Set
    End Property

    ''' <summary>
    ''' Numbering passes 99 here. In FieldsClass these names sort as strings, so HBool100 sits
    ''' between HBool10 and HBool101 rather than after HBool99.
    ''' </summary>
    Private fHBool100 As Boolean
    Public Property HBool100() As Boolean
        Get
            Return fHBool100
        End Get
        Set(ByVal value As Boolean)
            ' Parsing a slot number back out of a name must read every digit. The last two
            ' characters of "HBool100" give 00 and the first two digits give 10, and neither is
            ' slot 100.
            SetPropertyValue(Of Boolean)("HBool100", fHBool100, value)
        End Set
    End Property

    Private fHBool101 As Boolean
    Public Property HBool101() As Boolean
        Get
            Return fHBool101
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool101", fHBool101, value)
        End Set
    End Property

    Private fHBool102 As Boolean
    Public Property HBool102() As Boolean
        Get
            Return fHBool102
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool102", fHBool102, value)
        End Set
    End Property

    Private fHBool103 As Boolean
    Public Property HBool103() As Boolean
        Get
            Return fHBool103
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool103", fHBool103, value)
        End Set
    End Property

    Private fHBool104 As Boolean
    Public Property HBool104() As Boolean
        Get
            Return fHBool104
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool104", fHBool104, value)
        End Set
    End Property

    Private fHBool105 As Boolean
    Public Property HBool105() As Boolean
        Get
            Return fHBool105
        End Get
        Set(ByVal value As Boolean)
            ' This name string has three digits. A slip to "HBool15" would compile and report
            ' changes to slot 105 under slot 15's name, because a member with that name also
            ' exists.
            SetPropertyValue(Of Boolean)("HBool105", fHBool105, value)
        End Set
    End Property

    Private fHBool106 As Boolean
    Public Property HBool106() As Boolean
        Get
            Return fHBool106
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool106", fHBool106, value)
        End Set
    End Property

    Private fHBool107 As Boolean
    Public Property HBool107() As Boolean
        Get
            Return fHBool107
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool107", fHBool107, value)
        End Set
    End Property

    Private fHBool108 As Boolean
    Public Property HBool108() As Boolean
        Get
            Return fHBool108
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool108", fHBool108, value)
        End Set
    End Property

    Private fHBool109 As Boolean
    Public Property HBool109() As Boolean
        Get
            Return fHBool109
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool109", fHBool109, value)
        End Set
    End Property

    Private fHBool110 As Boolean
    Public Property HBool110() As Boolean
        Get
            Return fHBool110
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool110", fHBool110, value)
        End Set
    End Property

    Private fHBool111 As Boolean
    Public Property HBool111() As Boolean
        Get
            Return fHBool111
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool111", fHBool111, value)
        End Set
    End Property

    Private fHBool112 As Boolean
    Public Property HBool112() As Boolean
        Get
            Return fHBool112
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool112", fHBool112, value)
        End Set
    End Property

    Private fHBool113 As Boolean
    Public Property HBool113() As Boolean
        Get
            Return fHBool113
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool113", fHBool113, value)
        End Set
    End Property

    Private fHBool114 As Boolean
    Public Property HBool114() As Boolean
        Get
            Return fHBool114
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool114", fHBool114, value)
        End Set
    End Property

    ''' <summary>
    ''' Last flag slot; HBool115 closes the range that starts at HBool1.
    ''' </summary>
    Private fHBool115 As Boolean
    Public Property HBool115() As Boolean
        Get
            Return fHBool115
        End Get
        Set(ByVal value As Boolean)
            ' 115 is the highest flag number. FieldsClass has an HBool operand for each number
            ' from 1 to 115.
            SetPropertyValue(Of Boolean)("HBool115", fHBool115, value)
        End Set
    End Property


    ''' <summary>
    ''' Shared by every instance and every caller. It is built on first use and then reused.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Root set of typed field names for building XPO criteria, such as an operand for HBool3 or
    ''' HNumeric1 compared against a value. It is made with the parameterless constructor, so it
    ''' describes ClientHistory at the top of a query rather than reached through another object's
    ''' reference.
    ''' </summary>
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            ' FieldsClass adds no fields of its own, so one instance can serve every caller.
            If _Fields Is Nothing Then
                ' Once this assignment has run, the test above is False on every later read, so
                ' the field set is built only the first time Fields is read and the same object is
                ' returned after that.
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' Typed names for building criteria against ClientHistory. Members are listed in string order
    ''' of their names, not in numeric slot order. Add a new slot's entry at its string position to
    ''' keep the list searchable.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        ''' <summary>
        ''' Name of the private key field itself. ClientHistoryGUID, further down, reaches the same
        ''' column through the alias.
        ''' </summary>
        Public Const fClientHistoryGUIDFieldName As String = "fClientHistoryGUID"

        ''' <summary>
        ''' Used for the root Fields instance.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Takes the path under which ClientHistory is reached from another class, and hands it to
        ''' the base class.
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            ' Only this constructor takes a path. Every operand below goes through GetNestedName,
            ' so whatever the base class does with propertyName is what sets a nested instance
            ' apart from the root one.
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Operand for the persistent key field, named by the field rather than the public
        ''' property.
        ''' </summary>
        Public ReadOnly Property fClientHistoryGUID() As DevExpress.Data.Filtering.OperandProperty
            get
                ' Every read returns a new OperandProperty and nothing is cached, so callers can
                ' combine operands freely without sharing state.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(fClientHistoryGUIDFieldName))
            end get
        end property

        ''' <summary>
        ''' Must equal the Client property name, or criteria built through this path cannot be
        ''' resolved.
        ''' </summary>
        Public Const ClientFieldName As String = "Client"

        ''' <summary>
        ''' Returns Client's own field set, so a criterion can chain from this record to members of
        ''' its owning client.
        ''' </summary>
        Public ReadOnly Property Client As Client.FieldsClass
            Get
                ' This member's nested name is passed on so the Client field set builds its names
                ' under that path.
                Return New Client.FieldsClass(GetNestedName(ClientFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Resolves through the PersistentAlias to fClientHistoryGUID, so it filters on the same
        ''' column as the fClientHistoryGUID operand.
        ''' </summary>
        Public Const ClientHistoryGUIDFieldName As String = "ClientHistoryGUID"

        ''' <summary>
        ''' Worked use: New BinaryOperator(ClientHistory.Fields.ClientHistoryGUID, someGuid) matches
        ''' at most one record, because the column is the primary key.
        ''' </summary>
        Public ReadOnly Property ClientHistoryGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ClientHistoryGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Each FieldName constant must equal its property name character for character. If a
        ''' property is renamed and its constant is not, the code still compiles, but the criterion
        ''' fails when XPO resolves it.
        ''' </summary>
        Public Const HBool1FieldName As String = "HBool1"

        Public ReadOnly Property HBool1() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Worked criterion: New BinaryOperator(ClientHistory.Fields.HBool1, True) selects
                ' records with flag 1 set. Comparing with False instead also selects records whose
                ' flag was never set, because both read False.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool1FieldName))
            End Get
        End Property

        ''' <summary>
        ''' Public Const values are compiled into the code that uses them. Renaming the property and
        ''' its constant means recompiling every caller that used the old constant, not just this
        ''' class.
        ''' </summary>
        Public Const HBool10FieldName As String = "HBool10"

        Public ReadOnly Property HBool10() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' GroupOperator.And(New BinaryOperator(Fields.HBool10, True), New
                ' BinaryOperator(Fields.HBool11, True)) needs both flags set, and GroupOperator.Or
                ' with the same two sides needs either one. Each read builds a separate operand,
                ' so the two sides share nothing.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool10FieldName))
            End Get
        End Property

        ''' <summary>
        ''' HBool100 through HBool109 come between HBool10 and HBool11 here because entries are
        ''' ordered as strings.
        ''' </summary>
        Public Const HBool100FieldName As String = "HBool100"

        Public ReadOnly Property HBool100() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' The string for this slot has three digits. A criterion typed by hand as
                ' "[HBool10] = True" names a different slot, which using the constant avoids.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool100FieldName))
            End Get
        End Property

        Public Const HBool101FieldName As String = "HBool101"

        Public ReadOnly Property HBool101() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool101FieldName))
            End Get
        End Property

        Public Const HBool102FieldName As String = "HBool102"

        Public ReadOnly Property HBool102() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool102FieldName))
            End Get
        End Property

        Public Const HBool103FieldName As String = "HBool103"

        Public ReadOnly Property HBool103() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool103FieldName))
            End Get
        End Property

        Public Const HBool104FieldName As String = "HBool104"

        Public ReadOnly Property HBool104() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool104FieldName))
            End Get
        End Property

        Public Const HBool105FieldName As String = "HBool105"

        Public ReadOnly Property HBool105() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool105FieldName))
            End Get
        End Property

        Public Const HBool106FieldName As String = "HBool106"

        Public ReadOnly Property HBool106() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool106FieldName))
            End Get
        End Property

        Public Const HBool107FieldName As String = "HBool107"

        Public ReadOnly Property HBool107() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool107FieldName))
            End Get
        End Property

        Public Const HBool108FieldName As String = "HBool108"

        Public ReadOnly Property HBool108() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool108FieldName))
            End Get
        End Property

        Public Const HBool109FieldName As String = "HBool109"

        Public ReadOnly Property HBool109() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool109FieldName))
            End Get
        End Property

        Public Const HBool11FieldName As String = "HBool11"

        Public ReadOnly Property HBool11() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool11FieldName))
            End Get
        End Property

        Public Const HBool110FieldName As String = "HBool110"

        Public ReadOnly Property HBool110() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool110FieldName))
            End Get
        End Property

        Public Const HBool111FieldName As String = "HBool111"

        Public ReadOnly Property HBool111() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool111FieldName))
            End Get
        End Property

        Public Const HBool112FieldName As String = "HBool112"

        Public ReadOnly Property HBool112() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool112FieldName))
            End Get
        End Property

        Public Const HBool113FieldName As String = "HBool113"

        Public ReadOnly Property HBool113() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool113FieldName))
            End Get
        End Property

        Public Const HBool114FieldName As String = "HBool114"

        Public ReadOnly Property HBool114() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool114FieldName))
            End Get
        End Property

        Public Const HBool115FieldName As String = "HBool115"

        Public ReadOnly Property HBool115() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Operands exist only for slots the class declares. A criterion string naming
                ' HBool116 can be written, but it names no member.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool115FieldName))
            End Get
        End Property

        Public Const HBool12FieldName As String = "HBool12"

        Public ReadOnly Property HBool12() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool12FieldName))
            End Get
        End Property

        Public Const HBool13FieldName As String = "HBool13"

        Public ReadOnly Property HBool13() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool13FieldName))
            End Get
        End Property

        Public Const HBool14FieldName As String = "HBool14"

        Public ReadOnly Property HBool14() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool14FieldName))
            End Get
        End Property

        Public Const HBool15FieldName As String = "HBool15"

        Public ReadOnly Property HBool15() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool15FieldName))
            End Get
        End Property

        Public Const HBool16FieldName As String = "HBool16"

        Public ReadOnly Property HBool16() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool16FieldName))
            End Get
        End Property

        Public Const HBool17FieldName As String = "HBool17"

        Public ReadOnly Property HBool17() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool17FieldName))
            End Get
        End Property

        Public Const HBool18FieldName As String = "HBool18"

        Public ReadOnly Property HBool18() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool18FieldName))
            End Get
        End Property

        Public Const HBool19FieldName As String = "HBool19"

        Public ReadOnly Property HBool19() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool19FieldName))
            End Get
        End Property

        Public Const HBool2FieldName As String = "HBool2"

        Public ReadOnly Property HBool2() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool2FieldName))
            End Get
        End Property

        Public Const HBool20FieldName As String = "HBool20"

        Public ReadOnly Property HBool20() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' New UnaryOperator(UnaryOperatorType.Not, New BinaryOperator(Fields.HBool20,
                ' True)) and a comparison with False select the same records as long as the column
                ' holds no nulls. A row with a null in the column would match neither form.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool20FieldName))
            End Get
        End Property

        Public Const HBool21FieldName As String = "HBool21"

        Public ReadOnly Property HBool21() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool21FieldName))
            End Get
        End Property

        Public Const HBool22FieldName As String = "HBool22"

        Public ReadOnly Property HBool22() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool22FieldName))
            End Get
        End Property

        Public Const HBool23FieldName As String = "HBool23"

        Public ReadOnly Property HBool23() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool23FieldName))
            End Get
        End Property

        Public Const HBool24FieldName As String = "HBool24"

        Public ReadOnly Property HBool24() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool24FieldName))
            End Get
        End Property

        Public Const HBool25FieldName As String = "HBool25"

        Public ReadOnly Property HBool25() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool25FieldName))
            End Get
        End Property

        Public Const HBool26FieldName As String = "HBool26"

        Public ReadOnly Property HBool26() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool26FieldName))
            End Get
        End Property

        Public Const HBool27FieldName As String = "HBool27"

        Public ReadOnly Property HBool27() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool27FieldName))
            End Get
        End Property

        Public Const HBool28FieldName As String = "HBool28"

        Public ReadOnly Property HBool28() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool28FieldName))
            End Get
        End Property

        Public Const HBool29FieldName As String = "HBool29"

        Public ReadOnly Property HBool29() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool29FieldName))
            End Get
        End Property

        Public Const HBool3FieldName As String = "HBool3"

        Public ReadOnly Property HBool3() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool3FieldName))
            End Get
        End Property

        Public Const HBool30FieldName As String = "HBool30"

        Public ReadOnly Property HBool30() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool30FieldName))
            End Get
        End Property

        Public Const HBool31FieldName As String = "HBool31"

        Public ReadOnly Property HBool31() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool31FieldName))
            End Get
        End Property

        Public Const HBool32FieldName As String = "HBool32"

        Public ReadOnly Property HBool32() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool32FieldName))
            End Get
        End Property

        Public Const HBool33FieldName As String = "HBool33"

        Public ReadOnly Property HBool33() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool33FieldName))
            End Get
        End Property

        Public Const HBool34FieldName As String = "HBool34"

        Public ReadOnly Property HBool34() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool34FieldName))
            End Get
        End Property

        Public Const HBool35FieldName As String = "HBool35"

        Public ReadOnly Property HBool35() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool35FieldName))
            End Get
        End Property

        Public Const HBool36FieldName As String = "HBool36"

        Public ReadOnly Property HBool36() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool36FieldName))
            End Get
        End Property

        Public Const HBool37FieldName As String = "HBool37"

        Public ReadOnly Property HBool37() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool37FieldName))
            End Get
        End Property

        Public Const HBool38FieldName As String = "HBool38"

        Public ReadOnly Property HBool38() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool38FieldName))
            End Get
        End Property

        Public Const HBool39FieldName As String = "HBool39"

        Public ReadOnly Property HBool39() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool39FieldName))
            End Get
        End Property

        Public Const HBool4FieldName As String = "HBool4"

        Public ReadOnly Property HBool4() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool4FieldName))
            End Get
        End Property

        Public Const HBool40FieldName As String = "HBool40"

        Public ReadOnly Property HBool40() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Comparing two flags in one criterion goes through two separate operand objects.
                ' Reading Fields.HBool40 and Fields.HBool41 each builds its own OperandProperty,
                ' so neither side depends on the other.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool40FieldName))
            End Get
        End Property

        Public Const HBool41FieldName As String = "HBool41"

        Public ReadOnly Property HBool41() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool41FieldName))
            End Get
        End Property

        Public Const HBool42FieldName As String = "HBool42"

        Public ReadOnly Property HBool42() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool42FieldName))
            End Get
        End Property

        Public Const HBool43FieldName As String = "HBool43"

        Public ReadOnly Property HBool43() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool43FieldName))
            End Get
        End Property

        Public Const HBool44FieldName As String = "HBool44"

        Public ReadOnly Property HBool44() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool44FieldName))
            End Get
        End Property

        Public Const HBool45FieldName As String = "HBool45"

        Public ReadOnly Property HBool45() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool45FieldName))
            End Get
        End Property

        Public Const HBool46FieldName As String = "HBool46"

        Public ReadOnly Property HBool46() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool46FieldName))
            End Get
        End Property

        Public Const HBool47FieldName As String = "HBool47"

        Public ReadOnly Property HBool47() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool47FieldName))
            End Get
        End Property

        Public Const HBool48FieldName As String = "HBool48"

        Public ReadOnly Property HBool48() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool48FieldName))
            End Get
        End Property

        Public Const HBool49FieldName As String = "HBool49"

        Public ReadOnly Property HBool49() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool49FieldName))
            End Get
        End Property

        Public Const HBool5FieldName As String = "HBool5"

        Public ReadOnly Property HBool5() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool5FieldName))
            End Get
        End Property

        Public Const HBool50FieldName As String = "HBool50"

        Public ReadOnly Property HBool50() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool50FieldName))
            End Get
        End Property

        Public Const HBool51FieldName As String = "HBool51"

        Public ReadOnly Property HBool51() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool51FieldName))
            End Get
        End Property

        Public Const HBool52FieldName As String = "HBool52"

        Public ReadOnly Property HBool52() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool52FieldName))
            End Get
        End Property

        Public Const HBool53FieldName As String = "HBool53"

        Public ReadOnly Property HBool53() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool53FieldName))
            End Get
        End Property

        Public Const HBool54FieldName As String = "HBool54"

        Public ReadOnly Property HBool54() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool54FieldName))
            End Get
        End Property

        Public Const HBool55FieldName As String = "HBool55"

        Public ReadOnly Property HBool55() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool55FieldName))
            End Get
        End Property

        Public Const HBool56FieldName As String = "HBool56"

        Public ReadOnly Property HBool56() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool56FieldName))
            End Get
        End Property

        Public Const HBool57FieldName As String = "HBool57"

        Public ReadOnly Property HBool57() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool57FieldName))
            End Get
        End Property

        Public Const HBool58FieldName As String = "HBool58"

        Public ReadOnly Property HBool58() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool58FieldName))
            End Get
        End Property

        Public Const HBool59FieldName As String = "HBool59"

        Public ReadOnly Property HBool59() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool59FieldName))
            End Get
        End Property

        Public Const HBool6FieldName As String = "HBool6"

        Public ReadOnly Property HBool6() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool6FieldName))
            End Get
        End Property

        Public Const HBool60FieldName As String = "HBool60"

        Public ReadOnly Property HBool60() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' The flag constants differ from one another only in their digits. A criterion
                ' string typed by hand, such as "[HBool6] = True", easily loses or gains a digit,
                ' and using the constant avoids that.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool60FieldName))
            End Get
        End Property

        Public Const HBool61FieldName As String = "HBool61"

        Public ReadOnly Property HBool61() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool61FieldName))
            End Get
        End Property

        Public Const HBool62FieldName As String = "HBool62"

        Public ReadOnly Property HBool62() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool62FieldName))
            End Get
        End Property

        Public Const HBool63FieldName As String = "HBool63"

        Public ReadOnly Property HBool63() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool63FieldName))
            End Get
        End Property

        Public Const HBool64FieldName As String = "HBool64"

        Public ReadOnly Property HBool64() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool64FieldName))
            End Get
        End Property

        Public Const HBool65FieldName As String = "HBool65"

        Public ReadOnly Property HBool65() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool65FieldName))
            End Get
        End Property

        Public Const HBool66FieldName As String = "HBool66"

        Public ReadOnly Property HBool66() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool66FieldName))
            End Get
        End Property

        Public Const HBool67FieldName As String = "HBool67"

        Public ReadOnly Property HBool67() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool67FieldName))
            End Get
        End Property

        Public Const HBool68FieldName As String = "HBool68"

        Public ReadOnly Property HBool68() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool68FieldName))
            End Get
        End Property

        Public Const HBool69FieldName As String = "HBool69"

        Public ReadOnly Property HBool69() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool69FieldName))
            End Get
        End Property

        Public Const HBool7FieldName As String = "HBool7"

        Public ReadOnly Property HBool7() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool7FieldName))
            End Get
        End Property

        Public Const HBool70FieldName As String = "HBool70"

        Public ReadOnly Property HBool70() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool70FieldName))
            End Get
        End Property

        Public Const HBool71FieldName As String = "HBool71"

        Public ReadOnly Property HBool71() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool71FieldName))
            End Get
        End Property

        Public Const HBool72FieldName As String = "HBool72"

        Public ReadOnly Property HBool72() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool72FieldName))
            End Get
        End Property

        Public Const HBool73FieldName As String = "HBool73"

        Public ReadOnly Property HBool73() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool73FieldName))
            End Get
        End Property

        Public Const HBool74FieldName As String = "HBool74"

        Public ReadOnly Property HBool74() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool74FieldName))
            End Get
        End Property

        Public Const HBool75FieldName As String = "HBool75"

        Public ReadOnly Property HBool75() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool75FieldName))
            End Get
        End Property

        Public Const HBool76FieldName As String = "HBool76"

        Public ReadOnly Property HBool76() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool76FieldName))
            End Get
        End Property

        Public Const HBool77FieldName As String = "HBool77"

        Public ReadOnly Property HBool77() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool77FieldName))
            End Get
        End Property

        Public Const HBool78FieldName As String = "HBool78"

        Public ReadOnly Property HBool78() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool78FieldName))
            End Get
        End Property

        Public Const HBool79FieldName As String = "HBool79"

        Public ReadOnly Property HBool79() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool79FieldName))
            End Get
        End Property

        Public Const HBool8FieldName As String = "HBool8"

        Public ReadOnly Property HBool8() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool8FieldName))
            End Get
        End Property

        Public Const HBool80FieldName As String = "HBool80"

        Public ReadOnly Property HBool80() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' This class offers a path from a ClientHistory to its Client through the Client
                ' member. Going the other way, from a client to its records, depends on what
                ' Client.FieldsClass provides.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool80FieldName))
            End Get
        End Property

        Public Const HBool81FieldName As String = "HBool81"

        Public ReadOnly Property HBool81() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool81FieldName))
            End Get
        End Property

        Public Const HBool82FieldName As String = "HBool82"

        Public ReadOnly Property HBool82() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool82FieldName))
            End Get
        End Property

        Public Const HBool83FieldName As String = "HBool83"

        Public ReadOnly Property HBool83() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool83FieldName))
            End Get
        End Property

        Public Const HBool84FieldName As String = "HBool84"

        Public ReadOnly Property HBool84() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool84FieldName))
            End Get
        End Property

        Public Const HBool85FieldName As String = "HBool85"

        Public ReadOnly Property HBool85() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool85FieldName))
            End Get
        End Property

        Public Const HBool86FieldName As String = "HBool86"

        Public ReadOnly Property HBool86() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool86FieldName))
            End Get
        End Property

        Public Const HBool87FieldName As String = "HBool87"

        Public ReadOnly Property HBool87() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool87FieldName))
            End Get
        End Property

        Public Const HBool88FieldName As String = "HBool88"

        Public ReadOnly Property HBool88() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool88FieldName))
            End Get
        End Property

        Public Const HBool89FieldName As String = "HBool89"

        Public ReadOnly Property HBool89() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool89FieldName))
            End Get
        End Property

        Public Const HBool9FieldName As String = "HBool9"

        Public ReadOnly Property HBool9() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool9FieldName))
            End Get
        End Property

        Public Const HBool90FieldName As String = "HBool90"

        Public ReadOnly Property HBool90() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool90FieldName))
            End Get
        End Property

        Public Const HBool91FieldName As String = "HBool91"

        Public ReadOnly Property HBool91() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool91FieldName))
            End Get
        End Property

        Public Const HBool92FieldName As String = "HBool92"

        Public ReadOnly Property HBool92() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool92FieldName))
            End Get
        End Property

        Public Const HBool93FieldName As String = "HBool93"

        Public ReadOnly Property HBool93() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool93FieldName))
            End Get
        End Property

        Public Const HBool94FieldName As String = "HBool94"

        Public ReadOnly Property HBool94() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool94FieldName))
            End Get
        End Property

        Public Const HBool95FieldName As String = "HBool95"

        Public ReadOnly Property HBool95() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool95FieldName))
            End Get
        End Property

        Public Const HBool96FieldName As String = "HBool96"

        Public ReadOnly Property HBool96() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool96FieldName))
            End Get
        End Property

        Public Const HBool97FieldName As String = "HBool97"

        Public ReadOnly Property HBool97() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool97FieldName))
            End Get
        End Property

        Public Const HBool98FieldName As String = "HBool98"

        Public ReadOnly Property HBool98() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool98FieldName))
            End Get
        End Property

        Public Const HBool99FieldName As String = "HBool99"

        Public ReadOnly Property HBool99() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' HBool99 is the last entry for the flags in string order. The date operands start
                ' right after it.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HBool99FieldName))
            End Get
        End Property

        ''' <summary>
        ''' Date operands compare against full DateTime values, time of day included. An unset slot
        ''' holds DateTime.MinValue, so a range filter meant to skip empty dates must exclude that
        ''' value explicitly.
        ''' </summary>
        Public Const HDate1FieldName As String = "HDate1"

        Public ReadOnly Property HDate1() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Worked range: New BetweenOperator(Fields.HDate1, startValue, endValue) includes
                ' both ends. An end at midnight of the last day leaves out entries later that day.
                ' A less-than test against the following midnight covers the whole day.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate1FieldName))
            End Get
        End Property

        Public Const HDate10FieldName As String = "HDate10"

        Public ReadOnly Property HDate10() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' New SortProperty(Fields.HDate10, SortingDirection.Ascending) orders query
                ' results by slot 10. Where unset slots land depends on how their empty value is
                ' stored.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate10FieldName))
            End Get
        End Property

        Public Const HDate11FieldName As String = "HDate11"

        Public ReadOnly Property HDate11() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate11FieldName))
            End Get
        End Property

        Public Const HDate12FieldName As String = "HDate12"

        Public ReadOnly Property HDate12() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate12FieldName))
            End Get
        End Property

        Public Const HDate13FieldName As String = "HDate13"

        Public ReadOnly Property HDate13() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate13FieldName))
            End Get
        End Property

        Public Const HDate14FieldName As String = "HDate14"

        Public ReadOnly Property HDate14() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate14FieldName))
            End Get
        End Property

        Public Const HDate15FieldName As String = "HDate15"

        Public ReadOnly Property HDate15() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate15FieldName))
            End Get
        End Property

        Public Const HDate16FieldName As String = "HDate16"

        Public ReadOnly Property HDate16() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate16FieldName))
            End Get
        End Property

        Public Const HDate17FieldName As String = "HDate17"

        Public ReadOnly Property HDate17() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate17FieldName))
            End Get
        End Property

        Public Const HDate18FieldName As String = "HDate18"

        Public ReadOnly Property HDate18() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate18FieldName))
            End Get
        End Property

        Public Const HDate19FieldName As String = "HDate19"

        Public ReadOnly Property HDate19() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate19FieldName))
            End Get
        End Property

        Public Const HDate2FieldName As String = "HDate2"

        Public ReadOnly Property HDate2() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A criterion that runs as a database query compares committed values. A record
                ' whose HDate2 was just edited in memory is selected or rejected by its stored
                ' value until it is saved.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate2FieldName))
            End Get
        End Property

        Public Const HDate20FieldName As String = "HDate20"

        Public ReadOnly Property HDate20() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate20FieldName))
            End Get
        End Property

        Public Const HDate21FieldName As String = "HDate21"

        Public ReadOnly Property HDate21() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate21FieldName))
            End Get
        End Property

        Public Const HDate22FieldName As String = "HDate22"

        Public ReadOnly Property HDate22() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate22FieldName))
            End Get
        End Property

        Public Const HDate23FieldName As String = "HDate23"

        Public ReadOnly Property HDate23() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate23FieldName))
            End Get
        End Property

        Public Const HDate24FieldName As String = "HDate24"

        Public ReadOnly Property HDate24() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate24FieldName))
            End Get
        End Property

        Public Const HDate25FieldName As String = "HDate25"

        Public ReadOnly Property HDate25() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate25FieldName))
            End Get
        End Property

        Public Const HDate26FieldName As String = "HDate26"

        Public ReadOnly Property HDate26() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate26FieldName))
            End Get
        End Property

        Public Const HDate27FieldName As String = "HDate27"

        Public ReadOnly Property HDate27() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate27FieldName))
            End Get
        End Property

        Public Const HDate28FieldName As String = "HDate28"

        Public ReadOnly Property HDate28() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate28FieldName))
            End Get
        End Property

        Public Const HDate29FieldName As String = "HDate29"

        Public ReadOnly Property HDate29() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate29FieldName))
            End Get
        End Property

        Public Const HDate3FieldName As String = "HDate3"

        Public ReadOnly Property HDate3() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate3FieldName))
            End Get
        End Property

        Public Const HDate30FieldName As String = "HDate30"

        Public ReadOnly Property HDate30() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate30FieldName))
            End Get
        End Property

        Public Const HDate31FieldName As String = "HDate31"

        Public ReadOnly Property HDate31() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate31FieldName))
            End Get
        End Property

        Public Const HDate32FieldName As String = "HDate32"

        Public ReadOnly Property HDate32() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate32FieldName))
            End Get
        End Property

        Public Const HDate33FieldName As String = "HDate33"

        Public ReadOnly Property HDate33() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate33FieldName))
            End Get
        End Property

        Public Const HDate34FieldName As String = "HDate34"

        Public ReadOnly Property HDate34() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate34FieldName))
            End Get
        End Property

        Public Const HDate35FieldName As String = "HDate35"

        Public ReadOnly Property HDate35() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate35FieldName))
            End Get
        End Property

        Public Const HDate36FieldName As String = "HDate36"

        Public ReadOnly Property HDate36() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate36FieldName))
            End Get
        End Property

        Public Const HDate37FieldName As String = "HDate37"

        Public ReadOnly Property HDate37() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate37FieldName))
            End Get
        End Property

        Public Const HDate38FieldName As String = "HDate38"

        Public ReadOnly Property HDate38() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate38FieldName))
            End Get
        End Property

        Public Const HDate39FieldName As String = "HDate39"

        Public ReadOnly Property HDate39() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate39FieldName))
            End Get
        End Property

        Public Const HDate4FieldName As String = "HDate4"

        Public ReadOnly Property HDate4() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate4FieldName))
            End Get
        End Property

        Public Const HDate40FieldName As String = "HDate40"

        Public ReadOnly Property HDate40() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate40FieldName))
            End Get
        End Property

        Public Const HDate5FieldName As String = "HDate5"

        Public ReadOnly Property HDate5() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate5FieldName))
            End Get
        End Property

        Public Const HDate6FieldName As String = "HDate6"

        Public ReadOnly Property HDate6() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate6FieldName))
            End Get
        End Property

        Public Const HDate7FieldName As String = "HDate7"

        Public ReadOnly Property HDate7() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate7FieldName))
            End Get
        End Property

        Public Const HDate8FieldName As String = "HDate8"

        Public ReadOnly Property HDate8() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate8FieldName))
            End Get
        End Property

        Public Const HDate9FieldName As String = "HDate9"

        Public ReadOnly Property HDate9() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HDate9FieldName))
            End Get
        End Property

        ''' <summary>
        ''' An unset numeric slot holds 0, so a filter such as HNumeric1 = 0 also matches records
        ''' where the slot was never filled.
        ''' </summary>
        Public Const HNumeric1FieldName As String = "HNumeric1"

        ''' <summary>
        ''' Worked criterion: New BinaryOperator(Fields.HNumeric1, 100D, BinaryOperatorType.Greater)
        ''' selects records whose slot 1 holds more than 100. The string form "[HNumeric1] &gt; 100"
        ''' names the same member by the same text.
        ''' </summary>
        Public ReadOnly Property HNumeric1() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric1FieldName))
            End Get
        End Property

        Public Const HNumeric10FieldName As String = "HNumeric10"

        Public ReadOnly Property HNumeric10() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Between on numbers includes both bounds. New BetweenOperator(Fields.HNumeric10,
                ' 1D, 5D) matches 1, 5 and every value in between, 1.5 included.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric10FieldName))
            End Get
        End Property

        Public Const HNumeric11FieldName As String = "HNumeric11"

        Public ReadOnly Property HNumeric11() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric11FieldName))
            End Get
        End Property

        Public Const HNumeric12FieldName As String = "HNumeric12"

        Public ReadOnly Property HNumeric12() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric12FieldName))
            End Get
        End Property

        Public Const HNumeric13FieldName As String = "HNumeric13"

        Public ReadOnly Property HNumeric13() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric13FieldName))
            End Get
        End Property

        Public Const HNumeric14FieldName As String = "HNumeric14"

        Public ReadOnly Property HNumeric14() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric14FieldName))
            End Get
        End Property

        Public Const HNumeric15FieldName As String = "HNumeric15"

        Public ReadOnly Property HNumeric15() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric15FieldName))
            End Get
        End Property

        Public Const HNumeric16FieldName As String = "HNumeric16"

        Public ReadOnly Property HNumeric16() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric16FieldName))
            End Get
        End Property

        Public Const HNumeric17FieldName As String = "HNumeric17"

        Public ReadOnly Property HNumeric17() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric17FieldName))
            End Get
        End Property

        Public Const HNumeric18FieldName As String = "HNumeric18"

        Public ReadOnly Property HNumeric18() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric18FieldName))
            End Get
        End Property

        Public Const HNumeric19FieldName As String = "HNumeric19"

        Public ReadOnly Property HNumeric19() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric19FieldName))
            End Get
        End Property

        Public Const HNumeric2FieldName As String = "HNumeric2"

        Public ReadOnly Property HNumeric2() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A "filled" test written as <> 0 excludes both unset slots and slots deliberately
                ' set to 0. No criterion on this column can tell the two apart.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric2FieldName))
            End Get
        End Property

        Public Const HNumeric20FieldName As String = "HNumeric20"

        Public ReadOnly Property HNumeric20() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric20FieldName))
            End Get
        End Property

        Public Const HNumeric21FieldName As String = "HNumeric21"

        Public ReadOnly Property HNumeric21() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric21FieldName))
            End Get
        End Property

        Public Const HNumeric22FieldName As String = "HNumeric22"

        Public ReadOnly Property HNumeric22() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric22FieldName))
            End Get
        End Property

        Public Const HNumeric23FieldName As String = "HNumeric23"

        Public ReadOnly Property HNumeric23() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric23FieldName))
            End Get
        End Property

        Public Const HNumeric24FieldName As String = "HNumeric24"

        Public ReadOnly Property HNumeric24() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric24FieldName))
            End Get
        End Property

        Public Const HNumeric25FieldName As String = "HNumeric25"

        Public ReadOnly Property HNumeric25() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric25FieldName))
            End Get
        End Property

        Public Const HNumeric26FieldName As String = "HNumeric26"

        Public ReadOnly Property HNumeric26() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric26FieldName))
            End Get
        End Property

        Public Const HNumeric27FieldName As String = "HNumeric27"

        Public ReadOnly Property HNumeric27() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric27FieldName))
            End Get
        End Property

        Public Const HNumeric28FieldName As String = "HNumeric28"

        Public ReadOnly Property HNumeric28() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric28FieldName))
            End Get
        End Property

        Public Const HNumeric29FieldName As String = "HNumeric29"

        Public ReadOnly Property HNumeric29() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric29FieldName))
            End Get
        End Property

        Public Const HNumeric3FieldName As String = "HNumeric3"

        Public ReadOnly Property HNumeric3() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' New BinaryOperator(Fields.HNumeric3, Fields.HNumeric4,
                ' BinaryOperatorType.Greater) compares two slots of the same record inside the
                ' query, without loading either one into an object.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric3FieldName))
            End Get
        End Property

        Public Const HNumeric30FieldName As String = "HNumeric30"

        Public ReadOnly Property HNumeric30() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric30FieldName))
            End Get
        End Property

        Public Const HNumeric31FieldName As String = "HNumeric31"

        Public ReadOnly Property HNumeric31() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric31FieldName))
            End Get
        End Property

        Public Const HNumeric32FieldName As String = "HNumeric32"

        Public ReadOnly Property HNumeric32() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric32FieldName))
            End Get
        End Property

        Public Const HNumeric33FieldName As String = "HNumeric33"

        Public ReadOnly Property HNumeric33() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric33FieldName))
            End Get
        End Property

        Public Const HNumeric34FieldName As String = "HNumeric34"

        Public ReadOnly Property HNumeric34() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric34FieldName))
            End Get
        End Property

        Public Const HNumeric35FieldName As String = "HNumeric35"

        Public ReadOnly Property HNumeric35() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric35FieldName))
            End Get
        End Property

        Public Const HNumeric36FieldName As String = "HNumeric36"

        Public ReadOnly Property HNumeric36() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric36FieldName))
            End Get
        End Property

        Public Const HNumeric37FieldName As String = "HNumeric37"

        Public ReadOnly Property HNumeric37() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric37FieldName))
            End Get
        End Property

        Public Const HNumeric38FieldName As String = "HNumeric38"

        Public ReadOnly Property HNumeric38() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric38FieldName))
            End Get
        End Property

        Public Const HNumeric39FieldName As String = "HNumeric39"

        Public ReadOnly Property HNumeric39() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric39FieldName))
            End Get
        End Property

        Public Const HNumeric4FieldName As String = "HNumeric4"

        Public ReadOnly Property HNumeric4() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' New InOperator(Fields.HNumeric4, New Object() {1D, 2D, 3D}) matches records
                ' whose slot 4 holds any of the listed values.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric4FieldName))
            End Get
        End Property

        Public Const HNumeric40FieldName As String = "HNumeric40"

        Public ReadOnly Property HNumeric40() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric40FieldName))
            End Get
        End Property

        Public Const HNumeric41FieldName As String = "HNumeric41"

        Public ReadOnly Property HNumeric41() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric41FieldName))
            End Get
        End Property

        Public Const HNumeric42FieldName As String = "HNumeric42"

        Public ReadOnly Property HNumeric42() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric42FieldName))
            End Get
        End Property

        Public Const HNumeric43FieldName As String = "HNumeric43"

        Public ReadOnly Property HNumeric43() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric43FieldName))
            End Get
        End Property

        Public Const HNumeric44FieldName As String = "HNumeric44"

        Public ReadOnly Property HNumeric44() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric44FieldName))
            End Get
        End Property

        Public Const HNumeric45FieldName As String = "HNumeric45"

        Public ReadOnly Property HNumeric45() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric45FieldName))
            End Get
        End Property

        Public Const HNumeric46FieldName As String = "HNumeric46"

        Public ReadOnly Property HNumeric46() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric46FieldName))
            End Get
        End Property

        Public Const HNumeric47FieldName As String = "HNumeric47"

        Public ReadOnly Property HNumeric47() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric47FieldName))
            End Get
        End Property

        Public Const HNumeric48FieldName As String = "HNumeric48"

        Public ReadOnly Property HNumeric48() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric48FieldName))
            End Get
        End Property

        Public Const HNumeric49FieldName As String = "HNumeric49"

        Public ReadOnly Property HNumeric49() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric49FieldName))
            End Get
        End Property

        Public Const HNumeric5FieldName As String = "HNumeric5"

        Public ReadOnly Property HNumeric5() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric5FieldName))
            End Get
        End Property

        Public Const HNumeric50FieldName As String = "HNumeric50"

        Public ReadOnly Property HNumeric50() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric50FieldName))
            End Get
        End Property

        Public Const HNumeric51FieldName As String = "HNumeric51"

        Public ReadOnly Property HNumeric51() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric51FieldName))
            End Get
        End Property

        Public Const HNumeric52FieldName As String = "HNumeric52"

        Public ReadOnly Property HNumeric52() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric52FieldName))
            End Get
        End Property

        Public Const HNumeric53FieldName As String = "HNumeric53"

        Public ReadOnly Property HNumeric53() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric53FieldName))
            End Get
        End Property

        Public Const HNumeric54FieldName As String = "HNumeric54"

        Public ReadOnly Property HNumeric54() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric54FieldName))
            End Get
        End Property

        Public Const HNumeric55FieldName As String = "HNumeric55"

        Public ReadOnly Property HNumeric55() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric55FieldName))
            End Get
        End Property

        Public Const HNumeric56FieldName As String = "HNumeric56"

        Public ReadOnly Property HNumeric56() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric56FieldName))
            End Get
        End Property

        Public Const HNumeric57FieldName As String = "HNumeric57"

        Public ReadOnly Property HNumeric57() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric57FieldName))
            End Get
        End Property

        Public Const HNumeric58FieldName As String = "HNumeric58"

        Public ReadOnly Property HNumeric58() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric58FieldName))
            End Get
        End Property

        Public Const HNumeric59FieldName As String = "HNumeric59"

        Public ReadOnly Property HNumeric59() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric59FieldName))
            End Get
        End Property

        Public Const HNumeric6FieldName As String = "HNumeric6"

        Public ReadOnly Property HNumeric6() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Arithmetic can sit inside a criterion. New BinaryOperator(New
                ' BinaryOperator(Fields.HNumeric6, Fields.HNumeric7, BinaryOperatorType.Plus),
                ' 100D, BinaryOperatorType.Greater) selects records whose slots 6 and 7 add up to
                ' more than 100, and unset slots count as 0 in that sum.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric6FieldName))
            End Get
        End Property

        Public Const HNumeric60FieldName As String = "HNumeric60"

        Public ReadOnly Property HNumeric60() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric60FieldName))
            End Get
        End Property

        Public Const HNumeric61FieldName As String = "HNumeric61"

        Public ReadOnly Property HNumeric61() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric61FieldName))
            End Get
        End Property

        Public Const HNumeric62FieldName As String = "HNumeric62"

        Public ReadOnly Property HNumeric62() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric62FieldName))
            End Get
        End Property

        Public Const HNumeric63FieldName As String = "HNumeric63"

        Public ReadOnly Property HNumeric63() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric63FieldName))
            End Get
        End Property

        Public Const HNumeric64FieldName As String = "HNumeric64"

        Public ReadOnly Property HNumeric64() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric64FieldName))
            End Get
        End Property

        Public Const HNumeric65FieldName As String = "HNumeric65"

        Public ReadOnly Property HNumeric65() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric65FieldName))
            End Get
        End Property

        Public Const HNumeric66FieldName As String = "HNumeric66"

        Public ReadOnly Property HNumeric66() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric66FieldName))
            End Get
        End Property

        Public Const HNumeric67FieldName As String = "HNumeric67"

        Public ReadOnly Property HNumeric67() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric67FieldName))
            End Get
        End Property

        Public Const HNumeric68FieldName As String = "HNumeric68"

        Public ReadOnly Property HNumeric68() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric68FieldName))
            End Get
        End Property

        Public Const HNumeric69FieldName As String = "HNumeric69"

        Public ReadOnly Property HNumeric69() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric69FieldName))
            End Get
        End Property

        Public Const HNumeric7FieldName As String = "HNumeric7"

        Public ReadOnly Property HNumeric7() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric7FieldName))
            End Get
        End Property

        Public Const HNumeric70FieldName As String = "HNumeric70"

        Public ReadOnly Property HNumeric70() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric70FieldName))
            End Get
        End Property

        Public Const HNumeric71FieldName As String = "HNumeric71"

        Public ReadOnly Property HNumeric71() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric71FieldName))
            End Get
        End Property

        Public Const HNumeric72FieldName As String = "HNumeric72"

        Public ReadOnly Property HNumeric72() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric72FieldName))
            End Get
        End Property

        Public Const HNumeric73FieldName As String = "HNumeric73"

        Public ReadOnly Property HNumeric73() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric73FieldName))
            End Get
        End Property

        Public Const HNumeric74FieldName As String = "HNumeric74"

        Public ReadOnly Property HNumeric74() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric74FieldName))
            End Get
        End Property

        Public Const HNumeric75FieldName As String = "HNumeric75"

        Public ReadOnly Property HNumeric75() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric75FieldName))
            End Get
        End Property

        Public Const HNumeric76FieldName As String = "HNumeric76"

        Public ReadOnly Property HNumeric76() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric76FieldName))
            End Get
        End Property

        Public Const HNumeric77FieldName As String = "HNumeric77"

        Public ReadOnly Property HNumeric77() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric77FieldName))
            End Get
        End Property

        Public Const HNumeric78FieldName As String = "HNumeric78"

        Public ReadOnly Property HNumeric78() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric78FieldName))
            End Get
        End Property

        Public Const HNumeric79FieldName As String = "HNumeric79"

        Public ReadOnly Property HNumeric79() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric79FieldName))
            End Get
        End Property

        Public Const HNumeric8FieldName As String = "HNumeric8"

        Public ReadOnly Property HNumeric8() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric8FieldName))
            End Get
        End Property

        Public Const HNumeric80FieldName As String = "HNumeric80"

        Public ReadOnly Property HNumeric80() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric80FieldName))
            End Get
        End Property

        Public Const HNumeric81FieldName As String = "HNumeric81"

        Public ReadOnly Property HNumeric81() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric81FieldName))
            End Get
        End Property

        Public Const HNumeric82FieldName As String = "HNumeric82"

        Public ReadOnly Property HNumeric82() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric82FieldName))
            End Get
        End Property

        Public Const HNumeric83FieldName As String = "HNumeric83"

        Public ReadOnly Property HNumeric83() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric83FieldName))
            End Get
        End Property

        Public Const HNumeric84FieldName As String = "HNumeric84"

        Public ReadOnly Property HNumeric84() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric84FieldName))
            End Get
        End Property

        Public Const HNumeric85FieldName As String = "HNumeric85"

        Public ReadOnly Property HNumeric85() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric85FieldName))
            End Get
        End Property

        Public Const HNumeric86FieldName As String = "HNumeric86"

        Public ReadOnly Property HNumeric86() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric86FieldName))
            End Get
        End Property

        Public Const HNumeric87FieldName As String = "HNumeric87"

        Public ReadOnly Property HNumeric87() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric87FieldName))
            End Get
        End Property

        Public Const HNumeric88FieldName As String = "HNumeric88"

        Public ReadOnly Property HNumeric88() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric88FieldName))
            End Get
        End Property

        Public Const HNumeric89FieldName As String = "HNumeric89"

        Public ReadOnly Property HNumeric89() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric89FieldName))
            End Get
        End Property

        Public Const HNumeric9FieldName As String = "HNumeric9"

        Public ReadOnly Property HNumeric9() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric9FieldName))
            End Get
        End Property

        Public Const HNumeric90FieldName As String = "HNumeric90"

        Public ReadOnly Property HNumeric90() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' HNumeric90 is the highest numeric operand and the last numeric entry in string
                ' order. The text operands start after it.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HNumeric90FieldName))
            End Get
        End Property

        ''' <summary>
        ''' A text slot that was never written holds null, not an empty string. An equality test
        ''' against "" does not match it, so test for null as well.
        ''' </summary>
        Public Const HText1FieldName As String = "HText1"

        Public ReadOnly Property HText1() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Worked null-or-empty test: GroupOperator.Or(New NullOperator(Fields.HText1), New
                ' BinaryOperator(Fields.HText1, "")) matches both unwritten slots and slots set to
                ' "".
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText1FieldName))
            End Get
        End Property

        Public Const HText10FieldName As String = "HText10"

        Public ReadOnly Property HText10() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' New FunctionOperator(FunctionOperatorType.Contains, Fields.HText10, "abc") runs
                ' in the query. Records are chosen without loading the delayed text into each
                ' object.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText10FieldName))
            End Get
        End Property

        Public Const HText11FieldName As String = "HText11"

        Public ReadOnly Property HText11() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText11FieldName))
            End Get
        End Property

        Public Const HText12FieldName As String = "HText12"

        Public ReadOnly Property HText12() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText12FieldName))
            End Get
        End Property

        Public Const HText13FieldName As String = "HText13"

        Public ReadOnly Property HText13() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText13FieldName))
            End Get
        End Property

        Public Const HText14FieldName As String = "HText14"

        Public ReadOnly Property HText14() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText14FieldName))
            End Get
        End Property

        Public Const HText15FieldName As String = "HText15"

        Public ReadOnly Property HText15() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText15FieldName))
            End Get
        End Property

        Public Const HText16FieldName As String = "HText16"

        Public ReadOnly Property HText16() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText16FieldName))
            End Get
        End Property

        Public Const HText17FieldName As String = "HText17"

        Public ReadOnly Property HText17() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText17FieldName))
            End Get
        End Property

        Public Const HText18FieldName As String = "HText18"

        Public ReadOnly Property HText18() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText18FieldName))
            End Get
        End Property

        Public Const HText19FieldName As String = "HText19"

        Public ReadOnly Property HText19() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText19FieldName))
            End Get
        End Property

        Public Const HText2FieldName As String = "HText2"

        Public ReadOnly Property HText2() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' When a criterion runs in a database query, case sensitivity of equality and
                ' Contains on text slots follows the database collation, not VB's Option Compare
                ' setting.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText2FieldName))
            End Get
        End Property

        Public Const HText20FieldName As String = "HText20"

        Public ReadOnly Property HText20() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText20FieldName))
            End Get
        End Property

        Public Const HText21FieldName As String = "HText21"

        Public ReadOnly Property HText21() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText21FieldName))
            End Get
        End Property

        Public Const HText22FieldName As String = "HText22"

        Public ReadOnly Property HText22() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText22FieldName))
            End Get
        End Property

        Public Const HText23FieldName As String = "HText23"

        Public ReadOnly Property HText23() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText23FieldName))
            End Get
        End Property

        Public Const HText24FieldName As String = "HText24"

        Public ReadOnly Property HText24() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText24FieldName))
            End Get
        End Property

        Public Const HText25FieldName As String = "HText25"

        Public ReadOnly Property HText25() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText25FieldName))
            End Get
        End Property

        Public Const HText26FieldName As String = "HText26"

        Public ReadOnly Property HText26() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText26FieldName))
            End Get
        End Property

        Public Const HText27FieldName As String = "HText27"

        Public ReadOnly Property HText27() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText27FieldName))
            End Get
        End Property

        Public Const HText28FieldName As String = "HText28"

        Public ReadOnly Property HText28() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText28FieldName))
            End Get
        End Property

        Public Const HText29FieldName As String = "HText29"

        Public ReadOnly Property HText29() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText29FieldName))
            End Get
        End Property

        Public Const HText3FieldName As String = "HText3"

        Public ReadOnly Property HText3() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' FunctionOperatorType.StartsWith is used the same way as Contains. Both take the
                ' operand first and the text second.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText3FieldName))
            End Get
        End Property

        Public Const HText30FieldName As String = "HText30"

        Public ReadOnly Property HText30() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText30FieldName))
            End Get
        End Property

        Public Const HText31FieldName As String = "HText31"

        Public ReadOnly Property HText31() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText31FieldName))
            End Get
        End Property

        Public Const HText32FieldName As String = "HText32"

        Public ReadOnly Property HText32() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText32FieldName))
            End Get
        End Property

        Public Const HText33FieldName As String = "HText33"

        Public ReadOnly Property HText33() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText33FieldName))
            End Get
        End Property

        Public Const HText34FieldName As String = "HText34"

        Public ReadOnly Property HText34() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText34FieldName))
            End Get
        End Property

        Public Const HText35FieldName As String = "HText35"

        Public ReadOnly Property HText35() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText35FieldName))
            End Get
        End Property

        Public Const HText36FieldName As String = "HText36"

        Public ReadOnly Property HText36() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText36FieldName))
            End Get
        End Property

        Public Const HText37FieldName As String = "HText37"

        Public ReadOnly Property HText37() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText37FieldName))
            End Get
        End Property

        Public Const HText38FieldName As String = "HText38"

        Public ReadOnly Property HText38() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText38FieldName))
            End Get
        End Property

        Public Const HText39FieldName As String = "HText39"

        Public ReadOnly Property HText39() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText39FieldName))
            End Get
        End Property

        Public Const HText4FieldName As String = "HText4"

        Public ReadOnly Property HText4() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText4FieldName))
            End Get
        End Property

        Public Const HText40FieldName As String = "HText40"

        Public ReadOnly Property HText40() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' New BinaryOperator(Fields.HText40, Fields.HText41, BinaryOperatorType.Equal)
                ' compares two text slots of one record inside the query, without loading either
                ' value.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText40FieldName))
            End Get
        End Property

        Public Const HText41FieldName As String = "HText41"

        Public ReadOnly Property HText41() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText41FieldName))
            End Get
        End Property

        Public Const HText42FieldName As String = "HText42"

        Public ReadOnly Property HText42() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText42FieldName))
            End Get
        End Property

        Public Const HText43FieldName As String = "HText43"

        Public ReadOnly Property HText43() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText43FieldName))
            End Get
        End Property

        Public Const HText44FieldName As String = "HText44"

        Public ReadOnly Property HText44() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText44FieldName))
            End Get
        End Property

        Public Const HText45FieldName As String = "HText45"

        Public ReadOnly Property HText45() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText45FieldName))
            End Get
        End Property

        Public Const HText46FieldName As String = "HText46"

        Public ReadOnly Property HText46() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText46FieldName))
            End Get
        End Property

        Public Const HText47FieldName As String = "HText47"

        Public ReadOnly Property HText47() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText47FieldName))
            End Get
        End Property

        Public Const HText48FieldName As String = "HText48"

        Public ReadOnly Property HText48() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText48FieldName))
            End Get
        End Property

        Public Const HText49FieldName As String = "HText49"

        Public ReadOnly Property HText49() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText49FieldName))
            End Get
        End Property

        Public Const HText5FieldName As String = "HText5"

        Public ReadOnly Property HText5() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText5FieldName))
            End Get
        End Property

        Public Const HText50FieldName As String = "HText50"

        Public ReadOnly Property HText50() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText50FieldName))
            End Get
        End Property

        Public Const HText51FieldName As String = "HText51"

        Public ReadOnly Property HText51() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText51FieldName))
            End Get
        End Property

        Public Const HText52FieldName As String = "HText52"

        Public ReadOnly Property HText52() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText52FieldName))
            End Get
        End Property

        Public Const HText53FieldName As String = "HText53"

        Public ReadOnly Property HText53() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText53FieldName))
            End Get
        End Property

        Public Const HText54FieldName As String = "HText54"

        Public ReadOnly Property HText54() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText54FieldName))
            End Get
        End Property

        Public Const HText55FieldName As String = "HText55"

        Public ReadOnly Property HText55() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText55FieldName))
            End Get
        End Property

        Public Const HText56FieldName As String = "HText56"

        Public ReadOnly Property HText56() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText56FieldName))
            End Get
        End Property

        Public Const HText57FieldName As String = "HText57"

        Public ReadOnly Property HText57() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText57FieldName))
            End Get
        End Property

        Public Const HText58FieldName As String = "HText58"

        Public ReadOnly Property HText58() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText58FieldName))
            End Get
        End Property

        Public Const HText59FieldName As String = "HText59"

        Public ReadOnly Property HText59() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText59FieldName))
            End Get
        End Property

        Public Const HText6FieldName As String = "HText6"

        Public ReadOnly Property HText6() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText6FieldName))
            End Get
        End Property

        Public Const HText60FieldName As String = "HText60"

        Public ReadOnly Property HText60() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' New BinaryOperator(New FunctionOperator(FunctionOperatorType.Len,
                ' Fields.HText60), 500, BinaryOperatorType.Greater) finds records whose slot 60
                ' text is longer than 500 characters, without loading the text itself.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText60FieldName))
            End Get
        End Property

        Public Const HText61FieldName As String = "HText61"

        Public ReadOnly Property HText61() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText61FieldName))
            End Get
        End Property

        Public Const HText62FieldName As String = "HText62"

        Public ReadOnly Property HText62() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText62FieldName))
            End Get
        End Property

        Public Const HText63FieldName As String = "HText63"

        Public ReadOnly Property HText63() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText63FieldName))
            End Get
        End Property

        Public Const HText64FieldName As String = "HText64"

        Public ReadOnly Property HText64() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText64FieldName))
            End Get
        End Property

        Public Const HText65FieldName As String = "HText65"

        Public ReadOnly Property HText65() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText65FieldName))
            End Get
        End Property

        Public Const HText66FieldName As String = "HText66"

        Public ReadOnly Property HText66() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText66FieldName))
            End Get
        End Property

        Public Const HText67FieldName As String = "HText67"

        Public ReadOnly Property HText67() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText67FieldName))
            End Get
        End Property

        Public Const HText68FieldName As String = "HText68"

        Public ReadOnly Property HText68() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText68FieldName))
            End Get
        End Property

        Public Const HText69FieldName As String = "HText69"

        Public ReadOnly Property HText69() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText69FieldName))
            End Get
        End Property

        Public Const HText7FieldName As String = "HText7"

        Public ReadOnly Property HText7() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText7FieldName))
            End Get
        End Property

        Public Const HText70FieldName As String = "HText70"

        Public ReadOnly Property HText70() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText70FieldName))
            End Get
        End Property

        Public Const HText71FieldName As String = "HText71"

        Public ReadOnly Property HText71() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText71FieldName))
            End Get
        End Property

        Public Const HText72FieldName As String = "HText72"

        Public ReadOnly Property HText72() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText72FieldName))
            End Get
        End Property

        Public Const HText73FieldName As String = "HText73"

        Public ReadOnly Property HText73() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText73FieldName))
            End Get
        End Property

        Public Const HText74FieldName As String = "HText74"

        Public ReadOnly Property HText74() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText74FieldName))
            End Get
        End Property

        Public Const HText75FieldName As String = "HText75"

        Public ReadOnly Property HText75() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText75FieldName))
            End Get
        End Property

        Public Const HText76FieldName As String = "HText76"

        Public ReadOnly Property HText76() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText76FieldName))
            End Get
        End Property

        Public Const HText77FieldName As String = "HText77"

        Public ReadOnly Property HText77() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText77FieldName))
            End Get
        End Property

        Public Const HText78FieldName As String = "HText78"

        Public ReadOnly Property HText78() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText78FieldName))
            End Get
        End Property

        Public Const HText79FieldName As String = "HText79"

        Public ReadOnly Property HText79() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText79FieldName))
            End Get
        End Property

        Public Const HText8FieldName As String = "HText8"

        Public ReadOnly Property HText8() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText8FieldName))
            End Get
        End Property

        Public Const HText80FieldName As String = "HText80"

        Public ReadOnly Property HText80() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' HText80 is the highest text slot number, but it is not the last entry here,
                ' because entries follow string order.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText80FieldName))
            End Get
        End Property

        ''' <summary>
        ''' Last entry in string order among the text operands; HText9 sorts after HText80.
        ''' </summary>
        Public Const HText9FieldName As String = "HText9"

        Public ReadOnly Property HText9() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Every number from 1 to 80 has a text operand in this class, each found at the
                ' string position of its name.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HText9FieldName))
            End Get
        End Property

    End Class
End Class
