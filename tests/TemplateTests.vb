''' <summary>
''' Checks that snippets, notes, tasks and a set of form, list, mapping, report and layout entities
''' are saved to the shared SQLite database and read back as expected. Each test builds rows in a
''' UnitOfWork and commits them, then reads them through a view class or a fresh Session, so values
''' come from the database and not from the writing unit's objects. The constructor calls
''' EnsureReady first because parameterless units of work use XpoDefault.DataLayer, which
''' EnsureReady sets.
''' </summary>
Public Class TemplateTests
    Public Sub New()
        TestDatabase.EnsureReady()
    End Sub

    <Fact>
    Public Sub SnippetsAreListedByCategoryWithTheCategoryColour()
        ' Every category description ends with this marker, so the EndsWith filter below keeps
        ' only this test's rows out of the shared database.
        Dim marker = Guid.NewGuid().ToString("N")
        Using uow As New UnitOfWork()
            ' Descriptions start "B" and "A" so the expected order shows sorting by category
            ' description first.
            Dim letters As New SnippetCategory(uow) With {.SnippetCategoryDescription = "B letters " & marker, .SnippetCategoryColour = 255}
            Dim notes As New SnippetCategory(uow) With {.SnippetCategoryDescription = "A notes " & marker, .SnippetCategoryColour = 65280}
            Dim closing As New Snippets(uow) With {.SnippetCategory = letters, .SnippetDescription = "Closing", .SnippetText = "Kind regards"}
            Dim opening As New Snippets(uow) With {.SnippetCategory = letters, .SnippetDescription = "Opening", .SnippetText = "Dear Dr"}
            Dim plan As New Snippets(uow) With {.SnippetCategory = notes, .SnippetDescription = "Plan", .SnippetText = "Review in 2 weeks"}
            uow.CommitChanges()
        End Using
        Dim mine = vwSnippets.GetSnippets().Cast(Of Object)().Where(Function(r) CStr(r("SnippetCategoryDescription")).EndsWith(marker)).ToList()
        ' Expected order: "A notes" sorts before "B letters", so Plan comes first, then within
        ' letters Closing before Opening.
        Assert.Equal({"Plan", "Closing", "Opening"}, mine.Select(Function(r) CStr(r("SnippetDescription"))))
        ' Each row carries its own category's colour: 65280 for the notes category, 255 for both
        ' letters snippets.
        Assert.Equal({65280, 255, 255}, mine.Select(Function(r) CInt(r("SnippetCategoryColour"))))
    End Sub

    <Fact>
    Public Sub ANewTaskStartsOpenAndDatedTodayAndCountsForItsClientBesideANote()
        Dim clientKey, noteKey As Guid
        Using uow As New UnitOfWork()
            Dim note As New Notes(uow) With {.UserID = 7, .SendToUserID = 8, .NoteText = "Please call Tess"}
            Dim client As New Client(uow) With {.FirstName = "Tess", .LastName = "Tasked"}
            Dim template As New TaskTemplate(uow) With {.Name = "Recall", .DefaultDelay = 14}
            Dim open As New Task(uow) With {.Client = client, .TaskTemplate = template, .Message = "Call back"}
            ' This task is completed, so only one of the client's two tasks should count as
            ' incomplete.
            Dim done As New Task(uow) With {.Client = client, .Completed = True}
            ' Defaults are checked on the unsaved object, before any commit.
            Assert.Equal({False, False, False}, {open.Completed, open.PrivateTask, open.IsSMSReply})
            Assert.Equal(Date.Today, open.DateCreated)
            uow.CommitChanges()
            clientKey = client.ClientGUID
            noteKey = note.NoteGUID
        End Using
        ' A new Session loads the committed rows instead of the objects held by the unit above.
        Using session As New Session()
            Dim note = session.GetObjectByKey(Of Notes)(noteKey)
            ' The GUID and Boolean are turned into strings so all three values fit in one array;
            ' UserAcknowledged was never set and should read False.
            Assert.Equal({"Please call Tess", "8", "False"}, {note.NoteText, note.SendToUserID.ToString(), note.UserAcknowledged.ToString()})
            Dim client = session.GetObjectByKey(Of Client)(clientKey)
            Assert.Equal(1, client.IncompleteTaskCount())
            Dim open = client.Task.Single(Function(t) Not t.Completed)
            Assert.NotEqual(Guid.Empty, open.TaskGUID)
            Assert.Equal("Recall", open.TaskTemplate.Name)
            ' The template's Task collection should hold only the open task, and as the same
            ' instance the session already returned.
            Assert.Same(open, Assert.Single(open.TaskTemplate.Task))
        End Using
    End Sub

    <Fact>
    Public Sub FormsListsMappingsReportsAndLayoutsAreSavedAndReadBack()
        Dim listKey, fieldKey, itemKey, valueKey As Guid
        Const layoutID = 4101
        Dim templateID, mappingID, reportKey As Object
        Using uow As New UnitOfWork()
            Dim list As New CustomList(uow) With {.CustomListDescription = "Goals"}
            ' The list is committed before its GUID is handed to field and item, which refer to it
            ' by raw key value.
            uow.CommitChanges()
            listKey = list.CustomListGUID
            Dim field As New CustomListField(uow) With {.CustomListGUID = listKey, .CustomListFieldName = "Goal", .ShowNotes = True}
            Dim item As New CustomListItem(uow) With {.CustomListGUID = listKey, .ItemName = "Sleep better"}
            uow.CommitChanges()
            fieldKey = field.CustomListFieldGUID
            itemKey = item.CustomListItemGUID
            Dim value As New CustomListValue(uow) With {.CustomListFieldGUID = fieldKey, .CustomListItemGUID = itemKey, .ValueNotes = "Week 2"}
            Dim layout As New Layout(uow) With {.LayoutID = layoutID, .LayoutDetails = "<v1/>"}
            Dim template As New Templates(uow) With {.TemplateName = "Reminder", .TemplateText = "Hi [FirstName]"}
            Dim mapping As New DBFieldMapping(uow) With {.DBFieldName = "CText1", .UserDefinedFieldName = "Presenting issue"}
            Dim report As New ReportDefinition(uow) With {.ReportName = "Recalls", .ReportQueryString = "Completed = False"}
            ' ReportType is looked up as the key further down, so the list GUID is added to keep
            ' it unique across runs.
            Dim atapsReport As New ATAPSReports(uow) With {.ReportType = "Sessions " & listKey.ToString("N"), .ReportSQL = "SELECT 1"}
            uow.CommitChanges()
            templateID = template.TemplateID
            mappingID = mapping.DBFieldMappingID
            reportKey = report.ID
            valueKey = value.CustomListValueGUID
            ' The layout changes after its first commit; the read-back expects "<v2/>", so the
            ' second commit must update the same row.
            layout.LayoutDetails = "<v2/>"
            layout.Save()
            uow.CommitChanges()
        End Using
        Using session As New Session()
            Dim field = session.GetObjectByKey(Of CustomListField)(fieldKey)
            ' Checkbox1Title was never set and should read back as an empty string.
            Assert.Equal({"Goal", ""}, {field.CustomListFieldName, field.Checkbox1Title})
            Assert.Equal("Sleep better", session.GetObjectByKey(Of CustomListItem)(itemKey).ItemName)
            Dim value = session.GetObjectByKey(Of CustomListValue)(valueKey)
            Assert.Equal({fieldKey, itemKey}, {value.CustomListFieldGUID, value.CustomListItemGUID})
            Assert.Equal("Goals", session.GetObjectByKey(Of CustomList)(listKey).CustomListDescription)
            Assert.Equal("<v2/>", session.GetObjectByKey(Of Layout)(layoutID).LayoutDetails)
            Assert.Equal("Hi [FirstName]", session.GetObjectByKey(Of Templates)(templateID).TemplateText)
            Assert.Equal("Presenting issue", session.GetObjectByKey(Of DBFieldMapping)(mappingID).UserDefinedFieldName)
            Assert.Equal("Recalls", session.GetObjectByKey(Of ReportDefinition)(reportKey).ReportName)
            Assert.Equal("SELECT 1", session.GetObjectByKey(Of ATAPSReports)("Sessions " & listKey.ToString("N")).ReportSQL)
        End Using
    End Sub
End Class
