Namespace DataBase

    ''' <summary>
    ''' Holds one ODBC connection and at most one open transaction on it.
    ''' </summary>
    Public Class OdbcController

        Private m_objConnection As OdbcConnection
        Private m_objTransaction As OdbcTransaction

        ''' <summary>
        ''' Keeps the connection; blnOpen says whether to open it at once, otherwise the first
        ''' query opens it.
        ''' </summary>
        Public Sub New(ByVal strConnectString As String, ByVal blnOpen As Boolean)
            m_objConnection = New OdbcConnection(strConnectString)
            If blnOpen Then Call msub_Open()
        End Sub

        Private Sub msub_Open()
            If m_objConnection.State <> ConnectionState.Open Then m_objConnection.Open()
        End Sub

        ''' <summary>
        ''' Runs the query, inside the open transaction when there is one. A failure reaches the
        ''' caller.
        ''' </summary>
        Public Function gfnc_objDataTable(ByVal strSql As String) As DataTable
            Dim l_dtReturn As New DataTable

            Call msub_Open()
            Using l_objAdapter As New OdbcDataAdapter(New OdbcCommand(strSql, m_objConnection, m_objTransaction))
                l_objAdapter.Fill(l_dtReturn)
            End Using

            Return l_dtReturn
        End Function

        Public Function gfnc_blnBeginTransaction() As Boolean
            Try
                Call msub_Open()
                m_objTransaction = m_objConnection.BeginTransaction()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function gfnc_blnExecute(ByVal strSql As String) As Boolean
            Try
                Using l_objCommand As New OdbcCommand(strSql, m_objConnection, m_objTransaction)
                    l_objCommand.ExecuteNonQuery()
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Commits on True, rolls back on False. False when no transaction was open or ending it
        ''' failed.
        ''' </summary>
        Public Function gfnc_blnEndTransaction(ByVal blnCommit As Boolean) As Boolean
            If m_objTransaction Is Nothing Then Return False

            Try
                If blnCommit Then
                    m_objTransaction.Commit()
                Else
                    m_objTransaction.Rollback()
                End If
                Return True
            Catch ex As Exception
                Return False
            Finally
                m_objTransaction = Nothing
            End Try
        End Function

    End Class

End Namespace
