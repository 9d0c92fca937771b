' Stand-in for DevExpress XPO's mapping attributes, written for this project: only the forms src uses.
Namespace DevExpress.Xpo

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class SizeAttribute
        Inherits Attribute
        Public Const Unlimited As Integer = -1
        ''' <summary>
        ''' The size is dropped here, while XPO's SizeAttribute keeps it and schema creation uses it
        ''' for the column's length.
        ''' </summary>
        Public Sub New(size As Integer)
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class KeyAttribute
        Inherits Attribute
        Public AutoGen As Boolean
        Public Sub New()
        End Sub
        Public Sub New(autoGenerate As Boolean)
            AutoGen = autoGenerate
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class DelayedAttribute
        Inherits Attribute
        Public Sub New()
        End Sub
        Public Sub New(updateModifiedOnly As Boolean)
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class AssociationAttribute
        Inherits Attribute
        Public ReadOnly Name As String
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, elementType As Type)
            Me.Name = name
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class Or AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class PersistentAttribute
        Inherits Attribute
        Public ReadOnly MapTo As String
        Public Sub New()
        End Sub
        Public Sub New(mapTo As String)
            Me.MapTo = mapTo
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class Or AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class NonPersistentAttribute
        Inherits Attribute
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class PersistentAliasAttribute
        Inherits Attribute
        Public ReadOnly AliasExpression As String
        Public Sub New(aliasExpression As String)
            Me.AliasExpression = aliasExpression
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class AggregatedAttribute
        Inherits Attribute
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class IndexedAttribute
        Inherits Attribute
        Public Unique As Boolean
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The extra fields, like the index list of IndicesAttribute, are dropped here, while XPO
        ''' keeps them for the indexes it creates.
        ''' </summary>
        Public Sub New(additionalFields As String)
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class IndicesAttribute
        Inherits Attribute
        Public Sub New(ParamArray indexes As String())
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class NoForeignKeyAttribute
        Inherits Attribute
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class ExplicitLoadingAttribute
        Inherits Attribute
    End Class

End Namespace
