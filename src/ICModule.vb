''' <summary>
''' Lookup helpers that each pass a fixed SQL query, with the shared dsnCompType and dsnCompStr
''' settings, to getdata and return its DataTable.
''' </summary>
Public Module ICModule
    Public Function GetProjects() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select * from glprojects order by projdesc")
    End Function

    Public Function GetItemCode() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select * from icitems order by itemdesc")
    End Function

    Public Function GetItemGroup() As DataTable
        ' Returns only the itemgroup column, while the projects, items and control queries return
        ' every column.
        Return getdata(dsnCompType, dsnCompStr, "select itemgroup from icitemgroup order by itemgroup")
    End Function

    Public Function GetItemType() As DataTable
        ' Also returns a single column, sorted by its own value.
        Return getdata(dsnCompType, dsnCompStr, "select itemType from icitemType order by itemtype")
    End Function

    Public Function GetCtrlItems() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select * from icitemctrl order by ctrldesc")
    End Function
End Module
