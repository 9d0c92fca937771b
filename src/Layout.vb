' Persists a layout record holding an integer key and a free-text details string through XPO, on
' an MPBaseObject base. Both setters assign their backing fields directly.
Imports MPLicense
Imports DevExpress.Data.Filtering
Imports DevExpress.Data.Utils
Imports DevExpress.Xpo

Public Class Layout : Inherits MPBaseObject

    Public Sub New()

        MyBase.New()

    End Sub

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub


    Private _layoutID As Integer

    ''' <summary>
    ''' Key(False) turns off XPO key generation, so a caller must give each new Layout its own
    ''' LayoutID before saving.
    ''' </summary>
    <Key(False)>
    Public Property LayoutID As Integer
        Get
            Return Me._layoutID
        End Get
        Set(value As Integer)
            Me._layoutID = value
        End Set
    End Property


    Private _layoutDetails As String
    Public Property LayoutDetails As String

        Get
            Return Me._layoutDetails
        End Get
        Set(value As String)
            Me._layoutDetails = value
        End Set
    End Property
End Class
