' Stand-in for SQL Server Compact's SqlCeTransaction: a SQLite transaction on the connection.
Namespace System.Data.SqlServerCe

    Public Class SqlCeTransaction
        Inherits DbTransaction

        Private ReadOnly _connection As SqlCeConnection
        Friend ReadOnly Inner As SqliteTransaction

        Friend Sub New(ByVal connection As SqlCeConnection, ByVal inner As SqliteTransaction)
            _connection = connection
            Me.Inner = inner
        End Sub

        Public Overrides Sub Commit()
            Inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                ' Gives SQLite's level, since the stub connection drops the level asked of
                ' BeginTransaction.
                Return Inner.IsolationLevel
            End Get
        End Property

    End Class

End Namespace
