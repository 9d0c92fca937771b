Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Public Class vwSnippets
  ''' <summary>
  ''' Returns every snippet with no criteria, along with its category's GUID, description and colour
  ''' reached through the SnippetCategory reference. Three columns are sorted ascending. They are
  ''' added in this order: category description, snippet description, snippet text.
  ''' </summary>
  Public Shared Function GetSnippets() As XPView
    Dim s As New Session
    Dim v As New XPView(s, GetType(Snippets))
    v.Properties.AddRange(
             New ViewProperty() {New ViewProperty("SnippetGUID", SortDirection.None, "SnippetGUID", False, True)}
         )
    v.Properties.AddRange(
       New ViewProperty() {New ViewProperty("SnippetCategoryGUID", SortDirection.None, Snippets.Fields.SnippetCategory.SnippetCategoryGUID.PropertyName, False, True)}
   )
    v.Properties.AddRange(
       New ViewProperty() {New ViewProperty("SnippetCategoryDescription", SortDirection.Ascending, Snippets.Fields.SnippetCategory.SnippetCategoryDescription.PropertyName, False, True)}
   )
    v.Properties.AddRange(
       New ViewProperty() {New ViewProperty("SnippetCategoryColour", SortDirection.None, Snippets.Fields.SnippetCategory.SnippetCategoryColour.PropertyName, False, True)}
   )
    v.Properties.AddRange(
      New ViewProperty() {New ViewProperty("SnippetDescription", SortDirection.Ascending, Snippets.Fields.SnippetDescription.PropertyName, False, True)}
  )
    v.Properties.AddRange(
     New ViewProperty() {New ViewProperty("SnippetText", SortDirection.Ascending, Snippets.Fields.SnippetText.PropertyName, False, True)}
 )
    Return v
  End Function
End Class
