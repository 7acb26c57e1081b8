Public Class ApplicationUsersTests
    Inherits FormTest

    <Fact>
    Public Sub OpeningListsTheUsersInTheGridAndTheirIdsInTheList()
        AddUser(Id & "a", "alice", "alice@example.org", "KEY-A")
        AddUser(Id & "b", "bob", "bob@example.org", "KEY-B")
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                Assert.Equal({"username", "email", "userid", "activationkey"},
                             users.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
                Assert.Equal({({"alice", "alice@example.org", Id & "a", "KEY-A"}), ({"bob", "bob@example.org", Id & "b", "KEY-B"})},
                             GridRows(users).OrderBy(Function(r) r(2)))
                Assert.Contains(Id & "a", users.ComboBox1.Items.Cast(Of String))
                Assert.Contains(Id & "b", users.ComboBox1.Items.Cast(Of String))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAnIdFillsTheBoxesWithThatUser()
        AddUser(Id & "a", "alice", "alice@example.org", "KEY-A")
        AddUser(Id & "b", "bob", "bob@example.org", "KEY-B")
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                Assert.Empty(MessagesOf(Sub() users.ComboBox1.SelectedItem = Id & "b"))
                Assert.Equal(Id & "b", users.txtbox_userid.Text)
                Assert.Equal("bob", users.txtbox_username.Text)
                Assert.Equal("bob@example.org", users.txtbox_useremail.Text)
                Assert.Equal("KEY-B", users.txtbox_activationcode.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWritesTheChosenUserAndTheGridShowsIt()
        AddUser(Id & "a", "alice", "alice@example.org", "KEY-A")
        AddUser(Id & "b", "bob", "bob@example.org", "KEY-B")
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                Assert.Empty(MessagesOf(Sub() users.ComboBox1.SelectedItem = Id & "a"))
                users.txtbox_username.Text = "alicia"
                users.txtbox_useremail.Text = "alicia@example.org"
                users.txtbox_activationcode.Text = "KEY-C"
                Assert.Equal({"User Details Updated"}, MessagesOf(AddressOf users.Button2.PerformClick))
                Assert.Equal({({"alicia", "alicia@example.org", Id & "a", "KEY-C"}), ({"bob", "bob@example.org", Id & "b", "KEY-B"})},
                             GridRows(users).OrderBy(Function(r) r(2)))
            End Sub)
    End Sub

    <Fact>
    Public Sub UpdateWithAnEmptyBoxAsksForAllDetailsAndChangesNothing()
        AddUser(Id & "a", "alice", "alice@example.org", "KEY-A")
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                Assert.Empty(MessagesOf(Sub() users.ComboBox1.SelectedItem = Id & "a"))
                users.txtbox_username.Text = "alicia"
                users.txtbox_activationcode.Text = ""
                Assert.Equal({"Please Fill All Details to Continue"}, MessagesOf(AddressOf users.Button2.PerformClick))
                Assert.Empty(MessagesOf(AddressOf users.Button4.PerformClick))
                Assert.Equal({({"alice", "alice@example.org", Id & "a", "KEY-A"})}, GridRows(users))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheChosenUserFromTheGrid()
        AddUser(Id & "a", "alice", "alice@example.org", "KEY-A")
        AddUser(Id & "b", "bob", "bob@example.org", "KEY-B")
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                Assert.Empty(MessagesOf(Sub() users.ComboBox1.SelectedItem = Id & "a"))
                Assert.Equal({"User Deleted"}, MessagesOf(AddressOf users.Button5.PerformClick))
                Assert.Equal({({"bob", "bob@example.org", Id & "b", "KEY-B"})}, GridRows(users))
            End Sub)
    End Sub

    <Fact>
    Public Sub RefreshShowsUsersAddedAfterOpening()
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                AddUser(Id & "a", "alice", "alice@example.org", "KEY-A")
                Assert.Empty(GridRows(users))
                Assert.Empty(MessagesOf(AddressOf users.Button4.PerformClick))
                Assert.Equal({({"alice", "alice@example.org", Id & "a", "KEY-A"})}, GridRows(users))
            End Sub)
    End Sub
End Class
