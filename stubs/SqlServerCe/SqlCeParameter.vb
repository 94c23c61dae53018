' Stand-in for SQL Server Compact's SqlCeParameter and its collection: name, value and the data
' adapter's source column and version; the value is handed to SQLite as it is.
Namespace System.Data.SqlServerCe

    Public Class SqlCeParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        ''' <summary>
        ''' precision and scale are taken but never stored, unlike SQL Server Compact's parameter,
        ''' which keeps them.
        ''' </summary>
        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal value As Object)
            Me.ParameterName = parameterName
            ' Setting SqlDbType leaves DbType as it was in this stub, while in SQL Server
            ' Compact's parameter the two types follow each other.
            Me.SqlDbType = dbType
            Me.Size = size
            Me.Direction = direction
            Me.IsNullable = isNullable
            Me.SourceColumn = sourceColumn
            Me.SourceVersion = sourceVersion
            Me.Value = value
        End Sub

        Public Property SqlDbType As SqlDbType
        Public Overrides Property DbType As DbType
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.String
        End Sub

    End Class

    Public Class SqlCeParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of SqlCeParameter)

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property

        Public Overloads Function Add(ByVal value As SqlCeParameter) As SqlCeParameter
            _items.Add(value)
            Return value
        End Function

        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            _items.Add(CType(value, SqlCeParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each value As Object In values
                Add(value)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overloads Overrides Function Contains(ByVal value As Object) As Boolean
            Return _items.Contains(TryCast(value, SqlCeParameter))
        End Function

        Public Overloads Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Public Overloads Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _items.IndexOf(TryCast(value, SqlCeParameter))
        End Function

        Public Overloads Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _items.Insert(index, CType(value, SqlCeParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _items.Remove(CType(value, SqlCeParameter))
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overloads Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _items(IndexOf(parameterName))
        End Function

        Protected Overloads Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _items(index) = CType(value, SqlCeParameter)
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _items(IndexOf(parameterName)) = CType(value, SqlCeParameter)
        End Sub

    End Class

End Namespace
