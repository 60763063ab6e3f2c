' Stands in for System.Data.OleDb.OleDbDataAdapter (OLE DB is not implemented under Mono): the
' framework's DbDataAdapter filling from the OleDbCommand replacement (Firebird or Excel).
Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter
        Inherits Global.System.Data.Common.DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            MyBase.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            MyBase.SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

    End Class

End Namespace
