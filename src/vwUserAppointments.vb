' Builds an XPView of one practitioner's appointments within a day window around today, fetching
' only a few columns plus the client's full name.
Imports MPLicense.Config
Imports DevExpress.Xpo

Public Class vwUserAppointments
    Public Shared Function GetList(ByVal UserID As Integer, ByVal DaysBack As Integer, ByVal DaysFwd As Integer) As XPView
        Dim x As New Session(XpoDefault.DataLayer)
        Dim vw As New XPView(x, GetType(Appointments))

        ' filter for the current user, min date, max date
        Dim xStartDate As Date = DateAdd(DateInterval.Day, -DaysBack, Today.Date)
        ' With DaysBack 7 and DaysFwd 14 the window runs from midnight 7 days before today to
        ' midnight 14 days after.
        Dim xEndDate As Date = DateAdd(DateInterval.Day, DaysFwd, Today.Date)

        ' Bounds are formatted as yyyy-MM-dd strings, so the upper bound is midnight of the last
        ' day; an AppointmentDate carrying a later time on that day falls outside the window.
        vw.CriteriaString = String.Format("[PractitionerID] = {0} AND [AppointmentDate] >= '{1}' AND [AppointmentDate] <= '{2}'", _
                                          UserID, Format(xStartDate, "yyyy-MM-dd"), Format(xEndDate, "yyyy-MM-dd"))
        ' specify only the minimum columns needed
        With vw
            ' Columns are fetched without grouping, so each matching appointment yields its own
            ' row; ClientFirstLastName joins first and last name with a space.
            .Properties.AddRange(New ViewProperty() {New ViewProperty("AppointmentGUID", SortDirection.None, "[AppointmentGUID]", False, True), _
                New ViewProperty("AppointmentStartTime", SortDirection.None, "[AppointmentStartTime]", False, True), _
                New ViewProperty("AppointmentEndTime", SortDirection.None, "[AppointmentEndTime]", False, True), _
                New ViewProperty("AppointmentNotes", SortDirection.None, "[AppointmentNotes]", False, True), _
                New ViewProperty("AppointmentCancelled", SortDirection.None, "[AppointmentCancelled]", False, True), _
                New ViewProperty("ClientFirstLastName", SortDirection.None, "[Client].[FirstName] + ' ' + [Client].[LastName]", False, True)})
        End With
        Return vw

    End Function
End Class
