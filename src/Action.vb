''' <summary>
''' What an Audit row records: the record was inserted, updated or deleted.
''' </summary>
Public Enum Action
    Insert
    Update
    Delete
End Enum
