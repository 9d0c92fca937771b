''' <summary>
''' Calls stored procedures by appointment GUID through one shared unit of work and turns each
''' scalar result into a flag or a GUID.
''' </summary>
Public Class vwAppointmentInvoiced

    Private Shared uow As DevExpress.Xpo.UnitOfWork = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)

    ''' <summary>
    ''' Nothing becomes an empty string, and single quotes are doubled so the value stays one SQL
    ''' literal; any count above 0 means invoiced.
    ''' </summary>
    Public Shared Function GetIsInvoiced(AppointmentGUID As String) As Boolean
        Dim intCount As Integer = Convert.ToInt32(uow.ExecuteScalar(String.Format("EXEC sp_AppointmentInvoiced '{0}'", If(AppointmentGUID, String.Empty).Replace("'", "''"))))
        Return intCount > 0
    End Function

    ''' <summary>
    ''' A null or DBNull result converts to an empty string, which New Guid rejects with a
    ''' FormatException.
    ''' </summary>
    Public Shared Function GetGLGUID(AppointmentGUID As Guid) As Guid
        Dim out As New Guid(Convert.ToString(uow.ExecuteScalar(String.Format("EXEC sp_AppointmentGLGUID '{0}'", AppointmentGUID))))
        Return out
    End Function

    Public Shared Function GetIsLinkedToQuote(AppointmentGUID As String) As Boolean
        Dim intCount As Integer = Convert.ToInt32(uow.ExecuteScalar(String.Format("EXEC sp_AppointmentLinkedToQuote '{0}'", If(AppointmentGUID, String.Empty).Replace("'", "''"))))
        Return intCount > 0
    End Function

End Class
