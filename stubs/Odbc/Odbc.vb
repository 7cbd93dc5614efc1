' Stand-in for the MS Access ODBC driver behind a DSN (System.Data.Odbc as the code uses it).
' The DSN's Database entry in unixODBC's odbc.ini ($ODBCINI or ~/.odbc.ini, then /etc/odbc.ini)
' names the database, which the OLE DB stand-in (stubs/OleDb/OleDb.vb) opens and speaks to.
' Only the members the code calls; the password part is ignored.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Namespace Global.System.Data.Odbc

    Friend Class OdbcConnection
        Inherits OleDbConnection

        Public Sub New(ByVal connectionString As String)
            MyBase.New(connectionString)
        End Sub

        ' The Database entry of the DSN's section in the user's odbc.ini, else in the system's.
        Public Overrides ReadOnly Property DataSource() As String
            Get
                Dim dsn As String = Regex.Match(ConnectionString, "DSN\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
                Dim user As String = Environment.GetEnvironmentVariable("ODBCINI")
                If String.IsNullOrEmpty(user) Then user = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME") & "", ".odbc.ini")
                For Each ini As String In {user, "/etc/odbc.ini"}
                    If Not IO.File.Exists(ini) Then Continue For
                    Dim section As String = ""
                    For Each line As String In IO.File.ReadAllLines(ini)
                        Dim m As Match = Regex.Match(line, "^\s*(\[.*\]|Database\s*=(.*))\s*$", RegexOptions.IgnoreCase)
                        If m.Groups(2).Success AndAlso String.Equals(section, "[" & dsn & "]", StringComparison.OrdinalIgnoreCase) Then Return m.Groups(2).Value.Trim()
                        If m.Success AndAlso Not m.Groups(2).Success Then section = m.Groups(1).Value
                    Next
                Next
                Return ""
            End Get
        End Property

        Public Overrides Sub Open()
            If DataSource = "" Then Throw New OleDbException("[IM002] Data source name not found and no default driver specified")
            MyBase.Open()
        End Sub
    End Class

    Friend Class OdbcCommand
        Inherits OleDbCommand

        Public Sub New(ByVal cmdText As String, ByVal connection As OdbcConnection)
            MyBase.New(cmdText, connection)
        End Sub
    End Class

    Friend Class OdbcDataAdapter
        Inherits OleDbDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OdbcConnection)
            MyBase.New(selectCommandText, selectConnection)
        End Sub
    End Class

End Namespace
