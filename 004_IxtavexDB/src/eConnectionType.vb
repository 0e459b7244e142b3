''' <summary>
''' Lists the database kinds a connection can target, valued 0 (None) through 6. Each alias reuses
''' one of these values, so ODBC and OdbcFirebird both equal MySQL351 (3) and cannot be told apart.
''' </summary>
Public Enum eConnectionType
    None
    SqlServer
    MySQL50
    MySQL351
    MsAcces
    Oracle
    MySQL8

    ' Names the program uses for the same kinds.
    MsAccess = MsAcces
    Access = MsAcces
    OLEDBAccess = MsAcces
    Provider = MsAcces
    ADO = MsAcces
    SQLServer2005 = SqlServer
    MsSqlServer = SqlServer
    MsSQLServerOLEDB = SqlServer
    MsSQLServerNativeClient = SqlServer
    OLEDBSQLServer = SqlServer
    OdbcSQLServer = SqlServer
    MySql = MySQL50
    MySqlProvider = MySQL50
    MyOdbc = MySQL351
    OdbcMySQL = MySQL351
    ODBC = MySQL351
    OdbcFirebird = MySQL351
End Enum
