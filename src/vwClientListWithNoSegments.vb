Imports DevExpress.Xpo
Public Class vwClientListWithNoSegments
    ''' <summary>
    ''' Lists clients that have no segments and are not marked deceased, sorted ascending by first
    ''' name and last name joined with a space. Passing True widens the accepted entry types from 1
    ''' alone to 1 or 100. Each call opens its own Session, which the returned view is built on.
    ''' </summary>
    Public Shared Function GetList(Optional ByVal IncludeDummyClientInList As Boolean = False) As XPView
        Dim NewSession As New Session(XpoDefault.DataLayer)
        Dim oxpv As New XPView(NewSession, GetType(Client))
        If IncludeDummyClientInList = True Then
            oxpv.CriteriaString = " (Segments.Count() = 0) AND (Deceased = 0) AND ([ClientEntryTypeID] = 1 OR [ClientEntryTypeID] = 100)"
        Else
            oxpv.CriteriaString = " (Segments.Count() = 0) AND [ClientEntryTypeID] = 1  AND [Deceased] = 0"
        End If

        ' SegmentCount is always 0 under either criteria string, but it is still fetched.
        oxpv.Properties.AddRange(New ViewProperty() {New ViewProperty("ClientGUID", SortDirection.None, "[ClientGUID]", False, True),
                            New ViewProperty("ClientFirstLastName", SortDirection.Ascending, "[FirstName] + ' ' + [LastName]", False, True),
                            New ViewProperty("SegmentCount", SortDirection.None, "Segments.Count()", False, True)})

        Return oxpv
    End Function
End Class
