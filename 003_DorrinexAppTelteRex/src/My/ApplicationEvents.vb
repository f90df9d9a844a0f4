Namespace My

    Partial Friend Class MyApplication

        ''' <summary>Without a successful login the main window does not open.</summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            e.Cancel = Not Anmelden()
        End Sub

    End Class

End Namespace
