Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Before the form is made: the database is opened and the globals filled; the first argument is the user ID.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            bmBK3.InitGlobals(If(e.CommandLine.Count > 0, e.CommandLine(0), ""))
        End Sub
    End Class

End Namespace
