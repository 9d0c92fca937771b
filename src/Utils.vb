Option Strict On
Option Explicit On

Imports MPLicense
Imports System.Data

''' <summary>
''' Each public member gets a command from Config.getDBCommand, runs one or more statements on a
''' single stored setting, and closes the connection in Finally, so no connection stays open between
''' calls.
''' </summary>
Public Class Utils

    ''' <summary>
    ''' Wraps a value as a named, provider-neutral parameter; a Nothing value is stored as an empty
    ''' string, so a setter called with Nothing writes '' rather than NULL.
    ''' </summary>
    Private Shared Sub AddParameter(ByVal cmd As IDbCommand, ByVal name As String, ByVal value As String)
        Dim param As IDbDataParameter = cmd.CreateParameter()
        param.ParameterName = name
        param.Value = If(value, String.Empty)
        cmd.Parameters.Add(param)
    End Sub

    ''' <summary>
    ''' Reads the 'AllowInvoicePriceEditing' row and creates it with 'False' when it is missing, so
    ''' after one call SetAllowInvoicePriceEditing, which only updates, has a row to change.
    ''' </summary>
    Public Shared Function GetAllowInvoicePriceEditing() As Boolean
        Dim cmd As IDbCommand = Config.getDBCommand()

        Dim setValue As Boolean = False

        Try
            With cmd
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'AllowInvoicePriceEditing'"
                .Connection.Open()
                ' ExecuteScalar yields Nothing when no row matches and DBNull when the row exists
                ' with a NULL value; the DBNull case makes CStr throw and lands in the Catch,
                ' giving False.
                Dim rdr As Object = .ExecuteScalar
                If rdr Is Nothing Then
                    'so there is no entry in the lookups table for this value - should not happen - so insert a default value
                    .CommandText = "INSERT INTO DBOptions( DBOption, DBOptionValue) VALUES  ( 'AllowInvoicePriceEditing', 'False')"
                    ' This insert leaves DBOptionID out of the column list for the database to
                    ' fill, unlike the setters below that compute the id themselves.
                    .ExecuteNonQuery()
                    rdr = "False"
                End If

                ' Matching is case-insensitive, so 'True', 'TRUE' and 'true' all enable the
                ' option; any other text matches neither case and leaves the False default.
                Select Case CStr(rdr).ToLower
                    Case "false"
                        setValue = False
                    Case "true"
                        setValue = True
                End Select
            End With
        Catch ex As Exception
            'the value could not be read - use the default
            setValue = False
        Finally
            cmd.Connection.Close()
        End Try

        Return setValue
    End Function
    ''' <summary>
    ''' Returns the stored MYOB deposit account text, or "" when the row is missing, the value is
    ''' NULL or the query fails.
    ''' </summary>
    Public Shared Function GetMYOBDepositAccNo() As String
        Dim cmd As IDbCommand = Config.getDBCommand()
        Dim acctInfo As String = ""

        Try
            With cmd
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'MYOBDepositAccount'"
                .Connection.Open()
                ' CStr(Nothing) gives Nothing, which If replaces with ""; a DBNull value cannot be
                ' converted and goes to the Catch instead, which also returns "".
                acctInfo = If(CStr(.ExecuteScalar), "")
            End With
        Catch ex As Exception
            'so there is no entry in the lookups table for this value
            'this will get flagged later up in the class.
            Return ""
        Finally
            ' The Finally still runs after the Return in the Catch, so the connection is closed on
            ' every path.
            cmd.Connection.Close()
        End Try
        Return acctInfo
    End Function
    ''' <summary>
    ''' Counts the matching rows, then inserts one row when there are none, or updates every
    ''' matching row otherwise.
    ''' </summary>
    Public Shared Sub SetMYOBDepositAccNo(ByVal accountNo As String)
        Dim cmd As IDbCommand = Config.getDBCommand()

        Try
            With cmd
                .CommandText = "SELECT COUNT (*) FROM DBOptions WHERE DBOption = 'MYOBDepositAccount'"
                .Connection.Open()
                Dim firstValue As Integer = CInt(.ExecuteScalar)
                If firstValue = 0 Then
                    ' The new id is MAX(DBOptionID) + 1, e.g. 41 becomes 42; with no rows at all
                    ' MAX returns NULL, CInt of DBNull throws, and the error reaches the caller,
                    ' so at least one DBOptions row must already exist.
                    .CommandText = "SELECT MAX(DBOptionID) FROM DBOptions"
                    Dim nextDBOptionID As Integer = CInt(.ExecuteScalar) + 1
                    Try
                        ' Allows an explicit value in an identity column; any error here, such as
                        ' the column not being an identity, is ignored and the insert is still
                        ' tried.
                        .CommandText = "SET IDENTITY_INSERT DBOptions ON"
                        .ExecuteNonQuery()
                    Catch

                    End Try
                    .CommandText = String.Format("INSERT INTO DBOptions(DBOptionID, DBOption, DBOptionValue) VALUES({0}, 'MYOBDepositAccount', @accountNo)", nextDBOptionID)
                    ' The account number goes in as a parameter, while the Integer id is formatted
                    ' straight into the statement text.
                    AddParameter(cmd, "@accountNo", accountNo)
                    .ExecuteNonQuery()
                    ' Clearing leaves the following SET IDENTITY_INSERT OFF statement with no
                    ' leftover parameter on the command.
                    .Parameters.Clear()
                    Try
                        ' Turned off again because the setting stays in force for the rest of the
                        ' session; errors are ignored here as with the ON statement.
                        .CommandText = "SET IDENTITY_INSERT DBOptions OFF"
                        .ExecuteNonQuery()
                    Catch

                    End Try
                Else
                    .CommandText = "UPDATE DBOptions SET DBOptionValue = @accountNo WHERE DBOption = 'MYOBDepositAccount'"
                    AddParameter(cmd, "@accountNo", accountNo)
                    .ExecuteNonQuery()
                End If
            End With
        Catch ex As Exception
            ' Any failure, including one from the count or MAX query, goes on to the caller once
            ' the Finally has closed the connection.
            Throw ex
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same read pattern as GetMYOBDepositAccNo, for 'XeroAPIKey': a missing row, a NULL value or
    ''' any error all give "".
    ''' </summary>
    Public Shared Function GetXeroAPIKey() As String
        Dim cmd As IDbCommand = Config.getDBCommand()
        Dim acctInfo As String = ""

        Try
            With cmd
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'XeroAPIKey'"
                .Connection.Open()
                acctInfo = If(CStr(.ExecuteScalar), "")
            End With
        Catch ex As Exception
            'so there is no entry in the lookups table for this value
            'this will get flagged later up in the class.
            Return ""
        Finally
            cmd.Connection.Close()
        End Try
        Return acctInfo
    End Function
    ''' <summary>
    ''' Same count-then-insert-or-update sequence as SetMYOBDepositAccNo, storing the key under
    ''' 'XeroAPIKey'; a Nothing key is written as ''.
    ''' </summary>
    Public Shared Sub SetXeroAPIKey(ByVal key As String)
        Dim cmd As IDbCommand = Config.getDBCommand()

        Try
            With cmd
                .CommandText = "SELECT COUNT (*) FROM DBOptions WHERE DBOption = 'XeroAPIKey'"
                .Connection.Open()
                Dim firstValue As Integer = CInt(.ExecuteScalar)
                If firstValue = 0 Then
                    .CommandText = "SELECT MAX(DBOptionID) FROM DBOptions"
                    Dim nextDBOptionID As Integer = CInt(.ExecuteScalar) + 1
                    Try
                        .CommandText = "SET IDENTITY_INSERT DBOptions ON"
                        .ExecuteNonQuery()
                    Catch

                    End Try
                    .CommandText = String.Format("INSERT INTO DBOptions(DBOptionID, DBOption, DBOptionValue) VALUES({0}, 'XeroAPIKey', @key)", nextDBOptionID)
                    AddParameter(cmd, "@key", key)
                    .ExecuteNonQuery()
                    .Parameters.Clear()
                    Try
                        .CommandText = "SET IDENTITY_INSERT DBOptions OFF"
                        .ExecuteNonQuery()
                    Catch

                    End Try
                Else
                    .CommandText = "UPDATE DBOptions SET DBOptionValue = @key WHERE DBOption = 'XeroAPIKey'"
                    AddParameter(cmd, "@key", key)
                    .ExecuteNonQuery()
                End If
            End With
        Catch ex As Exception
            Throw ex
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads 'XeroDepositAccount'; "" stands for a missing row, a NULL value or a failed read
    ''' alike.
    ''' </summary>
    Public Shared Function GetXeroDepositAccNo() As String
        Dim cmd As IDbCommand = Config.getDBCommand()
        Dim acctInfo As String = ""

        Try
            With cmd
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'XeroDepositAccount'"
                .Connection.Open()
                acctInfo = If(CStr(.ExecuteScalar), "")
            End With
        Catch ex As Exception
            'so there is no entry in the lookups table for this value
            'this will get flagged later up in the class.
            Return ""
        Finally
            cmd.Connection.Close()
        End Try
        Return acctInfo
    End Function
    ''' <summary>
    ''' Same upsert as SetMYOBDepositAccNo for 'XeroDepositAccount', with the new id again taken as
    ''' MAX(DBOptionID) + 1.
    ''' </summary>
    Public Shared Sub SetXeroDepositAccNo(ByVal accountNo As String)
        Dim cmd As IDbCommand = Config.getDBCommand()

        Try
            With cmd
                .CommandText = "SELECT COUNT (*) FROM DBOptions WHERE DBOption = 'XeroDepositAccount'"
                .Connection.Open()
                Dim firstValue As Integer = CInt(.ExecuteScalar)
                If firstValue = 0 Then
                    .CommandText = "SELECT MAX(DBOptionID) FROM DBOptions"
                    Dim nextDBOptionID As Integer = CInt(.ExecuteScalar) + 1
                    Try
                        .CommandText = "SET IDENTITY_INSERT DBOptions ON"
                        .ExecuteNonQuery()
                    Catch

                    End Try
                    .CommandText = String.Format("INSERT INTO DBOptions(DBOptionID, DBOption, DBOptionValue) VALUES({0}, 'XeroDepositAccount', @accountNo)", nextDBOptionID)
                    AddParameter(cmd, "@accountNo", accountNo)
                    .ExecuteNonQuery()
                    .Parameters.Clear()
                    Try
                        .CommandText = "SET IDENTITY_INSERT DBOptions OFF"
                        .ExecuteNonQuery()
                    Catch

                    End Try
                Else
                    .CommandText = "UPDATE DBOptions SET DBOptionValue = @accountNo WHERE DBOption = 'XeroDepositAccount'"
                    AddParameter(cmd, "@accountNo", accountNo)
                    .ExecuteNonQuery()
                End If
            End With
        Catch ex As Exception
            Throw ex
        Finally
            cmd.Connection.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Returns the stored country text, or "" when the row is missing, the value is NULL or the
    ''' query fails.
    ''' </summary>
    Public Shared Function GetCountry() As String
        Dim cmd As IDbCommand = Config.getDBCommand()
        Dim country As String = ""

        Try
            With cmd
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'Country'"
                .Connection.Open()
                country = If(CStr(.ExecuteScalar), "")
            End With
        Catch ex As Exception
            'so there is no entry in the lookups table for this value
            'this will get flagged later up in the class.
            Return ""
        Finally
            cmd.Connection.Close()
        End Try
        Return country
    End Function

    ''' <summary>
    ''' Stores the flag as the text 'True' or 'False' from Boolean.ToString, the same spellings the
    ''' getter compares after lowering case.
    ''' </summary>
    Public Shared Sub SetMultipleClientsPerInvoice(ByVal allowMultipleClientsPerInvoice1 As Boolean)
        Dim cmd As IDbCommand = Config.getDBCommand()

        Try
            With cmd
                ' Here the connection opens before the command text is set, the reverse of the
                ' other setters; either order works because nothing runs until ExecuteScalar.
                .Connection.Open()
                .CommandText = "SELECT COUNT (*) FROM DBOptions WHERE DBOption = 'MultipleClientsPerInvoice'"
                Dim firstValue As Integer = CInt(.ExecuteScalar)
                If firstValue = 0 Then
                    .CommandText = "SELECT MAX(DBOptionID) FROM DBOptions"
                    Dim nextDBOptionID As Integer = CInt(.ExecuteScalar) + 1
                    Try
                        .CommandText = "SET IDENTITY_INSERT DBOptions ON"
                        .ExecuteNonQuery()
                    Catch

                    End Try
                    ' Placeholder {1} takes the new id and {0} the flag text, so for id 42 and
                    ' True the statement inserts (42, 'MultipleClientsPerInvoice', 'True'); no
                    ' parameter is added, so nothing needs clearing before the OFF statement.
                    .CommandText = String.Format("INSERT INTO DBOptions(DBOptionID, DBOption, DBOptionValue) VALUES({1}, 'MultipleClientsPerInvoice', '{0}')", allowMultipleClientsPerInvoice1.ToString, nextDBOptionID)
                    .ExecuteNonQuery()
                    Try
                        .CommandText = "SET IDENTITY_INSERT DBOptions OFF"
                        .ExecuteNonQuery()
                    Catch

                    End Try
                Else
                    ' The Boolean formats as 'True' or 'False' and is written into the literal
                    ' directly.
                    .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'MultipleClientsPerInvoice'", allowMultipleClientsPerInvoice1.ToString)
                    .ExecuteNonQuery()
                End If
            End With
        Catch ex As Exception
            Throw ex
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike GetAllowInvoicePriceEditing, a missing row is not created: ExecuteScalar gives
    ''' Nothing, ToLower on the resulting Nothing string throws, and the Catch returns False.
    ''' </summary>
    Public Shared Function GetMultipleClientsPerInvoice() As Boolean
        Dim cmd As IDbCommand = Config.getDBCommand()

        Dim setValue As Boolean

        Try
            With cmd
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'MultipleClientsPerInvoice'"
                .Connection.Open()
                Dim rdr As Object = .ExecuteScalar

                ' Text other than true or false leaves setValue at its default of False.
                Select Case CStr(rdr).ToLower
                    Case "false"
                        setValue = False
                    Case "true"
                        setValue = True
                End Select
            End With
        Catch ex As Exception
            'so there is no entry in the lookups table for this value
            'this eventually would be flagged later up in the class.
            setValue = False
        Finally
            cmd.Connection.Close()
        End Try

        Return setValue
    End Function

    ''' <summary>
    ''' Updates only: when no 'AllowInvoicePriceEditing' row exists, no row changes and no error is
    ''' raised, so the value is lost unless GetAllowInvoicePriceEditing has already created the row.
    ''' </summary>
    Public Shared Sub SetAllowInvoicePriceEditing(ByVal value As Boolean)
        Dim cmd As IDbCommand = Config.getDBCommand()

        Try
            With cmd
                .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'AllowInvoicePriceEditing'", value.ToString)
                .Connection.Open()
                Dim numRows As Integer = .ExecuteNonQuery
            End With
        Catch ex As Exception
            Throw ex
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Update-only like SetAllowInvoicePriceEditing; GetConfirmInvoicePrintedOK is what creates the
    ''' row with 'False' when it is missing.
    ''' </summary>
    Public Shared Sub SetConfirmInvoicePrintedOK(ByVal value As Boolean)
        Dim cmd As IDbCommand = Config.getDBCommand()

        Try
            With cmd
                .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'ConfirmInvoicePrintedOK'", value.ToString)
                .Connection.Open()
                Dim numRows As Integer = .ExecuteNonQuery
            End With
        Catch ex As Exception
            Throw ex
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A missing row, a NULL value or text other than true or false all give False, and no default
    ''' row is inserted.
    ''' </summary>
    Public Shared Function GetInvoiceNumberingPerLocation() As Boolean
        Dim cmd As IDbCommand = Config.getDBCommand()

        Dim setValue As Boolean

        Try
            With cmd
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'InvoiceNumberingPerLocation'"
                .Connection.Open()
                Dim rdr As Object = .ExecuteScalar

                Select Case CStr(rdr).ToLower
                    Case "false"
                        setValue = False
                    Case "true"
                        setValue = True
                End Select
            End With
        Catch ex As Exception
            setValue = False
        Finally
            cmd.Connection.Close()
        End Try

        Return setValue
    End Function
    ''' <summary>
    ''' Update-only, so with no existing row nothing is stored, and no method in this class inserts
    ''' this row.
    ''' </summary>
    Public Shared Sub SetInvoiceNumberingPerLocation(ByVal value As Boolean)
        Dim cmd As IDbCommand = Config.getDBCommand()

        Try
            With cmd
                .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'InvoiceNumberingPerLocation'", value.ToString)
                .Connection.Open()
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same shape as GetAllowInvoicePriceEditing: it inserts a 'False' row when none exists, then
    ''' compares case-insensitively, and any error gives False.
    ''' </summary>
    Public Shared Function GetConfirmInvoicePrintedOK() As Boolean
        Dim cmd As IDbCommand = Config.getDBCommand()

        Dim setValue As Boolean

        Try
            With cmd
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'ConfirmInvoicePrintedOK'"
                .Connection.Open()
                Dim rdr As Object = .ExecuteScalar
                If rdr Is Nothing Then
                    'so there is no entry in the lookups table for this value - should not happen - so insert a default value
                    .CommandText = "INSERT INTO DBOptions( DBOption, DBOptionValue) VALUES  ( 'ConfirmInvoicePrintedOK', 'False')"
                    .ExecuteNonQuery()
                    rdr = "False"
                End If

                Select Case CStr(rdr).ToLower
                    Case "false"
                        setValue = False
                    Case "true"
                        setValue = True
                End Select
            End With
        Catch ex As Exception
            'the value could not be read - use the default
            setValue = False
        Finally
            cmd.Connection.Close()
        End Try

        Return setValue
    End Function

    ''' <summary>
    ''' Returns the text "False" (from False.ToString), not "", when the row is missing, the value
    ''' is NULL or the read fails, so callers receive either the stored text or "False".
    ''' </summary>
    Public Shared Function GetClaimingComAccessMethod() As String
        Dim cmd As IDbCommand = Config.getDBCommand()

        Dim accessMethod As String

        Try
            With cmd
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'ClaimingComAccessMethod'"
                .Connection.Open()
                accessMethod = If(CStr(.ExecuteScalar), False.ToString)
            End With
        Catch ex As Exception
            ' no entry in the DBOptions table for this value
            accessMethod = False.ToString
        Finally
            cmd.Connection.Close()
        End Try

        Return accessMethod
    End Function

    ''' <summary>
    ''' Same upsert as SetMYOBDepositAccNo under 'ClaimingComAccessMethod'; a Nothing argument is
    ''' written as '', and a later read then returns "" rather than "False".
    ''' </summary>
    Public Shared Sub SetClaimingComAccessMethod(ByVal claimingComAccessMethod As String)
        Dim cmd As IDbCommand = Config.getDBCommand()

        Try
            With cmd
                .CommandText = "SELECT COUNT (*) FROM DBOptions WHERE DBOption = 'ClaimingComAccessMethod'"
                .Connection.Open()
                Dim firstValue As Integer = CInt(.ExecuteScalar)
                If firstValue = 0 Then
                    .CommandText = "SELECT MAX(DBOptionID) FROM DBOptions"
                    Dim nextDBOptionID As Integer = CInt(.ExecuteScalar) + 1
                    Try
                        .CommandText = "SET IDENTITY_INSERT DBOptions ON"
                        .ExecuteNonQuery()
                    Catch

                    End Try
                    .CommandText = String.Format("INSERT INTO DBOptions(DBOptionID, DBOption, DBOptionValue) VALUES({0}, 'ClaimingComAccessMethod', @claimingComAccessMethod)", nextDBOptionID)
                    AddParameter(cmd, "@claimingComAccessMethod", claimingComAccessMethod)
                    .ExecuteNonQuery()
                    .Parameters.Clear()
                    Try
                        .CommandText = "SET IDENTITY_INSERT DBOptions OFF"
                        .ExecuteNonQuery()
                    Catch

                    End Try
                Else
                    .CommandText = "UPDATE DBOptions SET DBOptionValue = @claimingComAccessMethod WHERE DBOption = 'ClaimingComAccessMethod'"
                    AddParameter(cmd, "@claimingComAccessMethod", claimingComAccessMethod)
                    .ExecuteNonQuery()
                End If
            End With
        Catch ex As Exception
            Throw ex
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The value lives in ClientHistory.HText1 for the fixed client GUID that SetMedicareLicense
    ''' creates, not in DBOptions. Nothing is returned when no row exists, the value is NULL or the
    ''' read fails; with several history rows, ExecuteScalar takes the first one returned.
    ''' </summary>
    Public Shared Function GetMedicareLicense() As String
        Dim cmd As IDbCommand = Config.getDBCommand()

        Dim medicareLicense As String

        Try
            With cmd
                .CommandText = "SELECT HText1 " + _
                               "FROM ClientHistory " + _
                               "WHERE ClientGUID = '11111111-1111-1111-1111-111111111111'"
                .Connection.Open()
                ' CStr of a missing result gives Nothing, while a DBNull value throws and is
                ' caught below.
                medicareLicense = CStr(.ExecuteScalar)
            End With
        Catch ex As Exception
            medicareLicense = Nothing
        Finally
            cmd.Connection.Close()
        End Try

        Return medicareLicense
    End Function

    ''' <summary>
    ''' The Client row with the fixed GUID is ensured first, before the ClientHistory row that
    ''' carries the same ClientGUID, and then that history row is inserted or updated.
    ''' </summary>
    Public Shared Sub SetMedicareLicense(ByVal medicareLicense As String)
        Dim cmd As IDbCommand = Config.getDBCommand()

        Try

            With cmd
                ' Opened once and shared by all four statements below.
                .Connection.Open()

                .CommandText = "SELECT COUNT(*) FROM Client WHERE ClientGUID = '11111111-1111-1111-1111-111111111111'"
                Dim result As Integer = CInt(.ExecuteScalar)
                If result = 0 Then
                    ' The placeholder client gets fixed name, gender, mailing-list and entry-type
                    ' values; String.Format has no placeholders here and returns the text
                    ' unchanged.
                    .CommandText = String.Format("INSERT INTO Client (ClientGUID, FirstName, LastName, Gender, MailingList, ClientEntryTypeID) VALUES ('11111111-1111-1111-1111-111111111111', 'Casual', 'Appointment', 9, 1, 100)")
                    .ExecuteNonQuery()
                End If

                .CommandText = "SELECT COUNT(*) FROM ClientHistory WHERE ClientGUID = '11111111-1111-1111-1111-111111111111'"
                result = CInt(.ExecuteScalar)
                If result = 0 Then
                    ' Each insert gets a fresh GUID for ClientHistoryGUID, and the license text is
                    ' passed as a parameter.
                    .CommandText = String.Format("INSERT INTO ClientHistory (ClientHistoryGUID, ClientGUID, HText1) VALUES ('{0}', '11111111-1111-1111-1111-111111111111', @medicareLicense)", System.Guid.NewGuid.ToString)
                    AddParameter(cmd, "@medicareLicense", medicareLicense)
                    .ExecuteNonQuery()
                Else
                    ' Updates every ClientHistory row of that client, so if several exist they all
                    ' receive the same text.
                    .CommandText = "UPDATE ClientHistory SET HText1 = @medicareLicense WHERE ClientGUID = '11111111-1111-1111-1111-111111111111'"
                    AddParameter(cmd, "@medicareLicense", medicareLicense)
                    .ExecuteNonQuery()
                End If

            End With
        Catch ex As Exception
            Throw ex
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

End Class
