Option Strict On
Option Explicit On


Imports DevExpress.Xpo

''' <summary>
''' A non-persistent XPO object, not mapped to a table, that pairs a ClientGUID key with a Decimal
''' Outstanding value.
''' </summary>
<NonPersistent> _
Public Class vwOutstandingBalance
    Inherits XPLiteObject

    Protected Sub New()
        MyBase.New()
    End Sub
    Protected Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    <Key()> _
    Public Property ClientGUID As Guid

    Public Property Outstanding As Decimal

End Class
