''' <summary>
''' FilledLogin shows frmLogin and fills in the user, password and database boxes. After the DBN
''' registry value is cleared for the current user, a good login must bring up no modal, dispose the
''' login form and leave exactly one table list labelled with user and database. A new login form
''' then shows both saved names in upper case. A wrong password must bring up one modal captioned
''' with the program's name and keep the login form visible with no table list, and Cancel then
''' disposes it. The last test checks that a cctTextBox takes clrGotFocus on focus and gets back its
''' earlier colour when the focus moves on.
''' </summary>
Public Class LoginTests

    Private Function FilledLogin(password As String) As frmLogin
        Dim login = Shown(New frmLogin)
        login.txtUID.Text = "DEMO"
        login.txtPWD.Text = password
        login.txtDBN.Text = "localhost"
        Return login
    End Function

    <Fact>
    Public Sub GoodLoginOpensTableListAndNextLoginShowsSavedNamesUpperCased()
        f_objRegistry.gfnc_blnSetRegistry(Global.ZenvaVex.My.MyProject.Application.Info.Title, "DBN", "", False)
        Dim login = FilledLogin("demo")

        Assert.Empty(ModalsDuring(AddressOf login.cmdLogin.PerformClick))

        Assert.True(login.IsDisposed)
        Dim list = Application.OpenForms.OfType(Of frmTableCommentEditor)().Single()
        Assert.Equal("DEMO @ LOCALHOST", list.lblConnectString.Text)
        list.Close()
        Using again = Shown(New frmLogin)
            Assert.Equal("DEMO", again.txtUID.Text)
            Assert.Equal("LOCALHOST", again.txtDBN.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordKeepsLoginWithMessageAndCancelClosesIt()
        Dim login = FilledLogin("wrong")
        Dim messages = ModalsDuring(AddressOf login.cmdLogin.PerformClick)

        Assert.Equal({"Comment Editor for Oracle"}, messages)
        Assert.True(login.Visible)
        Assert.Empty(Application.OpenForms.OfType(Of frmTableCommentEditor)())
        login.cmdCancel.PerformClick()
        Assert.True(login.IsDisposed)
    End Sub

    <Fact>
    Public Sub FocusedBoxShowsFocusColourAndGetsItsOwnBackOnLeaving()
        Using login = Shown(New frmLogin)
            Dim own = login.txtDBN.BackColor

            login.txtDBN.Focus()
            Assert.Equal(login.txtDBN.clrGotFocus, login.txtDBN.BackColor)
            login.txtPWD.Focus()
            Assert.Equal(own, login.txtDBN.BackColor)
        End Using
    End Sub

End Class
