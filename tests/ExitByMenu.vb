''' <summary>
''' Run by the Exit test in a process of its own: starts the program through its own entry point
''' and clicks File > Exit once the main window is up.
''' </summary>
Module ExitByMenu
    Sub Main()
        AddHandler Application.Idle, AddressOf ClickExit
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, Nothing)
    End Sub

    Private Sub ClickExit(ByVal sender As Object, ByVal e As EventArgs)
        RemoveHandler Application.Idle, AddressOf ClickExit
        Application.OpenForms.OfType(Of Form1)().Single().ExitToolStripMenuItem.PerformClick()
    End Sub
End Module
