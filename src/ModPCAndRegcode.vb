' Holds the database path that every ModDataBase connection string uses.
Imports System.Management
Partial Module ModPCAndRegcode

    Public gstrDataFileName As String = ""

End Module
