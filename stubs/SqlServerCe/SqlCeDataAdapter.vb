' Stand-in for SQL Server Compact's SqlCeDataAdapter: the framework's DbDataAdapter fills and
' updates through the SqlCeCommand objects that it is given.
Namespace System.Data.SqlServerCe

    Public Class SqlCeDataAdapter
        Inherits DbDataAdapter

    End Class

End Namespace
