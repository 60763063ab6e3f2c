' Stands in for System.Data.OleDb.OleDbConnection (OLE DB is not implemented under Mono: Open, and
' Dispose from the finalizer, throw). Two kinds of connection string are handed on:
' - "Provider=Microsoft.ACE.OLEDB.12.0 (or Jet);Data Source=<workbook>;Extended Properties=Excel …"
'   opens the workbook through ExcelDataReader (see OleDbExcel.vb);
' - any other string is a FirebirdSql.Data.FirebirdClient connection string (the program's ConnStr)
'   and opens an FbConnection (embedded engine with ServerType=1).
' Only the members that the program calls are here.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits Global.System.Data.Common.DbConnection

        Private msConnectionString As String = ""
        Friend Fb As Global.FirebirdSql.Data.FirebirdClient.FbConnection
        Friend Excel As OleDbExcelWorkbook

        ' The embedded engine keeps its lock files in /tmp/firebird, which the first user to run it
        ' owns (mode 0770), and a process that hangs there holds up every other process sharing the
        ' folder: each process gets a lock folder of its own unless FIREBIRD_LOCK says one (the
        ' engine still refuses a database that another process has open).
        Shared Sub New()
            If Environment.GetEnvironmentVariable("FIREBIRD_LOCK") = "" Then
                Dim sDossier As String = Global.System.IO.Path.Combine(Global.System.IO.Path.GetTempPath(), "firebird-" & Environment.UserName & "-" & Global.System.Diagnostics.Process.GetCurrentProcess().Id.ToString())
                Environment.SetEnvironmentVariable("FIREBIRD_LOCK", sDossier)
                AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                                    Try
                                                                        Global.System.IO.Directory.Delete(sDossier, True)
                                                                    Catch
                                                                    End Try
                                                                End Sub
            End If
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return msConnectionString
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                If value <> msConnectionString AndAlso Fb IsNot Nothing Then
                    Fb.Dispose()
                    Fb = Nothing
                End If
                msConnectionString = value
            End Set
        End Property

        ' True when the string names an ACE/Jet provider with Excel extended properties.
        Friend ReadOnly Property IsExcel As Boolean
            Get
                Dim s As String = msConnectionString.ToUpperInvariant()
                Return s.Contains("PROVIDER=") AndAlso s.Contains("EXCEL")
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then
                Throw New InvalidOperationException("The connection is already open.")
            End If
            If IsExcel Then
                Dim b As New Global.System.Data.Common.DbConnectionStringBuilder()
                b.ConnectionString = msConnectionString
                Dim sFichier As String = If(b.ContainsKey("Data Source"), CStr(b("Data Source")), "")
                Dim sProp As String = If(b.ContainsKey("Extended Properties"), CStr(b("Extended Properties")), "")
                Dim bEntete As Boolean = Not sProp.ToUpperInvariant().Replace(" ", "").Contains("HDR=NO")
                Excel = OleDbExcelWorkbook.Load(sFichier, bEntete)
            Else
                If Fb Is Nothing Then Fb = New Global.FirebirdSql.Data.FirebirdClient.FbConnection(msConnectionString)
                Fb.Open()
            End If
        End Sub

        Public Overrides Sub Close()
            If Fb IsNot Nothing Then Fb.Close()
            Excel = Nothing
        End Sub

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If Excel IsNot Nothing Then Return ConnectionState.Open
                If Fb IsNot Nothing AndAlso Fb.State = ConnectionState.Open Then Return ConnectionState.Open
                Return ConnectionState.Closed
            End Get
        End Property

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return DirectCast(BeginDbTransaction(IsolationLevel.Unspecified), OleDbTransaction)
        End Function

        Public Shadows Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As OleDbTransaction
            Return DirectCast(BeginDbTransaction(isolationLevel), OleDbTransaction)
        End Function

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As Global.System.Data.Common.DbTransaction
            If State <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is not open.")
            If Excel IsNot Nothing Then Return New OleDbTransaction(Me, Nothing)
            If isolationLevel = IsolationLevel.Unspecified Then Return New OleDbTransaction(Me, Fb.BeginTransaction())
            Return New OleDbTransaction(Me, Fb.BeginTransaction(isolationLevel))
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As Global.System.Data.Common.DbCommand
            Return CreateCommand()
        End Function

        ' Only OleDbSchemaGuid.Tables on a workbook: one row per sheet, TABLE_NAME like "Sheet1$".
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            If Excel Is Nothing Then Throw New NotSupportedException("GetOleDbSchemaTable: only the sheets of an open Excel workbook are listed here.")
            If schema <> OleDbSchemaGuid.Tables Then Throw New NotSupportedException("GetOleDbSchemaTable: only OleDbSchemaGuid.Tables.")
            Return Excel.SchemaTables()
        End Function

        Public Overrides ReadOnly Property Database As String
            Get
                If Fb IsNot Nothing Then Return Fb.Database
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                If Fb IsNot Nothing Then Return Fb.DataSource
                If Excel IsNot Nothing Then Return Excel.Chemin
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                If Fb IsNot Nothing AndAlso Fb.State = ConnectionState.Open Then Return Fb.ServerVersion
                Return ""
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                Excel = Nothing
                If Fb IsNot Nothing Then
                    Fb.Dispose()
                    Fb = Nothing
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

    ' Stands in for System.Data.OleDb.OleDbSchemaGuid: the one schema the program asks for.
    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

End Namespace
