' Persists one entry per item number, with its group, its description and a Double fee. There is
' no Fields class, so criteria refer to these properties by name strings.
Imports DevExpress.Xpo

Public Class DVAAlliedHealthItems
    Inherits MPBaseObject

    Protected Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    Private _itemNum As String

    ''' <summary>
    ''' Key(False) means XPO does not generate the key: the caller supplies the item number, which
    ''' holds at most 7 characters.
    ''' </summary>
    <Key(False), Size(7)> _
    Public Property ItemNum() As String
        Get
            Return _itemNum
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ItemNum", _itemNum, Value)
        End Set
    End Property

    Private _itemGroup As String

    <Size(20)> _
    Public Property ItemGroup() As String
        Get
            Return _itemGroup
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ItemGroup", _itemGroup, Value)
        End Set
    End Property

    Private _fee As Double
    ''' <summary>
    ''' Stored as Double, unlike the Decimal amounts in Transactions.
    ''' </summary>
    Public Property Fee() As Double
        Get
            Return _fee
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("Fee", _fee, Value)
        End Set
    End Property

    Private _itemDescription As String

    <Size(500)> _
    Public Property ItemDescription() As String
        Get
            Return _itemDescription
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ItemDescription", _itemDescription, Value)
        End Set
    End Property

End Class
