' Lists the chosen table's columns in a grid, read from Oracle's USER_TAB_COLUMNS left-joined to
' USER_COL_COMMENTS, and lets the user change the comment column. Load builds the caption and
' fills the grid. CellBeginEdit records the comment before editing. CellEndEdit compares against
' it, runs a COMMENT ON COLUMN statement in a transaction through the shared ODBC connector, then
' reloads the grid. m_blnLoad blocks any save while the form is loading.
Option Strict On
Option Explicit On

Imports Microsoft.Win32

Public Class frmFiledCommentEditor

    ''' <summary>
    ''' Comment text captured when an edit begins, compared after the edit to decide whether
    ''' anything needs saving.
    ''' </summary>
    Dim m_strBeforeComment As String
    ''' <summary>
    ''' Starts True and is cleared only after Load has filled the grid, so edit-end events raised
    ''' during loading never reach the database.
    ''' </summary>
    Dim m_blnLoad As Boolean = True

    Private Sub frmFiledCommentEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim l_strDisp As String = f_strViewConnectString

        m_blnLoad = True
        ' Because of Trim, a comment of only spaces counts as empty. For example, table EMP with
        ' comment Staff adds " ( EMP : Staff )" to the connect-string text.
        If f_strTableComment.Trim.Length = 0 Then
            l_strDisp = l_strDisp & " ( " & f_strTableName & " )"
        Else
            l_strDisp = l_strDisp & " ( " & f_strTableName & " : " & f_strTableComment & " )"
        End If

        lblTableName.Text = l_strDisp

        ' On failure the form still opens, after a critical message box.
        If Not mfnc_blnGetFields() Then
            MsgBox("フィールド一覧の取得に失敗しました。", MsgBoxStyle.Critical, fcst_strProgramName)
        End If

        m_blnLoad = False

    End Sub

    ''' <summary>
    ''' Returns True only if the query and grid setup finish without an exception. Any exception is
    ''' swallowed and leaves False.
    ''' </summary>
    Private Function mfnc_blnGetFields() As Boolean

        mfnc_blnGetFields = False

        Try
            ' The grid is unbound first, so a failed query leaves it empty rather than showing old
            ' rows.
            DataGridView1.DataSource = Nothing
            Dim dtDatas As System.Data.DataTable = f_objOdbcConnector.gfnc_objDataTable(mfnc_sqlGetFields)

            DataGridView1.AllowUserToAddRows = False
            DataGridView1.DataSource = dtDatas

            DataGridView1.AllowUserToDeleteRows = False
            DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
            DataGridView1.DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 10, FontStyle.Regular)
            DataGridView1.MultiSelect = False
            DataGridView1.AutoResizeColumns()

            ' Locking columns 0 to 2 (number, name, type) leaves only column 3, the comment,
            ' editable. This relies on the SELECT order below.
            DataGridView1.Columns(0).ReadOnly = True
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(2).ReadOnly = True

            mfnc_blnGetFields = True
        Catch ex As Exception
            ' nothing
        End Try

    End Function

    ''' <summary>
    ''' The type text is built as follows. CHAR and VARCHAR2 show their length, e.g. VARCHAR2(20).
    ''' NUMBER with a precision shows precision.scale, e.g. NUMBER(10.2). NUMBER with null precision
    ''' becomes 0 through NVL and shows DATA_LENGTH, e.g. NUMBER(22). Any other type shows its bare
    ''' name.
    ''' </summary>
    Private Function mfnc_sqlGetFields() As String

        mfnc_sqlGetFields = ""

        mfnc_sqlGetFields = mfnc_sqlGetFields & "SELECT   T.COLUMN_ID No" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "        ,T.COLUMN_NAME フィールド名" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "        ,CASE DATA_TYPE" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "         WHEN 'CHAR'     THEN DATA_TYPE || '(' || DATA_LENGTH || ')'" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "         WHEN 'VARCHAR2' THEN DATA_TYPE || '(' || DATA_LENGTH || ')'" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "         WHEN 'NUMBER'   THEN" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "                CASE NVL(DATA_PRECISION, 0) WHEN 0 THEN DATA_TYPE || '(' || DATA_LENGTH || ')'" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "                ELSE DATA_TYPE || '(' || DATA_PRECISION || '.' || DATA_SCALE || ')'" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "                END" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "         ELSE DATA_TYPE" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "         END データ型" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "        ,C.COMMENTS コメント" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "FROM     USER_TAB_COLUMNS T" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "         LEFT JOIN" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "         USER_COL_COMMENTS C" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "         ON     T.TABLE_NAME = C.TABLE_NAME" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "         AND    T.COLUMN_NAME = C.COLUMN_NAME" & vbCrLf

        ' Doubling single quotes keeps the name inside the literal, so O'X becomes 'O''X'. The
        ' match is exact, so the name's case must match how it is stored.
        mfnc_sqlGetFields = mfnc_sqlGetFields & "WHERE    T.TABLE_NAME = '" & Replace(f_strTableName, "'", "''") & "'" & vbCrLf
        mfnc_sqlGetFields = mfnc_sqlGetFields & "ORDER BY T.COLUMN_ID"

    End Function

    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit

        ' A column with no comment arrives as DBNull, whose ToString is empty. An untouched blank
        ' comment therefore compares equal at the end of the edit.
        If DataGridView1.CurrentCell.ColumnIndex = 3 Then
            m_strBeforeComment = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(3).Value.ToString
        Else
            m_strBeforeComment = ""
        End If

    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        ' A save happens only after loading, only for the comment column, and only if the text
        ' differs from the value captured at begin edit. Typing and then restoring the original
        ' text sends nothing.
        If Not m_blnLoad Then
            If DataGridView1.CurrentCell.ColumnIndex = 3 Then

                If m_strBeforeComment <> DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(3).Value.ToString Then

                    If mfnc_blnCommentEdit() Then

                        ' Reloading shows the comment as the database now holds it. A failed
                        ' reload is ignored.
                        If Not Me.mfnc_blnGetFields() Then
                            ' nop
                        End If

                    Else
                        MsgBox("コメントの付加に失敗しました。", MsgBoxStyle.Critical, fcst_strProgramName)
                    End If

                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' gfnc_blnEndTransaction is called whether or not the transaction began, and it receives the
    ''' execute result. If it reports failure, the whole call returns False.
    ''' </summary>
    Private Function mfnc_blnCommentEdit() As Boolean

        Dim l_blnRet As Boolean = False

        Try

            If f_objOdbcConnector.gfnc_blnBeginTransaction() Then
                l_blnRet = f_objOdbcConnector.gfnc_blnExecute(Me.mfnc_sqlCommentEdit())
            End If
            If f_objOdbcConnector.gfnc_blnEndTransaction(l_blnRet) Then
                ' nop
            Else
                l_blnRet = False
            End If

        Catch ex As Exception
            ' nop
        End Try

        Return l_blnRet

    End Function

    ''' <summary>
    ''' The field name and new comment are read from the current cell's row, so this must run while
    ''' CurrentCell is still on the edited row, as it is inside CellEndEdit.
    ''' </summary>
    Private Function mfnc_sqlCommentEdit() As String
        Dim l_strFieldname As String
        Dim l_strComment As String

        mfnc_sqlCommentEdit = ""

        l_strFieldname = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value.ToString
        l_strComment = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(3).Value.ToString

        ' Builds e.g. COMMENT ON COLUMN "EMP"."ENAME" IS 'Bob''s name', the names quoted as stored.
        mfnc_sqlCommentEdit = mfnc_sqlCommentEdit & "COMMENT ON COLUMN """ & f_strTableName & """.""" & l_strFieldname & """ IS '" & Replace(l_strComment, "'", "''") & "'"

    End Function

End Class
