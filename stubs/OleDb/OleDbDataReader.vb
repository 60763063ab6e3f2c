' Stands in for System.Data.OleDb.OleDbDataReader (OLE DB is not implemented under Mono): reads
' through the FbDataReader of a Firebird command, or through the rows of an Excel sheet.
Namespace Global.System.Data.OleDb

    Public Class OleDbDataReader
        Inherits Global.System.Data.Common.DbDataReader

        Private ReadOnly mLecteur As Global.System.Data.Common.DbDataReader
        Private mCommande As IDisposable

        Friend Sub New(ByVal lecteur As Global.System.Data.Common.DbDataReader, ByVal commande As IDisposable)
            mLecteur = lecteur
            mCommande = commande
        End Sub

        ' OleDbDataReader's own: a time column (or an 'HH:mm' text) as a TimeSpan.
        Public Function GetTimeSpan(ByVal ordinal As Integer) As TimeSpan
            ' Unlike OleDbDataReader.GetTimeSpan, which casts without converting and throws
            ' InvalidCastException otherwise, this one also takes a DateTime's time of day and
            ' parses a string, so a value of another type still fails in CStr or TimeSpan.Parse.
            Dim v As Object = mLecteur.GetValue(ordinal)
            If TypeOf v Is TimeSpan Then Return DirectCast(v, TimeSpan)
            If TypeOf v Is DateTime Then Return DirectCast(v, DateTime).TimeOfDay
            Return TimeSpan.Parse(CStr(v))
        End Function

        Public Overrides Function Read() As Boolean
            Return mLecteur.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return mLecteur.NextResult()
        End Function

        Public Overrides Sub Close()
            mLecteur.Close()
            If mCommande IsNot Nothing Then
                mCommande.Dispose()
                mCommande = Nothing
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mLecteur.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mLecteur.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mLecteur.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return mLecteur.Depth
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mLecteur.RecordsAffected
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return mLecteur.GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return mLecteur.GetValue(mLecteur.GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return mLecteur.GetName(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return mLecteur.GetOrdinal(name)
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return mLecteur.GetFieldType(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return mLecteur.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Return mLecteur.GetSchemaTable()
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return mLecteur.GetValue(ordinal)
        End Function

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Return mLecteur.GetValues(values)
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return mLecteur.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return mLecteur.GetString(ordinal)
        End Function

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return mLecteur.GetBoolean(ordinal)
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return mLecteur.GetByte(ordinal)
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return mLecteur.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return mLecteur.GetChar(ordinal)
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return mLecteur.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As DateTime
            Return mLecteur.GetDateTime(ordinal)
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return mLecteur.GetDecimal(ordinal)
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return mLecteur.GetDouble(ordinal)
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return mLecteur.GetFloat(ordinal)
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return mLecteur.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return mLecteur.GetInt16(ordinal)
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return mLecteur.GetInt32(ordinal)
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return mLecteur.GetInt64(ordinal)
        End Function

        Public Overrides Function GetEnumerator() As Global.System.Collections.IEnumerator
            Return New Global.System.Data.Common.DbEnumerator(Me)
        End Function

    End Class

End Namespace
