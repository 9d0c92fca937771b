' Maps a property to a string column and back to Decimal, reading an empty string as 0D.
Imports DevExpress.Xpo.Metadata

Public Class DecimalValueConverter
    Inherits ValueConverter

    Public Overrides ReadOnly Property StorageType() As System.Type
        Get
            Return GetType(String)
        End Get
    End Property

    Public Overrides Function ConvertToStorageType(ByVal value As Object) As Object
        If IsNothing(value) OrElse value.Equals(0) = True Then
            Return ""
        End If
        Return value.ToString
    End Function

    Public Overrides Function ConvertFromStorageType(ByVal value As Object) As Object
        If TypeOf value Is String AndAlso CStr(value) = "" Then
            Return 0D
        End If
        ' Convert.ToDecimal parses a string with the current culture, so "12.5" reads back as
        ' 12.5D where the decimal separator is a period.
        Return Convert.ToDecimal(value)
    End Function
End Class
