''' <summary>
''' Types of the accounting export objects TaxCode and PaymentDetails. Nothing in this library reads
''' their contents.
''' </summary>
Public Class TaxCodeType
End Class

Public Class TransactionType
End Class

Public Class PayMethod
End Class
