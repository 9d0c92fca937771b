''' <summary>
''' Saves consultations against appointments and checks three things: which consultations count as
''' having text, that setting the Medicare licence keeps a single history row, and that the score
''' views return a client's consultations in appointment order. Appointments are committed before
''' consultations refer to them by key. Results are read back through a fresh Session or through the
''' views.
''' </summary>
Public Class ConsultationTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    <Fact>
    Public Sub AConsultationWithOneTextSlotFilledIsNotEmptyAndWithNoneIs()
        Dim filledKey, flagsOnlyKey As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Consulted", .LastName = "Twice"}
            Dim appointment As New Appointments(uow) With {.Client = client, .AppointmentStartTime = New Date(2036, 5, 6, 10, 0, 0)}
            uow.CommitChanges()
            ' Only filled has a text slot set; flagsOnly sets a boolean slot and a numeric slot,
            ' which do not count as text.
            Dim filled As New Consultation(uow) With {.AppointmentGUID = appointment.AppointmentGUID, .CText65 = "seen"}
            Dim flagsOnly As New Consultation(uow) With {.AppointmentGUID = appointment.AppointmentGUID, .CBool140 = True, .CNumeric70 = 3D}
            ' The session row takes filled's ConsultationGUID and is later fetched with that same
            ' key.
            Dim sessions As New ATAPS_Sessions(uow) With {.ConsultationGUID = filled.ConsultationGUID, .AppointmentGUID = appointment.AppointmentGUID,
                                                          .copayment = 12.5D, .st_narrative = True}
            uow.CommitChanges()
            filledKey = filled.ConsultationGUID
            flagsOnlyKey = flagsOnly.ConsultationGUID
        End Using
        Using session As New Session()
            Dim filled = session.GetObjectByKey(Of Consultation)(filledKey)
            Assert.False(filled.TextFieldsAreEmpty())
            Assert.Equal("seen", filled.CText65)
            Dim flagsOnly = session.GetObjectByKey(Of Consultation)(flagsOnlyKey)
            Assert.True(flagsOnly.TextFieldsAreEmpty())
            Assert.Equal({True, False}, {flagsOnly.CBool140, flagsOnly.CBool1})
            Assert.Equal(3D, flagsOnly.CNumeric70)
            Dim sessions = session.GetObjectByKey(Of ATAPS_Sessions)(filledKey)
            Assert.Equal(12.5D, sessions.copayment)
            Assert.Equal({True, False}, {sessions.st_narrative, sessions.st_diagnosis})
        End Using
    End Sub

    <Fact>
    Public Sub TheMedicareLicenceSetTwiceReadsBackTheSecondAndKeepsOneHistoryRow()
        Utils.SetMedicareLicense("first licence")
        Utils.SetMedicareLicense("second licence")
        ' The second call replaces the first, and the pseudo-client below holds exactly one
        ' history row with the latest text rather than one row per call.
        Assert.Equal("second licence", Utils.GetMedicareLicense())
        Using session As New Session()
            Dim pseudoClient = session.GetObjectByKey(Of Client)(Guid.Parse("11111111-1111-1111-1111-111111111111"))
            Assert.Equal("second licence", Assert.Single(pseudoClient.ClientHistory).HText1)
        End Using
    End Sub

    <Fact>
    Public Sub ScoresOfAClientOverTwoAppointmentsComeBackInDateOrder()
        Dim clientKey As Guid
        Using uow As New UnitOfWork()
            Dim client As New Client(uow) With {.FirstName = "Scored", .LastName = "Client"}
            ' The later appointment is created first, so the date order in the views below does
            ' not come from insertion order.
            Dim later As New Appointments(uow) With {.Client = client, .AppointmentStartTime = New Date(2036, 6, 20, 9, 0, 0)}
            Dim earlier As New Appointments(uow) With {.Client = client, .AppointmentStartTime = New Date(2036, 6, 1, 9, 0, 0)}
            Dim unscored As New Appointments(uow) With {.Client = client, .AppointmentStartTime = New Date(2036, 6, 10, 9, 0, 0)}
            uow.CommitChanges()
            Dim c1 As New Consultation(uow) With {.AppointmentGUID = later.AppointmentGUID, .CNumeric61 = 20D, .CNumeric64 = 7D, .CNumeric20 = 11D, .CNumeric67 = 15D}
            Dim c2 As New Consultation(uow) With {.AppointmentGUID = earlier.AppointmentGUID, .CNumeric63 = 9D, .CNumeric66 = 4D, .CNumeric20 = 14D, .CNumeric67 = 22D}
            Dim c3 As New Consultation(uow) With {.AppointmentGUID = unscored.AppointmentGUID, .CText1 = "no scores"}
            uow.CommitChanges()
            clientKey = client.ClientGUID
        End Using

        ' The chart view yields two rows, dated 1 and 20 June without the 9:00 time; the
        ' consultation with only text is left out.
        Dim dass = vwDASSChartData.GetData(clientKey).Cast(Of ViewRecord)().ToList()
        Assert.Equal({New Date(2036, 6, 1), New Date(2036, 6, 20)}, dass.Select(Function(r) CDate(r("AppointmentDate"))))
        ' A score not set on a consultation comes back as 0 here: CNumeric61 was set only on the
        ' later one and CNumeric63 only on the earlier one.
        Assert.Equal({0D, 20D}, dass.Select(Function(r) CDec(r("CNumeric61"))))
        Assert.Equal({9D, 0D}, dass.Select(Function(r) CDec(r("CNumeric63"))))
        Assert.Equal({4D, 0D}, vwDASS21ChartData.GetData(clientKey).Cast(Of ViewRecord)().Select(Function(r) CDec(r("CNumeric66"))))
        ' This view also orders by date, so 14 from 1 June comes before 11 from 20 June.
        Assert.Equal({14D, 11D}, vwHonosChartData.GetData(clientKey).Cast(Of ViewRecord)().Select(Function(r) CDec(r("CNumeric20"))))

        Dim cybocs = vwCYBOCS.GetByClientGUID(clientKey).Cast(Of ViewRecord)().ToList()
        ' This view returns all three consultations, with CNumeric67 as Nothing for the text-only
        ' one. Nothing is mapped to 0 and the values are sorted before comparing, so the check
        ' does not depend on row order.
        Assert.Equal({0D, 15D, 22D}, cybocs.Select(Function(r) If(r("CNumeric67") Is Nothing, 0D, CDec(r("CNumeric67")))).OrderBy(Function(x) x))
        Assert.All(cybocs, Sub(r) Assert.Equal(clientKey, r("ClientGUID")))
    End Sub
End Class
