Public Class WikiTests
    <Fact>
    Public Sub StartShowsTheWikiWindowWithItsBrowser()
        ' The assembly's entry point must be declared on the wiki form class itself.
        Dim start = GetType(VRM.wiki).Assembly.EntryPoint
        Assert.Equal(GetType(VRM.wiki), start.DeclaringType)
        Dim title As String = Nothing
        Dim docks As DockStyle() = Nothing
        Dim onIdle As EventHandler =
            Sub()
                Dim form = Application.OpenForms.OfType(Of VRM.wiki)().FirstOrDefault()
                ' The title check makes the capture run only once, on the first idle after the
                ' form is shown; closing it ends the message loop.
                If title Is Nothing AndAlso form IsNot Nothing AndAlso form.Visible Then
                    title = form.Text
                    docks = form.Controls.OfType(Of WebBrowser)().Select(Function(b) b.Dock).ToArray()
                    form.Close()
                End If
            End Sub
        AddHandler Application.Idle, onIdle
        ' Invoke blocks inside the message loop until the idle handler closes the form.
        start.Invoke(Nothing, Nothing)
        RemoveHandler Application.Idle, onIdle
        Assert.Equal("まとめウィキ", title)
        Assert.Equal(DockStyle.Fill, Assert.Single(docks))
    End Sub
End Class
