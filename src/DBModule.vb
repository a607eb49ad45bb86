''' <summary>
''' The company database: its ADO.NET provider (invariant name) and connection string, which the
''' program that opens a company may set, and getdata, which every lookup reads it with.
''' </summary>
Public Module DBModule
    Public dsnCompType As String = "System.Data.SqlClient"
    Public dsnCompStr As String = My.MySettings.Default.MyConnStr

    Public Function getdata(ByVal dsnType As String, ByVal dsnStr As String, ByVal sql As String) As DataTable
        Dim factory As DbProviderFactory = DbProviderFactories.GetFactory(dsnType)
        Using conn As DbConnection = factory.CreateConnection(), da As DbDataAdapter = factory.CreateDataAdapter()
            conn.ConnectionString = dsnStr
            da.SelectCommand = conn.CreateCommand()
            da.SelectCommand.CommandText = sql
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt
        End Using
    End Function
End Module
