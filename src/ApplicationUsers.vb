' Shows a form for viewing, looking up, editing and deleting rows of the UserDetails table in a
' MySQL database. Each handler opens its own connection from the SoftwarePiracyConnectionString
' setting, runs one parameterised statement, reports the outcome in a message box and disposes the
' connection in Finally. ComboBox1 is filled with user ids when the form loads. Picking an id
' fills the four text boxes, which the update and delete buttons then read. After each change,
' load_table refreshes the grid, and whenever the form closes Form1 is shown again.
Imports MySql.Data.MySqlClient

Public Class ApplicationUsers
    ''' <summary>
    ''' Shared by every handler and reassigned by each one, and also by load_table, so a handler
    ''' must finish with its own connection before calling load_table.
    ''' </summary>
    Dim MysqlConn As MySqlConnection
    Dim command As MySqlCommand
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Comparing Text to Nothing with = treats an empty box as Nothing, so any blank box stops
        ' the action; all four must be filled even though the delete uses only the user id.
        If txtbox_userid.Text = Nothing Or txtbox_useremail.Text = Nothing Or txtbox_username.Text = Nothing Or txtbox_activationcode.Text = Nothing Then
            MessageBox.Show("Please Fill All Details to Continue")
        Else
            MysqlConn = New MySqlConnection
            MysqlConn.ConnectionString = My.Settings.SoftwarePiracyConnectionString
            Try
                MysqlConn.Open()
                Dim reader As MySqlDataReader
                Dim query As String
                ' Removes every row whose userid equals the text box value; when no row matches,
                ' no error is raised.
                query = "delete from UserDetails where userid=@userid"
                command = New MySqlCommand(query, MysqlConn)
                command.Parameters.AddWithValue("@userid", txtbox_userid.Text)
                reader = command.ExecuteReader


                ' The message appears whether or not a row matched, because the reader's affected
                ' count is not checked here.
                MessageBox.Show("User Deleted")
                ' Closed before load_table because load_table replaces MysqlConn; the Dispose in
                ' Finally then acts on the connection load_table created.
                MysqlConn.Close()
                load_table()

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                MysqlConn.Dispose()
            End Try
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
        Form1.Show()
    End Sub

    Private Sub ApplicationUsers_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs on every close, including the window's close box, so Form1 reappears however this
        ' form is left.
        Form1.Show()
    End Sub

    Private Sub ApplicationUsers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is filled first, on its own connection; the combo list is then built on a
        ' second connection.
        load_table()
        MysqlConn = New MySqlConnection
        MysqlConn.ConnectionString = My.Settings.SoftwarePiracyConnectionString
        Try
            MysqlConn.Open()
            Dim reader As MySqlDataReader
            Dim query As String
            query = "select * from SoftwarePiracy.UserDetails"
            command = New MySqlCommand(query, MysqlConn)
            reader = command.ExecuteReader
            Dim userid As String
            While reader.Read
                userid = reader.GetString("userid")
                ' Items are appended once at load, so ids added or deleted later do not change
                ' this list while the form stays open.
                ComboBox1.Items.Add(userid)

            End While

            MysqlConn.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            MysqlConn.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        If txtbox_userid.Text = Nothing Or txtbox_useremail.Text = Nothing Or txtbox_username.Text = Nothing Or txtbox_activationcode.Text = Nothing Then
            MessageBox.Show("Please Fill All Details to Continue")
        Else
            MysqlConn = New MySqlConnection
            MysqlConn.ConnectionString = My.Settings.SoftwarePiracyConnectionString
            Try
                MysqlConn.Open()
                Dim reader As MySqlDataReader
                Dim query As String
                ' userid is both set and matched from the same parameter, so the id never changes
                ' here; it selects the row, and the other three columns are overwritten.
                query = "update SoftwarePiracy.UserDetails set username=@username,userid=@userid,email=@email,activationkey=@activationkey where userid=@userid"
                command = New MySqlCommand(query, MysqlConn)
                command.Parameters.AddWithValue("@username", txtbox_username.Text)
                command.Parameters.AddWithValue("@userid", txtbox_userid.Text)
                command.Parameters.AddWithValue("@email", txtbox_useremail.Text)
                command.Parameters.AddWithValue("@activationkey", txtbox_activationcode.Text)
                reader = command.ExecuteReader
                ' For example, an id absent from the table gives RecordsAffected of 0 and the
                ' message "User Not Found".
                MessageBox.Show(If(reader.RecordsAffected = 0, "User Not Found", "User Details Updated"))
                MysqlConn.Close()
                load_table()


            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                MysqlConn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause; unlike Button2_Click_1 it skips the blank-field check, and after
    ''' saving it shows Form1 and closes this form.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        MysqlConn = New MySqlConnection
        MysqlConn.ConnectionString = My.Settings.SoftwarePiracyConnectionString
        Try
            MysqlConn.Open()
            Dim reader As MySqlDataReader
            Dim query As String
            query = "update SoftwarePiracy.UserDetails set username=@username,userid=@userid,email=@email,activationkey=@activationkey where userid=@userid"
            command = New MySqlCommand(query, MysqlConn)
            command.Parameters.AddWithValue("@username", txtbox_username.Text)
            command.Parameters.AddWithValue("@userid", txtbox_userid.Text)
            command.Parameters.AddWithValue("@email", txtbox_useremail.Text)
            command.Parameters.AddWithValue("@activationkey", txtbox_activationcode.Text)
            reader = command.ExecuteReader


            MessageBox.Show("User Saved")
            MysqlConn.Close()
            Form1.Show()
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            MysqlConn.Dispose()
        End Try

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        MysqlConn = New MySqlConnection
        MysqlConn.ConnectionString = My.Settings.SoftwarePiracyConnectionString
        Try
            MysqlConn.Open()
            Dim reader As MySqlDataReader
            Dim query As String
            query = "select * from SoftwarePiracy.UserDetails where userid=@userid"
            command = New MySqlCommand(query, MysqlConn)
            ' ComboBox1.Text holds the id just selected, and it is the only input to the lookup.
            command.Parameters.AddWithValue("@userid", ComboBox1.Text)
            reader = command.ExecuteReader
            Dim userid As String
            ' If several rows share the id, the last one read fills the boxes; with no match, the
            ' boxes keep their previous values.
            While reader.Read
                userid = reader.GetString("userid")
                txtbox_userid.Text = userid
                txtbox_useremail.Text = reader.GetString("email")
                txtbox_username.Text = reader.GetString("username")
                ' A NULL in any of these columns makes GetString throw, and the Catch below shows
                ' that as a message.
                txtbox_activationcode.Text = reader.GetString("activationkey")

            End While

            MysqlConn.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            MysqlConn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch with a new DataTable of all users wrapped in a new
    ''' BindingSource, replacing whatever the grid showed before.
    ''' </summary>
    Private Sub load_table()
        MysqlConn = New MySqlConnection
        MysqlConn.ConnectionString = My.Settings.SoftwarePiracyConnectionString
        Dim adapter As New MySqlDataAdapter
        Dim table As New DataTable
        Dim bs As New BindingSource
        Try
            MysqlConn.Open()
            Dim query As String

            query = "select username,email,userid,activationkey from SoftwarePiracy.UserDetails"
            command = New MySqlCommand(query, MysqlConn)
            adapter.SelectCommand = command
            ' Fill loads every row, limited to the four listed columns, in the order the server
            ' returns them.
            adapter.Fill(table)
            bs.DataSource = table
            DataGridView1.DataSource = bs
            adapter.Update(table)
            MysqlConn.Close()


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            MysqlConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same steps as load_table, so clicking it reloads the grid from the database.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        MysqlConn = New MySqlConnection
        MysqlConn.ConnectionString = My.Settings.SoftwarePiracyConnectionString
        Dim adapter As New MySqlDataAdapter
        Dim table As New DataTable
        Dim bs As New BindingSource
        Try
            MysqlConn.Open()
            Dim query As String

            query = "select username,email,userid,activationkey from SoftwarePiracy.UserDetails"
            command = New MySqlCommand(query, MysqlConn)
            adapter.SelectCommand = command
            adapter.Fill(table)
            bs.DataSource = table
            DataGridView1.DataSource = bs
            adapter.Update(table)
            MysqlConn.Close()


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            MysqlConn.Dispose()
        End Try
    End Sub
End Class
