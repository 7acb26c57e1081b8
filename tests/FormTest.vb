Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on a thread of its own, which is then the program's UI thread with fresh default
''' forms, against the SoftwarePiracy database. A test's users have ids that start with Id, and are
''' deleted when it ends.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Id As String = Guid.NewGuid().ToString("N").Substring(0, 12)

    Protected Sub Sql(query As String, ParamArray values() As Object)
        Using conn As New MySqlConnection(Global.MobileAgent.My.MySettings.Default.SoftwarePiracyConnectionString),
              command As New MySqlCommand(query, conn)
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            conn.Open()
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Two users, as the grid shows them: username, email, userid, activationkey.</summary>
    Protected ReadOnly Alice As String() = {"alice", "alice@example.org", Id & "a", "KEY-A"}
    Protected ReadOnly Bob As String() = {"bob", "bob@example.org", Id & "b", "KEY-B"}

    Protected Sub AddUser(row As String())
        Sql("insert into UserDetails (username, email, userid, activationkey) values (@p0, @p1, @p2, @p3)", row)
    End Sub

    Protected Sub OnUiThread(body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim ui As New Thread(Sub()
                                 Try
                                     body()
                                 Catch ex As Exception
                                     failure = ExceptionDispatchInfo.Capture(ex)
                                 Finally
                                     For Each form In Application.OpenForms.Cast(Of Form).ToList()
                                         form.Dispose()
                                     Next
                                 End Try
                             End Sub)
        ui.IsBackground = True
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Assert.True(ui.Join(TimeSpan.FromMinutes(1)), "The forms did not return within a minute.")
        failure?.Throw()
    End Sub

    ''' <summary>
    ''' Does what a user does, closes each message box as it opens and returns their texts (Mono's
    ''' message box is a form that keeps its text in msgbox_text).
    ''' </summary>
    Protected Function MessagesOf(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                        texts.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        box.Close()
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>
    ''' Starts at Form1, as the program does, and opens ApplicationUsers with its button.
    ''' </summary>
    Protected Function OpenUsers() As ApplicationUsers
        Dim main = Global.MobileAgent.My.MyProject.Forms.Form1
        main.Show()
        Assert.Empty(MessagesOf(AddressOf main.Button1.PerformClick))
        Return Global.MobileAgent.My.MyProject.Forms.ApplicationUsers
    End Function

    Protected Function GridRows(users As ApplicationUsers) As List(Of String())
        Return users.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
            Select(Function(r) r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray()).
            Where(Function(cells) cells(2).StartsWith(Id)).OrderBy(Function(cells) cells(2)).ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Sql("delete from UserDetails where userid like concat(@p0, '%')", Id)
    End Sub
End Class
