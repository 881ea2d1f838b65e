<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the forms against the stand-in database that stubs/setup.sh prepares.
''' </summary>
Module TestSupport

    Public Const ConnectString As String = "DRIVER={Microsoft ODBC for Oracle};SERVER=localhost;UID=DEMO;PWD=demo;"

    ''' <summary>
    ''' Runs DDL as the login role; DDL takes no bind parameters.
    ''' </summary>
    Public Sub Ddl(ParamArray statements() As String)
        Dim db As New OdbcController(ConnectString, True)
        For Each statement In statements
            Assert.True(db.gfnc_blnExecute(statement), statement)
        Next
    End Sub

    ''' <summary>
    ''' Connects as a good login leaves the program.
    ''' </summary>
    Public Sub LoggedIn()
        f_objOdbcConnector = New OdbcController(ConnectString, False)
        f_strViewConnectString = "DEMO @ LOCALHOST"
    End Sub

    ''' <summary>
    ''' Runs action and closes every modal window (a MsgBox, or a form shown with ShowDialog) that
    ''' comes up meanwhile, after handing it to inspect; returns their captions.
    ''' </summary>
    Public Function ModalsDuring(action As Action, Optional inspect As Action(Of Form) = Nothing) As List(Of String)
        Dim captions As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim modal = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                    If modal Is Nothing Then Return
                    captions.Add(modal.Text)
                    If inspect IsNot Nothing Then inspect(modal)
                    modal.Close()
                End Sub
            timer.Start()
            action()
        End Using
        Return captions
    End Function

    Public Function Shown(Of T As Form)(form As T) As T
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Public Function RowOf(grid As DataGridView, column As Integer, name As String) As Integer
        Return grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells(column).Value.ToString = name).Index
    End Function

    ''' <summary>
    ''' Moves to a cell, then types text into it and ends the edit.
    ''' </summary>
    Public Sub EditCell(grid As DataGridView, row As Integer, column As Integer, text As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    Public Sub Raise(grid As DataGridView, handler As String, e As DataGridViewCellEventArgs)
        GetType(DataGridView).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {e})
    End Sub

End Module
