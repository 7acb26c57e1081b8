''' <summary>
''' Checks the round trip between Form1 and ApplicationUsers. Opening hides Form1, and both Button1
''' and closing ApplicationUsers show the same default Form1 again. Button1 also disposes
''' ApplicationUsers, so OpenUsers can open it afresh.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub Form1OpensApplicationUsersAndSignOutOrClosingBringsItBack()
        OnUiThread(
            Sub()
                Dim users = OpenUsers()
                Dim main = Global.MobileAgent.My.MyProject.Forms.Form1
                Assert.True(users.Visible)
                Assert.False(main.Visible)

                Assert.Empty(MessagesOf(AddressOf users.Button1.PerformClick))
                Assert.True(users.IsDisposed)
                Assert.True(main.Visible)
                Assert.Same(main, Global.MobileAgent.My.MyProject.Forms.Form1)

                users = OpenUsers()
                users.Close()
                Assert.True(main.Visible)
            End Sub)
    End Sub
End Class
