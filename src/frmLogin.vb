Imports System.Data.Odbc
Imports System.Data
Imports ZenvaVex.DataBase

Public Class frmLogin

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "ログイン"
        '[Registry]
        txtUID.Text = f_objRegistry.gfnc_strRegistry(My.Application.Info.Title, "UID", False)
        txtDBN.Text = f_objRegistry.gfnc_strRegistry(My.Application.Info.Title, "DBN", False)

    End Sub

    Private Sub cmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogin.Click

        'Proc - Dsp --------------------------------------------------------------------------------------------------------
        Dim strConnectString As String = fcst_strConnectString

        'UID, PWD, DBN from user over-write at strConnectString
        strConnectString = strConnectString.Replace("[UID]", Me.txtUID.Text.Trim)
        ' The password is trimmed like the other fields, so leading and trailing spaces never
        ' reach the driver. It goes in braces with any } doubled, so a ; or = stays part of it.
        strConnectString = strConnectString.Replace("[PWD]", "{" & Me.txtPWD.Text.Trim.Replace("}", "}}") & "}")
        strConnectString = strConnectString.Replace("[DBN]", Me.txtDBN.Text.Trim)

        'Tentative connect
        f_objOdbcConnector = New OdbcController(strConnectString, False)

        'If connectable, login OK.
        If mfnc_blnConnectCheck(strConnectString) = True Then
            'Connect OK
            txtUID.Text = txtUID.Text.ToUpper
            txtDBN.Text = txtDBN.Text.ToUpper
            ' The values are saved after upper-casing, so the next load shows the names in upper
            ' case.
            f_objRegistry.gfnc_blnSetRegistry(My.Application.Info.Title, "UID", txtUID.Text.Trim, False)
            f_objRegistry.gfnc_blnSetRegistry(My.Application.Info.Title, "DBN", txtDBN.Text.Trim, False)


            '[View Variable Set]
            f_strViewConnectString = Me.txtUID.Text.Trim + " @ " + Me.txtDBN.Text


            'Transfer Main-Form
            frmTableCommentEditor.Show()
            Me.Close()

        Else
            MsgBox("データベースへの接続に失敗しました。" & ControlChars.NewLine & "指定した接続情報を確認してください", MsgBoxStyle.Exclamation, fcst_strProgramName)
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns True only when the test query yields at least one row. Nothing, an empty table or
    ''' any exception all give False.
    ''' </summary>
    Private Function mfnc_blnConnectCheck(ByVal strConnectString As String) As Boolean

        'Proc - Dsp --------------------------------------------------------------------------------------------------------
        Dim blnReturn As Boolean = False

        Dim dtReturn As DataTable
        Try
            ' Oracle's DUAL table holds exactly one row, so this query returns a row whenever the
            ' connection and login work.
            dtReturn = f_objOdbcConnector.gfnc_objDataTable("SELECT SYSDATE FROM DUAL")
            If (Not dtReturn Is Nothing) AndAlso (dtReturn.Rows.Count > 0) Then
                blnReturn = True
            End If

        Catch ex As Exception

        End Try

        mfnc_blnConnectCheck = blnReturn
    End Function


End Class
