' Data access (011) through its ClientTableXxx classes, on the OLE DB stand-in. Tests that write
' start from a fresh user file: deleting it makes the stand-in build it again from its .sql.
Public Class DataAccessTests

    ''' <summary>
    ''' Both lookups read tables that the tests never write, so they run without deleting the user
    ''' file.
    ''' </summary>
    <Fact>
    Public Sub LookupTableFillsFromClientFile()
        Dim cat As New ClientTableCategory()
        Assert.Equal("(none)", cat.CategoryDataSet._Table.FindByCategoryId(69).CategoryName)
        Assert.Equal(66, New ClientTableBible().BibleDataSet._Table.Rows.Count)
    End Sub

    <Fact>
    Public Sub NewUserGetsItsAutoNumber()
        ' Deleting the user file first leaves the Users table empty, so the first number handed
        ' out is 1.
        UserDatabase.Db.FileInfo.Delete()
        Dim users As New ClientTableUser()
        Dim row As ClientDbUsers._TableRow = users.UserDataSet._Table.NewRow()
        ' The row goes in with -1; after Update it carries the number the file assigned (1 here)
        ' and is Unchanged.
        row.UserId = -1
        row.UserName = "teacher"
        row.SecurityCode = 1
        users.UserDataSet._Table.Rows.Add(row)
        users.Update()
        Assert.Equal(1, row.UserId)
        Assert.Equal(DataRowState.Unchanged, row.RowState)
        ' A second ClientTableUser reads the file anew, showing that the row was written, not only
        ' kept in memory.
        Assert.Equal("teacher", New ClientTableUser().UserDataSet._Table.FindByUserId(1).UserName)
    End Sub

    <Fact>
    Public Sub ClientFileRefusesUpdate()
        Dim org As New ClientTableOrganization()
        Assert.Throws(Of InvalidOperationException)(Sub() org.Update())
    End Sub

    <Fact>
    Public Sub KeyedTableReadsOnlyItsOwnRows()
        UserDatabase.Db.FileInfo.Delete()
        Dim test As Guid = Guid.NewGuid()
        ' Each id gets its own table object and Update, so the file ends up with a row for user 2
        ' and one for user 3, both holding the same test.
        For Each id As Integer In {2, 3}
            Dim assign As New ClientTableTestAssign(id)
            Dim row As ClientDbTestAssign._TableRow = assign.TestAssignDataSet._Table.NewRow()
            row.UserId = id
            row.TestId = test
            assign.TestAssignDataSet._Table.Rows.Add(row)
            assign.Update()
        Next
        ' Built with 3, the table loads only user 3's row; built with 4, it loads none.
        Dim rows As DataRowCollection = New ClientTableTestAssign(3).TestAssignDataSet._Table.Rows
        Assert.Equal(1, rows.Count)
        Assert.Equal(test, CType(rows(0), ClientDbTestAssign._TableRow).TestId)
        Assert.Empty(New ClientTableTestAssign(4).TestAssignDataSet._Table.Rows)
    End Sub

End Class
