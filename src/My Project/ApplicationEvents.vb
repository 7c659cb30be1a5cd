Namespace My

    Partial Friend Class MyApplication

        ' Sous Mono, une fenêtre fille MDI fermée peut encore recevoir les messages déjà en file
        ' (souris, cadre) : leur accès à la fenêtre libérée ne doit pas arrêter le programme.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            If TypeOf e.Exception Is ObjectDisposedException Then e.ExitApplication = False
        End Sub

    End Class

End Namespace
