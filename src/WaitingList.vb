Imports DevExpress.Xpo

''' <summary>
''' A client's place on the waiting list. ClientGUID holds the client itself, stored under its key.
''' </summary>
Public Class WaitingList
    Inherits MPBaseObject

    Private fWaitingListGUID As Guid
    Private fClientGUID As Client

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' The key is supplied by the code, not generated by the database; AfterConstruction sets it on
    ''' new objects.
    ''' </summary>
    <Key(False)>
    Public Property WaitingListGUID() As Guid
        Get
            Return fWaitingListGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("WaitingListGUID", fWaitingListGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' There is no Association attribute, so this reference is one-way: Client gets no collection
    ''' of its waiting-list entries from it.
    ''' </summary>
    Public Property ClientGUID() As Client
        Get
            Return fClientGUID
        End Get
        Set(ByVal value As Client)
            SetPropertyValue(Of Client)("ClientGUID", fClientGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Runs only for objects created in code, not for rows loaded from the database.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        fWaitingListGUID = Guid.NewGuid()
    End Sub

End Class
