' Holds the solar year, month and day set by TurnNongLitoGongli.
Imports System.Data.OleDb
Partial Module ModTaiyangshi
    Public GBJyear, GBJMonth, GBJDay As Short

End Module
