' Holds a tax code on an XPO lite object marked non-persistent: a GUID, a code of up to 3
' characters, a description of up to 30 and a TaxCodeType. Each is set through SetPropertyValue,
' so every edit raises change notification.
Imports DevExpress.Xpo

<NonPersistent()>
Public Class TaxCode
    Inherits DevExpress.Xpo.XPLiteObject

    ''' <summary>
    ''' The only constructor takes no session, so none is passed to the base class.
    ''' </summary>
    Public Sub New()
    End Sub

    Private _UID As System.Guid
    Public Property UID() As System.Guid
        Get
            Return _UID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue("UID", _UID, value)
        End Set
    End Property

    Private _Code As String
    <Size(3)>
    Public Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Code", _Code, value)
        End Set
    End Property

    Private _Description As String
    <Size(30)>
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _Description, value)
        End Set
    End Property

    Private _Type As TaxCodeType
    Public Property Type() As TaxCodeType
        Get
            Return _Type
        End Get
        Set(ByVal value As TaxCodeType)
            SetPropertyValue("Type", _Type, value)
        End Set
    End Property

End Class
