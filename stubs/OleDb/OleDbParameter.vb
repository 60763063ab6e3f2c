' Stands in for System.Data.OleDb.OleDbParameter and OleDbParameterCollection (OLE DB is not
' implemented under Mono). The values are handed on in order to the "?" placeholders of the
' Firebird command; names and OleDbType are kept but play no part.
Namespace Global.System.Data.OleDb

    Public Class OleDbParameter
        Inherits Global.System.Data.Common.DbParameter

        Private msNom As String = ""
        Private msSourceColumn As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer)
            ParameterName = name
            OleDbType = dataType
            Me.Size = size
        End Sub

        ''' <summary>
        ''' OleDbType and DbType are two separate stored values here, so setting one leaves the
        ''' other as it was. The .NET class keeps them in step, which means a parameter built here
        ''' with an OleDbType still reports DbType.Object.
        ''' </summary>
        Public Property OleDbType As OleDbType = OleDbType.VarWChar
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Property ParameterName As String
            Get
                Return msNom
            End Get
            Set(ByVal value As String)
                msNom = If(value, "")
            End Set
        End Property

        Public Overrides Property SourceColumn As String
            Get
                Return msSourceColumn
            End Get
            Set(ByVal value As String)
                msSourceColumn = If(value, "")
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub

    End Class

    Public Class OleDbParameterCollection
        Inherits Global.System.Data.Common.DbParameterCollection

        Private ReadOnly mListe As New List(Of OleDbParameter)

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            ' Nothing, or a parameter already held here or by another collection, is added like
            ' any other. The .NET class throws ArgumentNullException or ArgumentException instead.
            mListe.Add(value)
            Return value
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal dataType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, dataType))
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal dataType As OleDbType, ByVal size As Integer) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, dataType, size))
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Default Public Shadows Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return mListe(index)
            End Get
            Set(ByVal value As OleDbParameter)
                mListe(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(ByVal parameterName As String) As OleDbParameter
            Get
                ' A name that is not found gives index -1, so the list throws
                ' ArgumentOutOfRangeException, where the .NET class throws
                ' IndexOutOfRangeException.
                Return mListe(IndexOf(parameterName))
            End Get
            Set(ByVal value As OleDbParameter)
                mListe(IndexOf(parameterName)) = value
            End Set
        End Property

        Public Overrides Function Add(ByVal value As Object) As Integer
            mListe.Add(DirectCast(value, OleDbParameter))
            Return mListe.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each p As Object In values
                Add(p)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return mListe.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return mListe
            End Get
        End Property

        Public Overrides Sub Clear()
            mListe.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return mListe.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            DirectCast(mListe, Global.System.Collections.ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As Global.System.Collections.IEnumerator
            Return mListe.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As Global.System.Data.Common.DbParameter
            Return mListe(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As Global.System.Data.Common.DbParameter
            Return mListe(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return mListe.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return mListe.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            mListe.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            ' A parameter that is not in the list is ignored, where the .NET class throws
            ' ArgumentException.
            mListe.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            mListe.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            mListe.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As Global.System.Data.Common.DbParameter)
            mListe(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As Global.System.Data.Common.DbParameter)
            mListe(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub

    End Class

End Namespace
