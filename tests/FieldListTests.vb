''' <summary>
''' Creates a four-column table with one column comment through Ddl, then sets the login state and
''' the two globals that frmFiledCommentEditor reads before showing it. The first form must label
''' itself with the connection, table and table comment, and list each column as position, name,
''' type and comment in table order. Editing the comment in row 2 must bring up no modal. A second
''' form, opened after f_strTableComment is cleared, must drop the comment from its label and read
''' back the saved text with its apostrophe.
''' </summary>
Public Class FieldListTests

    <Fact>
    Public Sub ShowsColumnsInOrderAndSavesEditedComment()
        Ddl("DROP TABLE IF EXISTS zv_types",
            "CREATE TABLE zv_types (name varchar(10), flag char(1), price numeric(7,2), born date)",
            "COMMENT ON COLUMN zv_types.name IS '名前'")
        LoggedIn()
        f_strTableName = "zv_types"
        f_strTableComment = "型"

        Using fields = Shown(New frmFiledCommentEditor)
            Dim grid = fields.DataGridView1
            Assert.Equal("DEMO @ LOCALHOST ( zv_types : 型 )", fields.lblTableName.Text)
            Assert.Equal({"1 name VARCHAR2(10) 名前", "2 flag CHAR(1) ", "3 price NUMBER(7.2) ", "4 born DATE "},
                         grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))))

            Assert.Empty(ModalsDuring(Sub() EditCell(grid, 2, 3, "it's the price")))
        End Using

        f_strTableComment = ""
        Using reread = Shown(New frmFiledCommentEditor)
            Assert.Equal("DEMO @ LOCALHOST ( zv_types )", reread.lblTableName.Text)
            Assert.Equal("it's the price", reread.DataGridView1.Rows(2).Cells(3).Value)
        End Using
    End Sub

End Class
