''' <summary>
''' Every lookup against a temporary SQLite company database made from company.sql, each table
''' holding codes C, A, B with descriptions Alpha, Gamma, Beta, so that each sort order differs.
''' </summary>
Public Class ICModuleTests
    Shared Sub New()
        dsnCompType = "Mono.Data.Sqlite"
        dsnCompStr = "Data Source=" & Path.GetTempFileName()
        Using conn As DbConnection = DbProviderFactories.GetFactory(dsnCompType).CreateConnection()
            conn.ConnectionString = dsnCompStr
            conn.Open()
            Dim cmd As DbCommand = conn.CreateCommand()
            cmd.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "company.sql"))
            cmd.ExecuteNonQuery()
            For Each table As String In {"glprojects", "icitems", "icitemgroup", "icitemtype", "icitemctrl"}
                ' Runs once before any test uses the class and points the shared dsnCompType and
                ' dsnCompStr at a new temporary file, so every lookup reads this seeded SQLite
                ' database.
                For Each row As String In {"C Alpha", "A Gamma", "B Beta"}
                    ' Each row gets a new command, so the two parameters from the previous row are
                    ' not carried over.
                    cmd = conn.CreateCommand()
                    cmd.CommandText = "insert into " & table & " values (?, ?)"
                    ' Splitting on the space gives the code, then the description, which bind in
                    ' order to the two ? placeholders.
                    For Each value As String In row.Split(" "c)
                        Dim p As DbParameter = cmd.CreateParameter()
                        p.Value = value
                        cmd.Parameters.Add(p)
                    Next
                    cmd.ExecuteNonQuery()
                Next
            Next
        End Using
    End Sub

    Private Shared Function Column(ByVal dt As DataTable, ByVal name As String) As String()
        ' Reads the named column of every row in row order, so the assertions check order as well
        ' as content.
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(name))).ToArray()
    End Function

    <Fact>
    Public Sub GetProjectsSortsByDescription()
        Assert.Equal({"Alpha", "Beta", "Gamma"}, Column(GetProjects(), "projdesc"))
    End Sub

    <Fact>
    Public Sub GetItemCodeSortsByDescription()
        Assert.Equal({"Alpha", "Beta", "Gamma"}, Column(GetItemCode(), "itemdesc"))
    End Sub

    <Fact>
    Public Sub GetItemGroupReturnsOnlyGroupsSorted()
        Dim dt As DataTable = GetItemGroup()
        Assert.Equal(1, dt.Columns.Count)
        Assert.Equal({"A", "B", "C"}, Column(dt, "itemgroup"))
    End Sub

    <Fact>
    Public Sub GetItemTypeSortsByType()
        Assert.Equal({"A", "B", "C"}, Column(GetItemType(), "itemtype"))
    End Sub

    <Fact>
    Public Sub GetCtrlItemsSortsByDescription()
        Assert.Equal({"Alpha", "Beta", "Gamma"}, Column(GetCtrlItems(), "ctrldesc"))
    End Sub
End Class
