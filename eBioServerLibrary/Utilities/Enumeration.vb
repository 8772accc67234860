Namespace Utilities.Enumeration
    ''' <summary>The database kinds the settings can name.</summary>
    Public Enum DatabaseProvider
        Unsupported = 0
        MySql = 1
    End Enum
End Namespace
