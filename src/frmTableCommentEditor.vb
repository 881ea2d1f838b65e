' Lists every table of the login schema with its comment in a grid and turns each finished edit of
' a comment into a COMMENT ON TABLE statement run through the shared f_objOdbcConnector.
' CellBeginEdit captures the old text and CellEndEdit compares it with the new text, saving
' through mfnc_blnCommentEdit only on a change and then reloading the grid. A double-click hands
' the row's table name and comment to the column editor through two globals.
Option Strict On
Option Explicit On

Public Class frmTableCommentEditor

    ''' <summary>
    ''' Comment text captured when an edit begins, compared after the edit to decide whether
    ''' anything needs saving.
    ''' </summary>
    Dim m_strBeforeComment As String
    ''' <summary>
    ''' Starts True so any CellEndEdit raised before or during loading is ignored; Load sets it
    ''' False only after the grid is filled.
    ''' </summary>
    Dim m_blnLoad As Boolean = True

    Private Sub frmTableCommentEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        m_blnLoad = True

        lblConnectString.Text = f_strViewConnectString

        If Not mfnc_blnGetTables() Then
            MsgBox("テーブル一覧の取得に失敗しました。", MsgBoxStyle.Critical, fcst_strProgramName)
        End If

        m_blnLoad = False

    End Sub

    Private Function mfnc_blnGetTables() As Boolean

        mfnc_blnGetTables = False

        Try
            ' The binding is cleared before the query, so a failed query leaves an empty grid and
            ' the function returns False.
            DataGridView1.DataSource = Nothing
            Dim dtDatas As System.Data.DataTable = f_objOdbcConnector.gfnc_objDataTable(mfnc_sqlGetTables)

            DataGridView1.AllowUserToAddRows = False
            DataGridView1.DataSource = dtDatas

            DataGridView1.AllowUserToDeleteRows = False
            DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
            DataGridView1.DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 10, FontStyle.Regular)
            DataGridView1.MultiSelect = False
            DataGridView1.AutoResizeColumns()

            ' Only the comment in column 1 can be edited.
            DataGridView1.Columns(0).ReadOnly = True

            mfnc_blnGetTables = True
        Catch ex As Exception
            ' nothing
        End Try

    End Function

    Private Function mfnc_sqlGetTables() As String

        mfnc_sqlGetTables = ""

        ' The LEFT JOIN keeps tables that have no comment row, giving them a null comment. The two
        ' aliases become the grid's column headers, and the rows come sorted by table name.
        mfnc_sqlGetTables = mfnc_sqlGetTables & "SELECT   T.TABLE_NAME テーブル名" & vbCrLf
        mfnc_sqlGetTables = mfnc_sqlGetTables & "        ,C.COMMENTS コメント" & vbCrLf
        mfnc_sqlGetTables = mfnc_sqlGetTables & "FROM     USER_TABLES T" & vbCrLf
        mfnc_sqlGetTables = mfnc_sqlGetTables & "         LEFT JOIN" & vbCrLf
        mfnc_sqlGetTables = mfnc_sqlGetTables & "         USER_TAB_COMMENTS C" & vbCrLf
        mfnc_sqlGetTables = mfnc_sqlGetTables & "         ON     T.TABLE_NAME = C.TABLE_NAME" & vbCrLf
        mfnc_sqlGetTables = mfnc_sqlGetTables & "ORDER BY T.TABLE_NAME"

    End Function

    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit

        If DataGridView1.CurrentCell.ColumnIndex = 1 Then
            ' A null comment arrives as DBNull, whose ToString gives "", so an untouched empty
            ' cell compares equal later and is not saved.
            m_strBeforeComment = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value.ToString
        Else
            m_strBeforeComment = ""
        End If

    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        If Not m_blnLoad Then
            If DataGridView1.CurrentCell.ColumnIndex = 1 Then

                ' An edit that changes "Orders" to "Orders " differs and is saved, while retyping
                ' the same text is not.
                If m_strBeforeComment <> DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value.ToString Then

                    If mfnc_blnCommentEdit() Then
                        ' Reloading rebinds the grid, so the shown comments are reread from the
                        ' database.
                        Call Me.mfnc_blnGetTables()
                    Else
                        MsgBox("コメントの付加に失敗しました。", MsgBoxStyle.Critical, fcst_strProgramName)
                    End If

                End If

            End If
        End If
    End Sub

    Private Function mfnc_blnCommentEdit() As Boolean

        Dim l_blnRet As Boolean = False

        Try

            ' If the transaction cannot begin, the statement is never run and l_blnRet stays
            ' False. EndTransaction then also returns False, since no transaction is open.
            If f_objOdbcConnector.gfnc_blnBeginTransaction() Then
                l_blnRet = f_objOdbcConnector.gfnc_blnExecute(Me.mfnc_sqlCommentEdit())
            End If
            ' Failing to end the transaction makes the save count as failed.
            If Not f_objOdbcConnector.gfnc_blnEndTransaction(l_blnRet) Then
                l_blnRet = False
            End If

        Catch ex As Exception
            ' nop
        End Try

        Return l_blnRet

    End Function

    Private Function mfnc_sqlCommentEdit() As String
        Dim l_strTableName As String = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(0).Value.ToString
        ' A comment typed as O'Brien becomes the literal 'O''Brien'.
        Dim l_strComment As String = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value.ToString

        ' DDL takes no bind parameter: the comment goes in as a literal with its quotes doubled, and
        ' the name is quoted as stored.
        Return "COMMENT ON TABLE """ & l_strTableName & """ IS '" & Replace(l_strComment, "'", "''") & "'"

    End Function

    ''' <summary>
    ''' Opens the column list of the double-clicked table. The column list reads the two globals,
    ''' so it is shown modally.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' Both values come from the current cell's row and must be set before ShowDialog, because
        ' the column editor reads them while it is open.
        f_strTableName = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(0).Value.ToString
        f_strTableComment = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value.ToString

        Using l_frmFields As New frmFiledCommentEditor
            l_frmFields.ShowDialog(Me)
        End Using

    End Sub

End Class
