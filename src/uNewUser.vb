' Gives a user a calendar visibility record once. If none is found for the user ID, it loads the
' user and returns without saving when that user does not exist. Otherwise it commits a visible,
' editable calendar with the user as its own practitioner, and disposing the unit of work discards
' anything uncommitted.
Imports vellaLix
Imports MPLicense
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo

Public Class uNewUser
    Public Shared Sub AddCalendar(intUserID As Integer)

        Using uow As UnitOfWork = New UnitOfWork(XpoDefault.DataLayer)

            Dim mp = uow.FindObject(Of CalendarVisibility)(CriteriaOperator.Parse("[User].[UserID] = " & intUserID))
            If IsNothing(mp) Then
                With New CalendarVisibility(uow)
                    Dim usr = uow.GetObjectByKey(Of Users)(intUserID)
                    If IsNothing(usr) Then Exit Sub
                    .User = usr
                    .ShowCalendar = True
                    .Practitioner = usr
                    .CalendarReadOnly = False
                    .CalendarBackColour = &HFFC0FFC0
                End With
                uow.CommitChanges()
            End If
        End Using

    End Sub

End Class
