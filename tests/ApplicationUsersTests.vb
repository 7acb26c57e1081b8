''' <summary>
''' Tests the ApplicationUsers form against the UserDetails table. Each test inserts Alice, Bob or
''' both, opens the form from Form1 on its own UI thread, then drives the combo box and buttons. It
''' compares the grid, the text boxes and the message box texts. GridRows keeps only rows whose
''' userid starts with this test's Id, so other rows in the table leave the results unchanged.
''' </summary>
Public Class ApplicationUsersTests
    Inherits FormTest

    <Fact>
    Public Sub OpeningListsTheUsersInTheGridAndTheirIdsInTheList()
        ' Rows are inserted before the form opens, so they must show without a refresh.
        AddUser(Alice)
        AddUser(Bob)
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                Assert.Equal({"username", "email", "userid", "activationkey"},
                             users.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
                ' Alice's userid ends in a and Bob's in b, so the GridRows sort by userid puts
                ' Alice first whatever order the table returns.
                Assert.Equal({Alice, Bob}, GridRows(users))
                ' Index 2 is the userid, so the list must offer ids, not names.
                Assert.Contains(Alice(2), users.ComboBox1.Items.Cast(Of String))
                Assert.Contains(Bob(2), users.ComboBox1.Items.Cast(Of String))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAnIdFillsTheBoxesWithThatUser()
        AddUser(Alice)
        AddUser(Bob)
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                ' An empty result means that choosing an id opens no message box.
                Assert.Empty(MessagesOf(Sub() users.ComboBox1.SelectedItem = Bob(2)))
                Assert.Equal(Bob, {users.txtbox_username.Text, users.txtbox_useremail.Text, users.txtbox_userid.Text, users.txtbox_activationcode.Text})
            End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWritesTheChosenUserAndTheGridShowsIt()
        AddUser(Alice)
        AddUser(Bob)
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                Assert.Empty(MessagesOf(Sub() users.ComboBox1.SelectedItem = Alice(2)))
                users.txtbox_username.Text = "alicia"
                users.txtbox_useremail.Text = "alicia@example.org"
                users.txtbox_activationcode.Text = "KEY-C"
                Assert.Equal({"User Details Updated"}, MessagesOf(AddressOf users.Button2.PerformClick))
                ' The userid stays Alice(2), so her changed row keeps its place ahead of Bob.
                Assert.Equal({({"alicia", "alicia@example.org", Alice(2), "KEY-C"}), Bob}, GridRows(users))
            End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWithAnEmptyBoxAsksForAllDetailsAndChangesNothing()
        AddUser(Alice)
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                Assert.Empty(MessagesOf(Sub() users.ComboBox1.SelectedItem = Alice(2)))
                users.txtbox_username.Text = "alicia"
                users.txtbox_activationcode.Text = ""
                Assert.Equal({"Please Fill All Details to Continue"}, MessagesOf(AddressOf users.Button2.PerformClick))
                ' Button4 rereads the table, so an unchanged row shows that the rejected update
                ' wrote nothing.
                Assert.Empty(MessagesOf(AddressOf users.Button4.PerformClick))
                Assert.Equal({Alice}, GridRows(users))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheChosenUserFromTheGrid()
        AddUser(Alice)
        AddUser(Bob)
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                Assert.Empty(MessagesOf(Sub() users.ComboBox1.SelectedItem = Alice(2)))
                Assert.Equal({"User Deleted"}, MessagesOf(AddressOf users.Button5.PerformClick))
                Assert.Equal({Bob}, GridRows(users))
            End Sub)
    End Sub

    <Fact>
    Public Sub RefreshShowsUsersAddedAfterOpening()
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                ' Alice is inserted after the form has loaded, so only Button4 can bring her into
                ' the grid.
                AddUser(Alice)
                Assert.Empty(GridRows(users))
                Assert.Empty(MessagesOf(AddressOf users.Button4.PerformClick))
                Assert.Equal({Alice}, GridRows(users))
            End Sub)
    End Sub
End Class
