''' <summary>
''' The constructor drops and recreates two tables, one with a table comment and one without, then
''' calls LoggedIn, so each test starts from the same data. CommentOf finds a row by the table name
''' in column 0 and reads its comment from column 1. The first test checks that a missing comment
''' shows as "" and that an edited comment saves with no modal and reads back in a new list. It then
''' double-clicks a row: CurrentCell is set first because the handler reads it, not the event's
''' arguments. Exactly one field list must open, with both globals set and its label read while it
''' is open. The second test drops a table under an open list, so the save fails with one message
''' box.
''' </summary>
Public Class TableListTests

    Public Sub New()
        Ddl("DROP TABLE IF EXISTS zv_items", "CREATE TABLE zv_items (code varchar(10))", "COMMENT ON TABLE zv_items IS '品目'",
            "DROP TABLE IF EXISTS zv_plain", "CREATE TABLE zv_plain (id numeric(4))")
        LoggedIn()
    End Sub

    Private Shared Function CommentOf(list As frmTableCommentEditor, table As String) As String
        Return list.DataGridView1.Rows(RowOf(list.DataGridView1, 0, table)).Cells(1).Value.ToString
    End Function

    <Fact>
    Public Sub ListsTablesSavesEditedCommentAndOpensColumnList()
        Using list = Shown(New frmTableCommentEditor)
            Assert.Equal("品目", CommentOf(list, "zv_items"))
            Assert.Equal("", CommentOf(list, "zv_plain"))

            Assert.Empty(ModalsDuring(Sub() EditCell(list.DataGridView1, RowOf(list.DataGridView1, 0, "zv_plain"), 1, "Bob's list")))
            Using reread = Shown(New frmTableCommentEditor)
                Assert.Equal("Bob's list", CommentOf(reread, "zv_plain"))
            End Using

            Dim status As String = Nothing
            Dim row = RowOf(list.DataGridView1, 0, "zv_items")
            list.DataGridView1.CurrentCell = list.DataGridView1.Rows(row).Cells(0)
            Dim opened = ModalsDuring(Sub() Raise(list.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, row)),
                                      Sub(f) status = DirectCast(f, frmFiledCommentEditor).lblTableName.Text)

            Assert.Equal({"フィールド一覧"}, opened)
            Assert.Equal("zv_items", f_strTableName)
            Assert.Equal("品目", f_strTableComment)
            Assert.Equal("DEMO @ LOCALHOST ( zv_items : 品目 )", status)
        End Using
    End Sub

    <Fact>
    Public Sub FailedSaveShowsMessage()
        Using list = Shown(New frmTableCommentEditor)
            Ddl("DROP TABLE zv_plain")
            Dim messages = ModalsDuring(Sub() EditCell(list.DataGridView1, RowOf(list.DataGridView1, 0, "zv_plain"), 1, "gone"))

            Assert.Equal({"Comment Editor for Oracle"}, messages)
        End Using
    End Sub

End Class
