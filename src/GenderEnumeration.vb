''' <summary>
''' Gender values, numbered as the codes Client.Gender stores (1, 2, 3, 9).
''' </summary>
Public Enum GenderEnumeration
    Male = 1
    Female = 2
    Indeterminate = 3
    Unknown = 9
End Enum
