' Stands in for System.Data.OleDb.OleDbCommand (OLE DB is not implemented under Mono).
' On a Firebird connection the text (Firebird SQL already) runs through an FbCommand, the "?"
' placeholders taking the parameters in order. On an Excel workbook only "SELECT * FROM [Sheet$]"
' is understood: it returns the sheet (see OleDbExcel.vb).
Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Inherits Global.System.Data.Common.DbCommand

        Private msCommandText As String = ""
        Private mConnexion As OleDbConnection
        Private mTransaction As OleDbTransaction
        Private ReadOnly mParametres As New OleDbParameterCollection()
        Private miTimeout As Integer = 30
        ''' <summary>
        ''' Stored but never used when running: StoredProcedure or TableDirect still run the text as
        ''' given, unlike OleDb.
        ''' </summary>
        Private mType As CommandType = CommandType.Text

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            mConnexion = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            CommandText = cmdText
            mConnexion = connection
            mTransaction = transaction
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return msCommandText
            End Get
            Set(ByVal value As String)
                msCommandText = If(value, "")
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer
            Get
                Return miTimeout
            End Get
            Set(ByVal value As Integer)
                ' Negatives are kept here; OleDbCommand throws ArgumentException for them.
                miTimeout = value
            End Set
        End Property

        Public Overrides Property CommandType As CommandType
            Get
                Return mType
            End Get
            Set(ByVal value As CommandType)
                mType = value
            End Set
        End Property

        Public Shadows Property Connection As OleDbConnection
            Get
                Return mConnexion
            End Get
            Set(ByVal value As OleDbConnection)
                mConnexion = value
            End Set
        End Property

        Protected Overrides Property DbConnection As Global.System.Data.Common.DbConnection
            Get
                Return mConnexion
            End Get
            Set(ByVal value As Global.System.Data.Common.DbConnection)
                mConnexion = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return mTransaction
            End Get
            Set(ByVal value As OleDbTransaction)
                mTransaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As Global.System.Data.Common.DbTransaction
            Get
                Return mTransaction
            End Get
            Set(ByVal value As Global.System.Data.Common.DbTransaction)
                mTransaction = DirectCast(value, OleDbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParametres
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As Global.System.Data.Common.DbParameterCollection
            Get
                Return mParametres
            End Get
        End Property

        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As Global.System.Data.Common.DbParameter
            Return New OleDbParameter()
        End Function

        ''' <summary>
        ''' No-op here; OleDbCommand.Prepare prepares the command on the provider.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        ''' <summary>
        ''' No-op here, so nothing running is stopped, unlike OleDbCommand.Cancel.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            VerifierConnexion()
            If mConnexion.Excel IsNot Nothing Then
                ' Behavior and parameters are ignored on a workbook:
                ' CommandBehavior.CloseConnection does not close the connection with the reader,
                ' as OleDb does.
                Return New OleDbDataReader(mConnexion.Excel.Selectionner(msCommandText).CreateDataReader(), Nothing)
            End If
            Dim cmd As Global.FirebirdSql.Data.FirebirdClient.FbCommand = CommandeFb()
            Try
                Return New OleDbDataReader(cmd.ExecuteReader(behavior), cmd)
            Catch
                cmd.Dispose()
                Throw
            End Try
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As Global.System.Data.Common.DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            VerifierConnexion()
            If mConnexion.Excel IsNot Nothing Then Throw New NotSupportedException("The Excel workbook is read only here.")
            Using cmd As Global.FirebirdSql.Data.FirebirdClient.FbCommand = CommandeFb()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r As OleDbDataReader = ExecuteReader()
                If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
                Return Nothing
            End Using
        End Function

        Private Sub VerifierConnexion()
            If mConnexion Is Nothing Then Throw New InvalidOperationException("ExecuteReader: Connection property has not been initialized.")
            If mConnexion.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
        End Sub

        ' A fresh FbCommand on the connection and transaction, with the parameters in order.
        Private Function CommandeFb() As Global.FirebirdSql.Data.FirebirdClient.FbCommand
            Dim cmd As New Global.FirebirdSql.Data.FirebirdClient.FbCommand(msCommandText, mConnexion.Fb)
            If mTransaction IsNot Nothing Then cmd.Transaction = mTransaction.Fb
            cmd.CommandTimeout = miTimeout
            For Each p As OleDbParameter In mParametres
                ' Only the value is passed on; type, size and direction are dropped, so output
                ' parameters never get a value back, unlike OleDb.
                Dim fp As New Global.FirebirdSql.Data.FirebirdClient.FbParameter()
                fp.Value = If(p.Value, DBNull.Value)
                cmd.Parameters.Add(fp)
            Next
            Return cmd
        End Function

    End Class

End Namespace
