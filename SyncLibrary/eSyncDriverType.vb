''' <summary>
''' The kind of database on one side of a sync.
''' </summary>
Public Enum eSyncDriverType
    SQLServer
    SQLServerCe
End Enum
