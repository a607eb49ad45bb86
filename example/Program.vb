''' <summary>
''' Prints the five lookups of a company database: example.exe provider-invariant-name connection-string
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        dsnCompType = args(0)
        dsnCompStr = args(1)
        Show("Projects", GetProjects())
        Show("Item codes", GetItemCode())
        Show("Item groups", GetItemGroup())
        Show("Item types", GetItemType())
        Show("Control items", GetCtrlItems())
    End Sub

    Private Sub Show(ByVal title As String, ByVal dt As DataTable)
        Console.WriteLine(title)
        For Each row As DataRow In dt.Rows
            Console.WriteLine(String.Join(vbTab, row.ItemArray))
        Next
    End Sub
End Module
