''' <summary>
''' Maps each GenderEnumeration value to display text through two parallel shared arrays, so both
''' arrays must stay in the same order; GetDescription returns the Descriptions entry at the value's
''' Array.IndexOf position, and a value missing from Values gives index -1 and an
''' IndexOutOfRangeException.
''' </summary>
Public Class GenderMetaData

#Region "Public Properties"
    Public Shared Descriptions() As String = {"Male", "Female", "Indeterminate", "Unknown or inadequately described"}
    Public Shared Values() As GenderEnumeration = {GenderEnumeration.Male, GenderEnumeration.Female,
                                                GenderEnumeration.Indeterminate, GenderEnumeration.Unknown}
#End Region

#Region "Shared Methods"
    Public Overloads Shared Function GetDescription(enumValue As GenderEnumeration) As String
        Dim index As Integer = Array.IndexOf(Values, enumValue)
        Return Descriptions(index)
    End Function

#End Region

End Class
