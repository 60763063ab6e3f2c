' Stands in for System.Data.OleDb.OleDbTransaction (OLE DB is not implemented under Mono): hands on
' to the FbTransaction of the connection; on an Excel workbook (read only) it does nothing.
Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Hands Commit, Rollback and Dispose on to the wrapped FbTransaction; without one, as on a
    ''' workbook, Commit and Rollback do nothing and IsolationLevel reads Unspecified.
    ''' </summary>
    Public Class OleDbTransaction
        Inherits Global.System.Data.Common.DbTransaction

        Private ReadOnly mConnexion As OleDbConnection
        Friend ReadOnly Fb As Global.FirebirdSql.Data.FirebirdClient.FbTransaction

        Friend Sub New(ByVal connexion As OleDbConnection, ByVal fbTransaction As Global.FirebirdSql.Data.FirebirdClient.FbTransaction)
            mConnexion = connexion
            Fb = fbTransaction
        End Sub

        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return mConnexion
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As Global.System.Data.Common.DbConnection
            Get
                Return mConnexion
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                If Fb Is Nothing Then Return IsolationLevel.Unspecified
                Return Fb.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            If Fb IsNot Nothing Then Fb.Commit()
        End Sub

        Public Overrides Sub Rollback()
            If Fb IsNot Nothing Then Fb.Rollback()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Fb IsNot Nothing Then Fb.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
