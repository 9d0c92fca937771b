Imports DevExpress.Xpo

''' <summary>
''' A health fund, with the digits of its member numbers. Clients refer to it by HealthFundGUID.
''' </summary>
Public Class HealthFund
    Inherits MPBaseObject

    ''' <summary>
    ''' Private fields are written directly by AfterConstruction and through SetPropertyValue by the
    ''' setters; XPO reads and writes them through the properties.
    ''' </summary>
    Private fHealthFundGUID As Guid
    Private fHealthFund_ As String
    Private fHFDigits As String

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Key(False) means XPO expects the code, not the database, to supply the key, and
    ''' AfterConstruction does so.
    ''' </summary>
    <Key(False)>
    Public Property HealthFundGUID() As Guid
        Get
            Return fHealthFundGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("HealthFundGUID", fHealthFundGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Persistent maps this property to the column named HealthFund, and Size caps the stored text
    ''' at 100 characters.
    ''' </summary>
    <Persistent("HealthFund"), Size(100)>
    Public Property HealthFund_() As String
        Get
            Return fHealthFund_
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HealthFund_", fHealthFund_, value)
        End Set
    End Property

    <Size(50)>
    Public Property HFDigits() As String
        Get
            Return fHFDigits
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HFDigits", fHFDigits, value)
        End Set
    End Property

    ''' <summary>
    ''' Lists the GeneralLedger objects whose reference in the association of this exact name points
    ''' at this fund, so GeneralLedger must declare the association under the same name.
    ''' </summary>
    <Association("HealthFund-GeneralLedger")>
    Public ReadOnly Property GeneralLedger() As XPCollection(Of GeneralLedger)
        Get
            Return GetCollection(Of GeneralLedger)("GeneralLedger")
        End Get
    End Property

    ''' <summary>
    ''' XPO calls this only for objects created in code, not for ones loaded from the database, so a
    ''' stored key is never replaced; writing the field directly raises no change notification.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        fHealthFundGUID = Guid.NewGuid()
    End Sub

End Class
